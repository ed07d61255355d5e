' Stand-in for Microsoft SQL Server: the database file. One SQLite file (Microsoft.Data.Sqlite) holds
' the tables; every session opens its own connection to it, with the SQL Server behaviours the
' program rests on added to SQLite: case-insensitive text compare that ignores trailing spaces
' (collation TSQLCI), T-SQL LIKE ([...] classes, [^...], [%]), CONVERT(datetime, text, style) and
' FORMAT(value, format).

Imports System.Text.RegularExpressions
Imports System.Collections.Concurrent

Friend Class Database

    ''' <summary>Requests of all sessions run one at a time (the program uses no transactions).</summary>
    Public ReadOnly Lock As New Object

    Private ReadOnly m_strPath As String
    Private Shared ReadOnly s_cdLikePatterns As New ConcurrentDictionary(Of String, Regex)

    Public Sub New(strPath As String)
        m_strPath = strPath
        Using cn = Open()
            Using cmd = cn.CreateCommand()
                cmd.CommandText = "CREATE TABLE IF NOT EXISTS __rowversion (v integer NOT NULL); INSERT INTO __rowversion (v) SELECT 0 WHERE NOT EXISTS (SELECT 1 FROM __rowversion);"
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Opens a new connection with the collation and functions the translated SQL uses.</summary>
    Public Function Open() As SqliteConnection
        Dim cn As New SqliteConnection("Data Source=" & m_strPath & ";Pooling=False")
        cn.Open()
        ' Compares by ordinal code points after ignoring case and trailing spaces, so sort order
        ' can differ from the linguistic order of a SQL Server case-insensitive collation.
        cn.CreateCollation("TSQLCI", Function(a As String, b As String) String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase))
        cn.CreateFunction(Of Object, Object, Object)("like", Function(p As Object, v As Object) TsqlLike(p, v, Nothing), True)
        cn.CreateFunction(Of Object, Object, Object, Object)("like", Function(p As Object, v As Object, e As Object) TsqlLike(p, v, e), True)
        cn.CreateFunction(Of Object, Object, Object)("tsql_todate", Function(v As Object, s As Object) ToDate(v, s), True)
        cn.CreateFunction(Of Object, Object, Object)("tsql_format", Function(v As Object, f As Object) Format(v, f), True)
        Return cn
    End Function

    ''' <summary>Runs a T-SQL script (batches split by lines that hold only GO) on a new session.</summary>
    Public Sub RunScript(strScript As String)
        Using ssSession As New SqlSession(Me)
            For Each strBatch In Regex.Split(strScript, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If strBatch.Trim() <> "" Then ssSession.Execute(strBatch, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), Nothing)
            Next
        End Using
    End Sub

    ' ---- T-SQL LIKE -----------------------------------------------------------------------------

    Private Shared Function TsqlLike(objPattern As Object, objValue As Object, objEscape As Object) As Object
        If IsNull(objPattern) OrElse IsNull(objValue) Then Return Nothing
        Dim strEscape As String = If(IsNull(objEscape), "", Convert.ToString(objEscape, CultureInfo.InvariantCulture))
        Dim strPattern As String = Convert.ToString(objPattern, CultureInfo.InvariantCulture)
        Dim rxLike As Regex = s_cdLikePatterns.GetOrAdd(strEscape & ChrW(0) & strPattern, Function(k) New Regex(LikeToRegex(strPattern, strEscape), RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant))
        Return If(rxLike.IsMatch(Convert.ToString(objValue, CultureInfo.InvariantCulture)), 1L, 0L)
    End Function

    ''' <summary>Turns a T-SQL LIKE pattern into a regular expression: % _ [abc] [a-z] [^abc], and an optional escape character.</summary>
    Private Shared Function LikeToRegex(strPattern As String, strEscape As String) As String
        Dim sb As New StringBuilder("^")
        Dim i As Integer = 0
        While i < strPattern.Length
            Dim c As Char = strPattern(i)
            If strEscape <> "" AndAlso c = strEscape(0) AndAlso i + 1 < strPattern.Length Then
                sb.Append(Regex.Escape(strPattern(i + 1).ToString()))
                i += 2
                Continue While
            End If
            Select Case c
                Case "%"c
                    sb.Append(".*")
                Case "_"c
                    sb.Append(".")
                Case "["c
                    Dim intClose As Integer = strPattern.IndexOf("]"c, i + 1)
                    If intClose = i + 1 Then intClose = strPattern.IndexOf("]"c, i + 2)
                    If intClose < 0 Then
                        sb.Append("\[")
                    Else
                        Dim strClass As String = strPattern.Substring(i + 1, intClose - i - 1)
                        Dim blnNot As Boolean = strClass.StartsWith("^")
                        If blnNot Then strClass = strClass.Substring(1)
                        sb.Append("[")
                        If blnNot Then sb.Append("^")
                        For intChar As Integer = 0 To strClass.Length - 1
                            Dim cc As Char = strClass(intChar)
                            If cc = "-"c AndAlso intChar > 0 AndAlso intChar < strClass.Length - 1 Then
                                sb.Append("-")
                            Else
                                sb.Append(Regex.Escape(cc.ToString()).Replace("]", "\]").Replace("-", "\-").Replace("^", "\^"))
                            End If
                        Next
                        sb.Append("]")
                        i = intClose
                    End If
                Case Else
                    sb.Append(Regex.Escape(c.ToString()))
            End Select
            i += 1
        End While
        sb.Append("\z")
        Return sb.ToString()
    End Function

    ' ---- dates ----------------------------------------------------------------------------------

    ''' <summary>The text form dates are stored in: sortable, and equal for equal dates.</summary>
    Public Shared Function DateText(dtValue As DateTime) As String
        ' Keeps up to seven fractional digits, whereas SQL Server's datetime rounds to steps of
        ' .000, .003 or .007 seconds.
        Dim strText As String = dtValue.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        Dim lngFraction As Long = dtValue.Ticks Mod TimeSpan.TicksPerSecond
        If lngFraction <> 0 Then strText &= "." & lngFraction.ToString("0000000", CultureInfo.InvariantCulture).TrimEnd("0"c)
        Return strText
    End Function

    Private Shared ReadOnly s_astrStored As String() = {"yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss"}

    ''' <summary>Reads a stored date (or a date literal in the ISO forms).</summary>
    Public Shared Function ParseStoredDate(strText As String) As DateTime
        Dim dtValue As DateTime
        If DateTime.TryParseExact(strText.Trim(), s_astrStored, CultureInfo.InvariantCulture, DateTimeStyles.None, dtValue) Then Return dtValue
        Return DateTime.Parse(strText, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>CONVERT(datetime, value, style): style 103 is dd/mm/yyyy, 101 mm/dd/yyyy; others the stored/ISO forms.</summary>
    Private Shared Function ToDate(objValue As Object, objStyle As Object) As Object
        If IsNull(objValue) Then Return Nothing
        If TypeOf objValue IsNot String Then Return objValue
        Dim strText As String = CStr(objValue).Trim()
        Dim intStyle As Integer = If(IsNull(objStyle), 0, Convert.ToInt32(objStyle, CultureInfo.InvariantCulture))
        Dim astrFormats As String() = Nothing
        ' Styles other than 1, 3, 101 and 103 read only the stored and ISO forms here, while SQL
        ' Server honours them, for example 104 as dd.mm.yyyy; the result is text, not a datetime
        ' value.
        Select Case intStyle
            Case 103, 3
                astrFormats = {"d/M/yyyy H:m:s", "d/M/yyyy H:m:s.FFF", "d/M/yyyy H:m", "d/M/yyyy", "d/M/yy"}
            Case 101, 1
                astrFormats = {"M/d/yyyy H:m:s", "M/d/yyyy H:m:s.FFF", "M/d/yyyy H:m", "M/d/yyyy", "M/d/yy"}
        End Select
        Dim dtValue As DateTime
        If astrFormats IsNot Nothing Then
            If Not DateTime.TryParseExact(strText, astrFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, dtValue) Then
                Throw New InvalidOperationException("Conversion failed when converting date and/or time from character string.")
            End If
        Else
            dtValue = ParseStoredDate(strText)
        End If
        Return DateText(dtValue)
    End Function

    ''' <summary>FORMAT(value, format) with .NET format strings, as SQL Server does.</summary>
    Private Shared Function Format(objValue As Object, objFormat As Object) As Object
        If IsNull(objValue) OrElse IsNull(objFormat) Then Return Nothing
        Dim strFormat As String = CStr(objFormat)
        ' Text is read as a stored date and gives null if it is not one, whereas SQL Server's
        ' FORMAT rejects a character argument; without a culture argument SQL Server uses the
        ' session language, not the invariant culture used here.
        Select Case True
            Case TypeOf objValue Is String
                Dim dtValue As DateTime
                Try
                    dtValue = ParseStoredDate(CStr(objValue))
                Catch ex As FormatException
                    Return Nothing
                End Try
                Return dtValue.ToString(strFormat, CultureInfo.InvariantCulture)
            Case TypeOf objValue Is Long
                Return CLng(objValue).ToString(strFormat, CultureInfo.InvariantCulture)
            Case TypeOf objValue Is Double
                Return CDbl(objValue).ToString(strFormat, CultureInfo.InvariantCulture)
        End Select
        Return Nothing
    End Function

    Friend Shared Function IsNull(objValue As Object) As Boolean
        Return objValue Is Nothing OrElse TypeOf objValue Is DBNull
    End Function

End Class
