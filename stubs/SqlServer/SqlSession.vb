' Stand-in for Microsoft SQL Server: one client session. Runs T-SQL batches on the session's own
' SQLite connection (so #temp tables, @@IDENTITY and SCOPE_IDENTITY() belong to the session), turning
' the T-SQL forms the program uses into SQLite: TOP n, UPDATE alias SET alias.col = ... FROM ... JOIN,
' qualified SET targets, string +, CONVERT, FORMAT, SET IDENTITY_INSERT, SET FMTONLY, rowversion and
' IDENTITY columns, and SqlBulkCopy's metadata query and INSERT BULK. Results come back with SQL
' Server types.

Friend Enum SqlType
    Int
    BigInt
    SmallInt
    TinyInt
    Bit
    Real
    Float
    [Decimal]
    NVarChar
    DateTime2
    Guid
    Timestamp
    VarBinary
End Enum

Friend Class ResultColumn
    Public Name As String
    Public Type As SqlType
    Public Scale As Integer
    ''' <summary>Values too long for nvarchar(4000)/varbinary(8000): sent as (max).</summary>
    Public IsLong As Boolean
End Class

Friend Class ResultSet
    Public ReadOnly Columns As New List(Of ResultColumn)
    Public ReadOnly Rows As New List(Of Object())
End Class

''' <summary>Receives what a batch produces, in order.</summary>
Friend Interface IResultSink
    Sub Result(rsResult As ResultSet)
    Sub Done(lngCount As Long, blnCount As Boolean, intCommand As Integer)
End Interface

Friend Class SqlSession
    Implements IDisposable

    Public Const CommandSelect As Integer = &HC1
    Public Const CommandInsert As Integer = &HC3
    Public Const CommandDelete As Integer = &HC4
    Public Const CommandUpdate As Integer = &HC5

    Private ReadOnly m_db As Database
    Private ReadOnly m_cn As SqliteConnection
    Private m_objIdentity As Object
    Private m_blnFmtOnly As Boolean
    Private m_dicParams As Dictionary(Of String, Object)

    ' What the schema holds: column name -> declared type, tables with an IDENTITY column.
    Private m_dicColumnTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private m_hsIdentityTables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private m_dicTableColumns As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>The table and columns named by the last INSERT BULK, for the bulk load that follows.</summary>
    Public BulkTable As String
    Public BulkColumns As List(Of String)

    Public Sub New(dbDatabase As Database)
        m_db = dbDatabase
        m_cn = dbDatabase.Open()
        LoadSchema()
    End Sub

    ''' <summary>RESETCONNECTION: the pooled connection starts again as a new session.</summary>
    Public Sub Reset()
        Dim lstTemp As New List(Of String)
        Using cmd = m_cn.CreateCommand()
            cmd.CommandText = "SELECT name FROM sqlite_temp_master WHERE type = 'table'"
            Using rdr = cmd.ExecuteReader()
                While rdr.Read()
                    lstTemp.Add(rdr.GetString(0))
                End While
            End Using
        End Using
        For Each strTable In lstTemp
            Using cmd = m_cn.CreateCommand()
                cmd.CommandText = "DROP TABLE temp.[" & strTable.Replace("]", "]]") & "]"
                cmd.ExecuteNonQuery()
            End Using
        Next
        m_objIdentity = Nothing
        m_blnFmtOnly = False
        BulkTable = Nothing
        BulkColumns = Nothing
        If lstTemp.Count > 0 Then LoadSchema()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_cn.Dispose()
    End Sub

    Private Sub LoadSchema()
        m_dicColumnTypes.Clear()
        m_dicTableColumns.Clear()
        m_hsIdentityTables.Clear()
        Dim lstTables As New List(Of Tuple(Of String, String, String))
        Using cmd = m_cn.CreateCommand()
            cmd.CommandText = "SELECT 'main', name, sql FROM sqlite_master WHERE type = 'table' UNION ALL SELECT 'temp', name, sql FROM sqlite_temp_master WHERE type = 'table'"
            Using rdr = cmd.ExecuteReader()
                While rdr.Read()
                    lstTables.Add(Tuple.Create(rdr.GetString(0), rdr.GetString(1), If(rdr.IsDBNull(2), "", rdr.GetString(2))))
                End While
            End Using
        End Using
        For Each tplTable In lstTables
            If tplTable.Item3.IndexOf("autoincrement", StringComparison.OrdinalIgnoreCase) >= 0 Then m_hsIdentityTables.Add(tplTable.Item2)
            Using cmd = m_cn.CreateCommand()
                cmd.CommandText = "PRAGMA " & tplTable.Item1 & ".table_info([" & tplTable.Item2.Replace("]", "]]") & "])"
                Using rdr = cmd.ExecuteReader()
                    While rdr.Read()
                        Dim strType As String = rdr.GetString(2)
                        Dim intParen As Integer = strType.IndexOf("("c)
                        If intParen >= 0 Then strType = strType.Substring(0, intParen)
                        m_dicColumnTypes(rdr.GetString(1)) = strType.Trim().ToLowerInvariant()
                        m_dicTableColumns(tplTable.Item2 & "." & rdr.GetString(1)) = strType.Trim().ToLowerInvariant()
                    End While
                End Using
            End Using
        Next
    End Sub

    ' ---- batches --------------------------------------------------------------------------------

    ''' <summary>Runs a batch; parameters are keyed by name with their @, values already in SQLite form.</summary>
    Public Sub Execute(strSql As String, dicParams As Dictionary(Of String, Object), isSink As IResultSink)
        m_dicParams = dicParams
        For Each lstStatement In SplitStatements(Tokenize(strSql))
            ExecuteStatement(lstStatement, If(isSink, New NullSink()))
        Next
    End Sub

    Private Class NullSink
        Implements IResultSink
        Public Sub Result(rsResult As ResultSet) Implements IResultSink.Result
        End Sub
        Public Sub Done(lngCount As Long, blnCount As Boolean, intCommand As Integer) Implements IResultSink.Done
        End Sub
    End Class

    Private Sub ExecuteStatement(t As List(Of Token), isSink As IResultSink)
        Select Case t(0).Text.ToUpperInvariant()
            Case "SET"
                ' Only FMTONLY is acted on. Every other SET, NOCOUNT included, changes nothing in
                ' this stub, so later statements still report their row counts. In SQL Server, SET
                ' NOCOUNT ON stops those counts.
                If t.Count > 2 AndAlso t(1).IsWord("FMTONLY") Then m_blnFmtOnly = t(2).IsWord("ON")
                ' IDENTITY_INSERT: SQLite takes explicit values for the identity column at any time.
                isSink.Done(0, False, 0)
            Case "EXEC", "EXECUTE"
                ExecuteProcedure(t, isSink)
            Case "INSERT"
                If t.Count > 1 AndAlso t(1).IsWord("BULK") Then
                    InsertBulk(t, isSink)
                Else
                    Rewrite(t)
                    Dim intTable As Integer = If(t(1).IsWord("INTO"), 2, 1)
                    Dim lngCount As Long = RunNonQuery(Emit(t))
                    If m_hsIdentityTables.Contains(t(intTable).Name) Then m_objIdentity = Scalar("SELECT last_insert_rowid()")
                    isSink.Done(lngCount, True, CommandInsert)
                End If
            Case "CREATE"
                Rewrite(t)
                If t.Count > 2 AndAlso t(1).IsWord("TABLE") Then
                    CreateTable(t)
                Else
                    RunNonQuery(Emit(t))
                End If
                LoadSchema()
                isSink.Done(0, False, 0)
            Case "DROP", "ALTER"
                Rewrite(t)
                RunNonQuery(Emit(t))
                LoadSchema()
                isSink.Done(0, False, 0)
            Case "UPDATE"
                Rewrite(t)
                isSink.Done(Update(t), True, CommandUpdate)
            Case "DELETE"
                Rewrite(t)
                If Not t(1).IsWord("FROM") Then t.Insert(1, New Token(TokenKind.Word, "FROM"))
                isSink.Done(RunNonQuery(Emit(t)), True, CommandDelete)
            Case "SELECT"
                Dim dicHints = Rewrite(t)
                Dim rsResult As ResultSet = Query(Emit(t), dicHints, m_blnFmtOnly)
                isSink.Result(rsResult)
                isSink.Done(rsResult.Rows.Count, True, CommandSelect)
            Case Else
                Rewrite(t)
                RunNonQuery(Emit(t))
                isSink.Done(0, False, 0)
        End Select
    End Sub

    ' ---- running on SQLite ----------------------------------------------------------------------

    Private Function NewCommand(strSql As String) As SqliteCommand
        Dim cmd = m_cn.CreateCommand()
        cmd.CommandText = strSql
        For Each kv In m_dicParams
            cmd.Parameters.AddWithValue(kv.Key, If(kv.Value, DBNull.Value))
        Next
        Return cmd
    End Function

    Private Function RunNonQuery(strSql As String) As Long
        Try
            Using cmd = NewCommand(strSql)
                Return cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqliteException
            Throw Translate(ex)
        End Try
    End Function

    Private Function Scalar(strSql As String) As Object
        Using cmd = m_cn.CreateCommand()
            cmd.CommandText = strSql
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs a query; column types come from the declared column types, the hints of the translation, else the values.</summary>
    Private Function Query(strSql As String, dicHints As Dictionary(Of String, String()), blnMetadataOnly As Boolean) As ResultSet
        Dim rsResult As New ResultSet
        Dim astrDeclared As String() = Nothing
        Dim lstRaw As New List(Of Object())
        Try
            Using cmd = NewCommand(strSql)
                Using rdr = cmd.ExecuteReader()
                    Dim n As Integer = rdr.FieldCount
                    astrDeclared = New String(n - 1) {}
                    Dim dtSchema As DataTable = rdr.GetSchemaTable()
                    For i As Integer = 0 To n - 1
                        astrDeclared(i) = DeclaredType(dtSchema.Rows(i))
                    Next
                    While rdr.Read()
                        If Not blnMetadataOnly Then
                            Dim aobjRow As Object() = New Object(n - 1) {}
                            rdr.GetValues(aobjRow)
                            lstRaw.Add(aobjRow)
                        End If
                    End While
                    For i As Integer = 0 To n - 1
                        Dim rcColumn As New ResultColumn With {.Name = rdr.GetName(i)}
                        Dim strType As String = astrDeclared(i)
                        Dim astrHint As String() = Nothing
                        If dicHints IsNot Nothing AndAlso dicHints.TryGetValue(rcColumn.Name, astrHint) Then
                            If astrHint(0) IsNot Nothing Then rcColumn.Name = astrHint(0)
                            If astrHint(1) IsNot Nothing Then strType = astrHint(1)
                        End If
                        rsResult.Columns.Add(rcColumn)
                        SetColumnType(rcColumn, strType, lstRaw, i)
                    Next
                End Using
            End Using
        Catch ex As SqliteException
            Throw Translate(ex)
        End Try
        For Each aobjRaw In lstRaw
            Dim aobjRow As Object() = New Object(aobjRaw.Length - 1) {}
            For i As Integer = 0 To aobjRaw.Length - 1
                aobjRow(i) = ToResult(aobjRaw(i), rsResult.Columns(i))
            Next
            rsResult.Rows.Add(aobjRow)
        Next
        Return rsResult
    End Function

    ''' <summary>The declared type of a result column that is a table column (as the schema gives it), else Nothing.</summary>
    Private Function DeclaredType(drColumn As DataRow) As String
        If IsDBNull(drColumn("BaseTableName")) OrElse IsDBNull(drColumn("BaseColumnName")) Then Return Nothing
        Dim strType As String = Nothing
        m_dicTableColumns.TryGetValue(CStr(drColumn("BaseTableName")) & "." & CStr(drColumn("BaseColumnName")), strType)
        Return strType
    End Function

    Private Shared Sub SetColumnType(rcColumn As ResultColumn, strType As String, lstRaw As List(Of Object()), i As Integer)
        Select Case If(strType, "")
            Case "int", "integer" : rcColumn.Type = SqlType.Int
            Case "bigint" : rcColumn.Type = SqlType.BigInt
            Case "smallint" : rcColumn.Type = SqlType.SmallInt
            Case "tinyint" : rcColumn.Type = SqlType.TinyInt
            Case "bit" : rcColumn.Type = SqlType.Bit
            Case "real" : rcColumn.Type = SqlType.Real
            Case "float", "double" : rcColumn.Type = SqlType.Float
            Case "decimal", "numeric", "money", "smallmoney" : rcColumn.Type = SqlType.Decimal
            Case "char", "nchar", "varchar", "nvarchar", "text", "ntext", "sysname" : rcColumn.Type = SqlType.NVarChar
            Case "datetime", "datetime2", "smalldatetime", "date" : rcColumn.Type = SqlType.DateTime2
            Case "uniqueidentifier" : rcColumn.Type = SqlType.Guid
            Case "rowversion", "timestamp" : rcColumn.Type = SqlType.Timestamp
            Case "binary", "varbinary", "image" : rcColumn.Type = SqlType.VarBinary
            Case Else
                ' An expression: the type of its values, as SQLite holds them.
                Dim blnText, blnBlob, blnReal, blnBig As Boolean
                For Each aobjRow In lstRaw
                    Dim objValue As Object = aobjRow(i)
                    If TypeOf objValue Is String Then blnText = True
                    If TypeOf objValue Is Byte() Then blnBlob = True
                    If TypeOf objValue Is Double Then blnReal = True
                    If TypeOf objValue Is Long AndAlso (CLng(objValue) > Integer.MaxValue OrElse CLng(objValue) < Integer.MinValue) Then blnBig = True
                Next
                ' Expression types come from the values read here. With no rows, as with an empty
                ' result or SET FMTONLY ON, such a column is reported as int. SQL Server's
                ' metadata gives the expression's own type whatever the rows.
                rcColumn.Type = If(blnText, SqlType.NVarChar, If(blnBlob, SqlType.VarBinary, If(blnReal, SqlType.Float, If(blnBig, SqlType.BigInt, SqlType.Int))))
        End Select
        If rcColumn.Type = SqlType.Decimal Then
            For Each aobjRow In lstRaw
                If Not Database.IsNull(aobjRow(i)) Then
                    Dim decValue As Decimal = Convert.ToDecimal(aobjRow(i), CultureInfo.InvariantCulture)
                    ' The scale sent is the largest scale among the returned values, capped at 10,
                    ' or 0 when there are none. SQL Server sends the column's declared scale
                    ' instead.
                    rcColumn.Scale = Math.Min(10, Math.Max(rcColumn.Scale, (Decimal.GetBits(decValue)(3) >> 16) And &HFF))
                End If
            Next
        End If
        If rcColumn.Type = SqlType.NVarChar Then
            ' (max) is chosen only when some returned value is longer than 4000 characters or 8000
            ' bytes, so one column can change type between results. In SQL Server, the declared
            ' type alone fixes this.
            rcColumn.IsLong = lstRaw.Any(Function(r) TypeOf r(i) Is String AndAlso CStr(r(i)).Length > 4000)
        ElseIf rcColumn.Type = SqlType.VarBinary Then
            rcColumn.IsLong = lstRaw.Any(Function(r) TypeOf r(i) Is Byte() AndAlso CType(r(i), Byte()).Length > 8000)
        End If
    End Sub

    ''' <summary>A value as SQLite holds it, turned into the .NET value of the column's SQL Server type.</summary>
    Private Shared Function ToResult(objValue As Object, rcColumn As ResultColumn) As Object
        If Database.IsNull(objValue) Then Return Nothing
        Dim ci As CultureInfo = CultureInfo.InvariantCulture
        Try
            Select Case rcColumn.Type
                Case SqlType.Int
                    Return CInt(Math.Truncate(Convert.ToDouble(objValue, ci)))
                Case SqlType.BigInt
                    If TypeOf objValue Is Long Then Return objValue
                    Return CLng(Math.Truncate(Convert.ToDouble(objValue, ci)))
                Case SqlType.SmallInt
                    Return CShort(Convert.ToDouble(objValue, ci))
                Case SqlType.TinyInt
                    Return CByte(Convert.ToDouble(objValue, ci))
                Case SqlType.Bit
                    If TypeOf objValue Is String Then
                        Dim strValue As String = CStr(objValue).Trim()
                        If strValue.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
                        If strValue.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return False
                    End If
                    Return Convert.ToDouble(objValue, ci) <> 0
                Case SqlType.Real
                    Return CSng(Convert.ToDouble(objValue, ci))
                Case SqlType.Float
                    Return Convert.ToDouble(objValue, ci)
                Case SqlType.Decimal
                    Return Math.Round(Convert.ToDecimal(objValue, ci), rcColumn.Scale)
                Case SqlType.NVarChar
                    If TypeOf objValue Is Double Then Return CDbl(objValue).ToString("R", ci)
                    If TypeOf objValue Is Byte() Then Return Encoding.UTF8.GetString(CType(objValue, Byte()))
                    Return Convert.ToString(objValue, ci)
                Case SqlType.DateTime2
                    Return Database.ParseStoredDate(Convert.ToString(objValue, ci))
                Case SqlType.Guid
                    If TypeOf objValue Is Byte() Then Return New Guid(CType(objValue, Byte()))
                    Return Guid.Parse(Convert.ToString(objValue, ci))
                Case Else
                    If TypeOf objValue Is String Then Return Encoding.UTF8.GetBytes(CStr(objValue))
                    Return objValue
            End Select
        Catch ex As Exception When TypeOf ex IsNot SqlError
            ' Every failed or overflowing conversion is reported as error 245 here. SQL Server
            ' uses other numbers for some of these, such as 8115 for arithmetic overflow.
            Throw New SqlError(245, "Conversion failed when converting the value '" & Convert.ToString(objValue, ci) & "' to data type " & rcColumn.Type.ToString().ToLowerInvariant() & ".")
        End Try
    End Function

    Private Shared Function Translate(ex As SqliteException) As SqlError
        Dim strMessage As String = ex.Message
        Dim mtMessage = System.Text.RegularExpressions.Regex.Match(strMessage, "^SQLite Error \d+: '(.*)'\.?$", System.Text.RegularExpressions.RegexOptions.Singleline)
        If mtMessage.Success Then strMessage = mtMessage.Groups(1).Value
        If strMessage.StartsWith("no such table: ") Then Return New SqlError(208, "Invalid object name '" & strMessage.Substring(15).Replace("temp.", "") & "'.")
        If strMessage.StartsWith("no such column: ") Then Return New SqlError(207, "Invalid column name '" & strMessage.Substring(16) & "'.")
        ' Any SQLite UNIQUE failure becomes 2627 with a PRIMARY KEY message, whether it came from
        ' a primary key, a unique constraint or a unique index. SQL Server names the constraint
        ' kind in its 2627 message and uses 2601 for a unique index.
        If strMessage.StartsWith("UNIQUE constraint failed") Then Return New SqlError(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key. (" & strMessage & ")")
        If strMessage.StartsWith("NOT NULL constraint failed: ") Then Return New SqlError(515, "Cannot insert the value NULL into column '" & strMessage.Substring(28) & "'; column does not allow nulls. INSERT fails.")
        ' Any other SQLite error keeps its own text under number 50000, which SQL Server uses for
        ' messages raised by RAISERROR without a number.
        Return New SqlError(50000, strMessage)
    End Function

    ' ---- translation ----------------------------------------------------------------------------

    ''' <summary>
    ''' Turns a statement's T-SQL forms into SQLite, in place. Returns, for the columns of a SELECT
    ''' that are unnamed or typed expressions, the name SQLite gives them -> {name, type}.
    ''' </summary>
    Private Function Rewrite(t As List(Of Token)) As Dictionary(Of String, String())
        Dim i As Integer = 0
        While i < t.Count
            Dim tk As Token = t(i)
            Select Case tk.Kind
                Case TokenKind.SysVar
                    If tk.Text.Equals("@@IDENTITY", StringComparison.OrdinalIgnoreCase) Then
                        ' @@IDENTITY and SCOPE_IDENTITY() both become the one session value stored
                        ' after an INSERT into an autoincrement table. In SQL Server, @@IDENTITY
                        ' also takes identity values made by triggers, and SCOPE_IDENTITY() keeps
                        ' to the current scope.
                        t(i) = IdentityToken()
                    ElseIf tk.Text.Equals("@@TRANCOUNT", StringComparison.OrdinalIgnoreCase) Then
                        ' @@TRANCOUNT is always 0 in this stub, even inside a transaction. SQL
                        ' Server gives the number of open transactions.
                        t(i) = New Token(TokenKind.Num, "0")
                    End If
                Case TokenKind.Var
                    If m_dicParams IsNot Nothing Then
                        Dim strKey As String = m_dicParams.Keys.FirstOrDefault(Function(k) k.Equals(tk.Text, StringComparison.OrdinalIgnoreCase))
                        If strKey IsNot Nothing Then tk.Text = strKey
                    End If
                Case TokenKind.Word, TokenKind.Quoted
                    Dim tkNext As Token = If(i + 1 < t.Count, t(i + 1), Nothing)
                    If tk.Name.StartsWith("#") Then
                        t(i) = New Token(TokenKind.Quoted, "[" & tk.Name.Replace("]", "]]") & "]")
                    ElseIf tk.IsWord("dbo") AndAlso tkNext IsNot Nothing AndAlso tkNext.IsOp(".") Then
                        t.RemoveRange(i, 2)
                        Continue While
                    ElseIf tk.IsWord("SCOPE_IDENTITY") AndAlso tkNext IsNot Nothing AndAlso tkNext.IsOp("(") AndAlso i + 2 < t.Count AndAlso t(i + 2).IsOp(")") Then
                        t.RemoveRange(i, 3)
                        t.Insert(i, IdentityToken())
                    ElseIf tk.IsWord("FORMAT") AndAlso tkNext IsNot Nothing AndAlso tkNext.IsOp("(") Then
                        t(i) = New Token(TokenKind.Word, "tsql_format", "nvarchar")
                    ElseIf tk.IsWord("CONVERT") AndAlso tkNext IsNot Nothing AndAlso tkNext.IsOp("(") Then
                        RewriteConvert(t, i)
                    ElseIf tk.IsWord("TOP") AndAlso i > 0 AndAlso t(i - 1).IsWord("SELECT", "DISTINCT", "ALL") Then
                        RewriteTop(t, i)
                        Continue While
                    End If
                Case TokenKind.Op
                    ' + becomes || only when a neighbouring operand is found to be text by the
                    ' checks below: a string literal, a column declared as text, or a listed text
                    ' call. Otherwise it stays SQLite's numeric +. In SQL Server, the operands'
                    ' data types alone decide whether + concatenates.
                    If tk.Text = "+" AndAlso i > 0 AndAlso i + 1 < t.Count AndAlso (IsTextBefore(t, i - 1) OrElse IsTextAfter(t, i + 1)) Then tk.Text = "||"
            End Select
            i += 1
        End While
        Return SelectHints(t)
    End Function

    Private Function IdentityToken() As Token
        If m_objIdentity Is Nothing Then Return New Token(TokenKind.Word, "NULL", "numeric")
        Return New Token(TokenKind.Num, Convert.ToString(m_objIdentity, CultureInfo.InvariantCulture), "numeric")
    End Function

    ''' <summary>CONVERT(type, value[, style]): to a date through tsql_todate, else CAST.</summary>
    Private Sub RewriteConvert(t As List(Of Token), i As Integer)
        Dim intClose As Integer = MatchingClose(t, i + 1)
        Dim lstArgs = SplitList(t, i + 2, intClose)
        If lstArgs.Count < 2 Then Return
        Dim lstNew As New List(Of Token)
        If lstArgs(0)(0).IsWord("datetime", "datetime2", "smalldatetime", "date") Then
            lstNew.Add(New Token(TokenKind.Word, "tsql_todate", "datetime2"))
            lstNew.Add(New Token(TokenKind.Op, "("))
            lstNew.AddRange(lstArgs(1))
            lstNew.Add(New Token(TokenKind.Op, ","))
            If lstArgs.Count > 2 Then lstNew.AddRange(lstArgs(2)) Else lstNew.Add(New Token(TokenKind.Num, "0"))
        Else
            lstNew.Add(New Token(TokenKind.Word, "CAST", lstArgs(0)(0).Text.ToLowerInvariant()))
            lstNew.Add(New Token(TokenKind.Op, "("))
            lstNew.AddRange(lstArgs(1))
            lstNew.Add(New Token(TokenKind.Word, "AS"))
            lstNew.AddRange(lstArgs(0))
        End If
        lstNew.Add(New Token(TokenKind.Op, ")"))
        t.RemoveRange(i, intClose - i + 1)
        t.InsertRange(i, lstNew)
    End Sub

    ''' <summary>SELECT TOP n / TOP (n) ... -> SELECT ... LIMIT n, at the end of that SELECT.</summary>
    Private Sub RewriteTop(t As List(Of Token), i As Integer)
        Dim lstCount As New List(Of Token)
        If i + 1 < t.Count AndAlso t(i + 1).IsOp("(") Then
            Dim intClose As Integer = MatchingClose(t, i + 1)
            lstCount.AddRange(t.GetRange(i + 2, intClose - i - 2))
            t.RemoveRange(i, intClose - i + 1)
        Else
            lstCount.Add(t(i + 1))
            t.RemoveRange(i, 2)
        End If
        Dim intDepth As Integer = 0
        Dim intEnd As Integer = t.Count
        For j As Integer = i To t.Count - 1
            If t(j).IsOp("(") Then intDepth += 1
            If t(j).IsOp(")") Then
                intDepth -= 1
                If intDepth < 0 Then intEnd = j : Exit For
            End If
        Next
        lstCount.Insert(0, New Token(TokenKind.Word, "LIMIT"))
        t.InsertRange(intEnd, lstCount)
    End Sub

    Private Shared ReadOnly s_astrTextTypes As String() = {"char", "nchar", "varchar", "nvarchar", "text", "ntext", "sysname"}
    Private Shared ReadOnly s_astrTextFunctions As String() = {"tsql_format", "UPPER", "LOWER", "LTRIM", "RTRIM", "LEFT", "RIGHT", "SUBSTRING", "REPLACE", "CONCAT", "STR"}

    ''' <summary>Does the operand that ends at index k give text (so + is a concatenation)?</summary>
    Private Function IsTextBefore(t As List(Of Token), k As Integer) As Boolean
        Dim tk As Token = t(k)
        If tk.Kind = TokenKind.Str Then Return True
        If tk.IsName Then Return IsTextColumn(tk.Name)
        If tk.IsOp(")") Then
            Dim intOpen As Integer = MatchingOpen(t, k)
            If intOpen > 0 Then Return IsTextCall(t, intOpen - 1, k)
        End If
        Return False
    End Function

    ''' <summary>Does the operand that starts at index k give text?</summary>
    Private Function IsTextAfter(t As List(Of Token), k As Integer) As Boolean
        Dim tk As Token = t(k)
        If tk.Kind = TokenKind.Str Then Return True
        If tk.IsName Then
            If k + 1 < t.Count AndAlso t(k + 1).IsOp("(") Then Return IsTextCall(t, k, MatchingClose(t, k + 1))
            Dim j As Integer = k
            While j + 2 < t.Count AndAlso t(j + 1).IsOp(".") AndAlso t(j + 2).IsName
                j += 2
            End While
            Return IsTextColumn(t(j).Name)
        End If
        Return False
    End Function

    ''' <summary>A call from intName to intClose: CAST(.. AS char type), IIF with a text argument, or a text function.</summary>
    Private Function IsTextCall(t As List(Of Token), intName As Integer, intClose As Integer) As Boolean
        Dim tkName As Token = t(intName)
        If tkName.IsWord("CAST") Then
            Dim intAs As Integer = FindTopLevel(t.GetRange(intName + 2, intClose - intName - 2), 0, "AS")
            Return intAs >= 0 AndAlso s_astrTextTypes.Contains(t(intName + 2 + intAs + 1).Text.ToLowerInvariant())
        End If
        If tkName.IsWord("IIF") Then
            For Each lstArg In SplitList(t, intName + 2, intClose).Skip(1)
                If lstArg.Count = 1 AndAlso lstArg(0).Kind = TokenKind.Str Then Return True
            Next
            Return False
        End If
        Return tkName.IsWord(s_astrTextFunctions)
    End Function

    Private Function IsTextColumn(strName As String) As Boolean
        Dim strType As String = Nothing
        Return m_dicColumnTypes.TryGetValue(strName, strType) AndAlso s_astrTextTypes.Contains(strType)
    End Function

    ''' <summary>Names and types for the SELECT list items that are expressions (see Rewrite).</summary>
    Private Function SelectHints(t As List(Of Token)) As Dictionary(Of String, String())
        If t.Count = 0 OrElse Not t(0).IsWord("SELECT") Then Return Nothing
        Dim dicHints As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
        Dim intStart As Integer = 1
        While intStart < t.Count AndAlso t(intStart).IsWord("DISTINCT", "ALL")
            intStart += 1
        End While
        Dim intEnd As Integer = FindTopLevel(t, intStart, "FROM", "INTO", "WHERE", "GROUP", "ORDER", "HAVING", "LIMIT", "UNION")
        If intEnd < 0 Then intEnd = t.Count
        For Each lstItem In SplitList(t, intStart, intEnd)
            If lstItem.Count = 0 Then Continue For
            Dim strAlias As String = Nothing
            Dim lstExpr As List(Of Token) = lstItem
            If lstItem.Count >= 3 AndAlso lstItem(lstItem.Count - 2).IsWord("AS") Then
                strAlias = lstItem(lstItem.Count - 1).Name
                lstExpr = lstItem.GetRange(0, lstItem.Count - 2)
            ElseIf lstItem.Count >= 2 AndAlso lstItem(lstItem.Count - 1).IsName AndAlso (lstItem(lstItem.Count - 2).IsName OrElse lstItem(lstItem.Count - 2).IsOp(")") OrElse lstItem(lstItem.Count - 2).Kind = TokenKind.Str OrElse lstItem(lstItem.Count - 2).Kind = TokenKind.Num) Then
                strAlias = lstItem(lstItem.Count - 1).Name
                lstExpr = lstItem.GetRange(0, lstItem.Count - 1)
            End If
            If IsColumnReference(lstExpr) Then Continue For
            Dim strType As String = ExpressionType(lstExpr)
            If strAlias Is Nothing Then
                dicHints(Emit(lstExpr)) = {"", strType}
            ElseIf strType IsNot Nothing Then
                dicHints(strAlias) = {Nothing, strType}
            End If
        Next
        Return dicHints
    End Function

    Private Shared Function IsColumnReference(lstExpr As List(Of Token)) As Boolean
        If lstExpr.Count = 0 Then Return True
        If lstExpr(lstExpr.Count - 1).IsOp("*") Then Return True
        For i As Integer = 0 To lstExpr.Count - 1
            If i Mod 2 = 0 AndAlso Not lstExpr(i).IsName Then Return False
            If i Mod 2 = 1 AndAlso Not lstExpr(i).IsOp(".") Then Return False
        Next
        Return lstExpr.Count Mod 2 = 1
    End Function

    ''' <summary>The SQL Server type of an expression where SQLite's own would differ; else Nothing.</summary>
    Private Function ExpressionType(lstExpr As List(Of Token)) As String
        If lstExpr.Count = 1 Then Return lstExpr(0).Hint
        If lstExpr.Count >= 3 AndAlso lstExpr(1).IsOp("(") AndAlso MatchingClose(lstExpr, 1) = lstExpr.Count - 1 Then
            Dim tkName As Token = lstExpr(0)
            If tkName.IsWord("CAST") Then
                Dim intAs As Integer = FindTopLevel(lstExpr, 2, "AS")
                If intAs > 0 AndAlso lstExpr(1 + 0).IsOp("(") Then
                    ' FindTopLevel counts depth from index 2, inside the call's parentheses.
                    Return lstExpr(intAs + 1).Text.ToLowerInvariant()
                End If
            End If
            If tkName.Hint IsNot Nothing Then Return tkName.Hint
            Dim lstArg As List(Of Token) = lstExpr.GetRange(2, lstExpr.Count - 3)
            If lstArg.Count > 0 AndAlso IsColumnReference(lstArg) AndAlso Not lstArg(lstArg.Count - 1).IsOp("*") Then
                Dim strType As String = Nothing
                If m_dicColumnTypes.TryGetValue(lstArg(lstArg.Count - 1).Name, strType) Then
                    If tkName.IsWord("MIN", "MAX") Then Return strType
                    If tkName.IsWord("SUM", "AVG") Then
                        Select Case strType
                            Case "int", "integer", "smallint", "tinyint", "bit" : Return "int"
                            Case "bigint" : Return "bigint"
                            Case "decimal", "numeric", "money" : Return "decimal"
                        End Select
                    End If
                End If
            End If
        End If
        Return Nothing
    End Function

    ' ---- UPDATE ---------------------------------------------------------------------------------

    ''' <summary>UPDATE with table-qualified SET targets, and UPDATE alias SET ... FROM ... JOIN (T-SQL semantics).</summary>
    Private Function Update(t As List(Of Token)) As Long
        Dim intSet As Integer = FindTopLevel(t, 1, "SET")
        If intSet < 0 Then Throw New SqlError(102, "Incorrect syntax near '" & Emit(t) & "'.")
        Dim intFrom As Integer = FindTopLevel(t, intSet + 1, "FROM")
        Dim intWhere As Integer = FindTopLevel(t, If(intFrom < 0, intSet + 1, intFrom + 1), "WHERE")
        Dim intSetEnd As Integer = If(intFrom >= 0, intFrom, If(intWhere >= 0, intWhere, t.Count))
        Dim lstColumns As New List(Of String)
        Dim lstValues As New List(Of List(Of Token))
        For Each lstAssignment In SplitList(t, intSet + 1, intSetEnd)
            Dim intEquals As Integer = lstAssignment.FindIndex(Function(tk) tk.IsOp("="))
            If intEquals < 1 Then Throw New SqlError(102, "Incorrect syntax near 'SET'.")
            lstColumns.Add(lstAssignment(intEquals - 1).Name)
            lstValues.Add(lstAssignment.GetRange(intEquals + 1, lstAssignment.Count - intEquals - 1))
        Next
        Dim lstWhere As List(Of Token) = If(intWhere >= 0, t.GetRange(intWhere, t.Count - intWhere), New List(Of Token))

        If intFrom < 0 Then
            Dim sb As New StringBuilder("UPDATE " & Emit(t.GetRange(1, intSet - 1)) & " SET ")
            For j As Integer = 0 To lstColumns.Count - 1
                If j > 0 Then sb.Append(", ")
                sb.Append(Quote(lstColumns(j)) & " = " & Emit(lstValues(j)))
            Next
            sb.Append(" " & Emit(lstWhere))
            Return RunNonQuery(sb.ToString())
        End If

        ' UPDATE target SET ... FROM <tables> WHERE ...: the target is a table of the FROM clause,
        ' by alias or by name. Read the target rows and new values with a SELECT over the FROM
        ' clause, then update those rows by rowid.
        Dim strTarget As String = t(1).Name
        Dim lstFrom As List(Of Token) = t.GetRange(intFrom + 1, If(intWhere >= 0, intWhere, t.Count) - intFrom - 1)
        Dim strTable As String = Nothing
        For j As Integer = 0 To lstFrom.Count - 1
            If Not lstFrom(j).IsName Then Continue For
            If j > 0 AndAlso lstFrom(j - 1).IsOp(".") Then Continue For
            Dim intAlias As Integer = If(j + 1 < lstFrom.Count AndAlso lstFrom(j + 1).IsWord("AS"), j + 2, j + 1)
            If intAlias < lstFrom.Count AndAlso lstFrom(intAlias).IsName AndAlso lstFrom(intAlias).Name.Equals(strTarget, StringComparison.OrdinalIgnoreCase) AndAlso (j = 0 OrElse lstFrom(j - 1).IsWord("JOIN") OrElse lstFrom(j - 1).IsOp(",") OrElse lstFrom(j - 1).IsOp("(")) Then
                strTable = lstFrom(j).Name
                Exit For
            End If
            If lstFrom(j).Name.Equals(strTarget, StringComparison.OrdinalIgnoreCase) AndAlso (j = 0 OrElse lstFrom(j - 1).IsWord("JOIN") OrElse lstFrom(j - 1).IsOp(",") OrElse lstFrom(j - 1).IsOp("(")) Then
                strTable = strTarget
                Exit For
            End If
        Next
        If strTable Is Nothing Then Throw New SqlError(208, "Invalid object name '" & strTarget & "'.")

        Dim sbSelect As New StringBuilder("SELECT " & Quote(strTarget) & ".rowid")
        For Each lstValue In lstValues
            sbSelect.Append(", " & Emit(lstValue))
        Next
        sbSelect.Append(" FROM " & Emit(lstFrom) & " " & Emit(lstWhere))
        Dim dicRows As New Dictionary(Of Long, Object())
        Try
            Using cmd = NewCommand(sbSelect.ToString())
                Using rdr = cmd.ExecuteReader()
                    While rdr.Read()
                        Dim aobjRow As Object() = New Object(rdr.FieldCount - 1) {}
                        rdr.GetValues(aobjRow)
                        Dim lngRowid As Long = CLng(aobjRow(0))
                        If Not dicRows.ContainsKey(lngRowid) Then dicRows.Add(lngRowid, aobjRow)
                    End While
                End Using
            End Using
            Dim sbUpdate As New StringBuilder("UPDATE " & Quote(strTable) & " SET ")
            For j As Integer = 0 To lstColumns.Count - 1
                If j > 0 Then sbUpdate.Append(", ")
                sbUpdate.Append(Quote(lstColumns(j)) & " = @__v" & j)
            Next
            sbUpdate.Append(" WHERE rowid = @__rowid")
            For Each kv In dicRows
                Using cmd = m_cn.CreateCommand()
                    cmd.CommandText = sbUpdate.ToString()
                    cmd.Parameters.AddWithValue("@__rowid", kv.Key)
                    For j As Integer = 0 To lstColumns.Count - 1
                        cmd.Parameters.AddWithValue("@__v" & j, kv.Value(j + 1))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Catch ex As SqliteException
            Throw Translate(ex)
        End Try
        Return dicRows.Count
    End Function

    Private Shared Function Quote(strName As String) As String
        Return "[" & strName.Replace("]", "]]") & "]"
    End Function

    ' ---- CREATE TABLE ---------------------------------------------------------------------------

    ''' <summary>
    ''' CREATE TABLE with T-SQL column types: IDENTITY -> integer primary key autoincrement, text
    ''' columns compare case-insensitively, rowversion filled on every insert and update, newid()
    ''' defaults, #name -> a TEMP table of this session.
    ''' </summary>
    Private Sub CreateTable(t As List(Of Token))
        Dim strTable As String = t(2).Name
        Dim blnTemp As Boolean = strTable.StartsWith("#")
        Dim intOpen As Integer = 3
        If intOpen >= t.Count OrElse Not t(intOpen).IsOp("(") Then Throw New SqlError(102, "Incorrect syntax near '" & strTable & "'.")
        Dim intClose As Integer = MatchingClose(t, intOpen)
        Dim lstElements = SplitList(t, intOpen + 1, intClose)
        Dim strIdentity As String = Nothing
        Dim lstRowversion As New List(Of String)
        Dim lstOut As New List(Of String)
        Dim lstConstraints As New List(Of List(Of Token))

        For Each el In lstElements
            el.RemoveAll(Function(tk) tk.IsWord("CLUSTERED", "NONCLUSTERED", "ROWGUIDCOL"))
            If el(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") AndAlso FindTopLevel(el, 0, "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") <= 2 Then
                lstConstraints.Add(el)
                Continue For
            End If
            Dim strColumn As String = el(0).Name
            Dim strType As String = el(1).Text.ToLowerInvariant()
            Dim j As Integer = 2
            If j < el.Count AndAlso el(j).IsOp("(") Then
                Dim intTypeClose As Integer = MatchingClose(el, j)
                Dim lstArgs = el.GetRange(j + 1, intTypeClose - j - 1)
                If lstArgs.All(Function(tk) tk.Kind = TokenKind.Num OrElse tk.IsOp(",")) Then strType &= "(" & String.Concat(lstArgs.Select(Function(tk) tk.Text)) & ")"
                j = intTypeClose + 1
            End If
            Dim lstRest As New List(Of Token)
            Dim blnIdentity As Boolean = False
            While j < el.Count
                If el(j).IsWord("IDENTITY") Then
                    blnIdentity = True
                    If j + 1 < el.Count AndAlso el(j + 1).IsOp("(") Then j = MatchingClose(el, j + 1)
                ElseIf el(j).IsWord("COLLATE") Then
                    ' A COLLATE clause is dropped together with its collation name, and the text
                    ' columns below all get TSQLCI instead. Comparisons therefore follow that
                    ' collation whatever the script declared, while SQL Server uses the declared
                    ' collation.
                    j += 1
                ElseIf el(j).IsWord("NEWID") AndAlso j + 2 < el.Count AndAlso el(j + 1).IsOp("(") AndAlso el(j + 2).IsOp(")") Then
                    lstRest.Add(New Token(TokenKind.Word, "(lower(hex(randomblob(4))) || '-' || lower(hex(randomblob(2))) || '-4' || substr(lower(hex(randomblob(2))), 2) || '-' || substr('89ab', 1 + (abs(random()) % 4), 1) || substr(lower(hex(randomblob(2))), 2) || '-' || lower(hex(randomblob(6))))"))
                    j += 2
                Else
                    lstRest.Add(el(j))
                End If
                j += 1
            End While
            Dim strBaseType As String = If(strType.Contains("("c), strType.Substring(0, strType.IndexOf("("c)), strType)
            Dim strRest As String = Emit(lstRest)
            If blnIdentity Then
                strIdentity = strColumn
                strRest = strRest.Replace("PRIMARY KEY", "", StringComparison.OrdinalIgnoreCase)
                lstOut.Add(Quote(strColumn) & " integer PRIMARY KEY AUTOINCREMENT " & strRest)
            ElseIf strBaseType = "rowversion" OrElse strBaseType = "timestamp" Then
                lstRowversion.Add(strColumn)
                lstOut.Add(Quote(strColumn) & " rowversion NOT NULL DEFAULT (x'0000000000000000')")
            ElseIf s_astrTextTypes.Contains(strBaseType) OrElse strBaseType = "uniqueidentifier" Then
                lstOut.Add(Quote(strColumn) & " " & strType & " " & strRest & " COLLATE TSQLCI")
            Else
                lstOut.Add(Quote(strColumn) & " " & strType & " " & strRest)
            End If
        Next
        For Each el In lstConstraints
            Dim intPrimary As Integer = FindTopLevel(el, 0, "PRIMARY")
            If intPrimary >= 0 AndAlso strIdentity IsNot Nothing Then
                Dim intKeyOpen As Integer = el.FindIndex(Function(tk) tk.IsOp("("))
                Dim lstKey = SplitList(el, intKeyOpen + 1, MatchingClose(el, intKeyOpen))
                If lstKey.Count = 1 AndAlso lstKey(0)(0).Name.Equals(strIdentity, StringComparison.OrdinalIgnoreCase) Then Continue For
            End If
            lstOut.Add(Emit(el))
        Next

        Dim strSql As String = "CREATE " & If(blnTemp, "TEMP ", "") & "TABLE " & Quote(strTable) & " (" & String.Join(", ", lstOut) & ")"
        RunNonQuery(strSql)
        For Each strColumn In lstRowversion
            Dim strStamp As String = "UPDATE __rowversion SET v = v + 1; UPDATE " & Quote(strTable) & " SET " & Quote(strColumn) & " = (SELECT unhex(printf('%016X', v)) FROM __rowversion) WHERE rowid = NEW.rowid; END"
            RunNonQuery("CREATE TRIGGER " & Quote("__rv_insert_" & strTable) & " AFTER INSERT ON " & Quote(strTable) & " BEGIN " & strStamp)
            RunNonQuery("CREATE TRIGGER " & Quote("__rv_update_" & strTable) & " AFTER UPDATE ON " & Quote(strTable) & " BEGIN " & strStamp)
        Next
    End Sub

    ' ---- stored procedures and SqlBulkCopy ------------------------------------------------------

    ''' <summary>EXEC of the one procedure the client library calls itself: SqlBulkCopy's collation query.</summary>
    Private Sub ExecuteProcedure(t As List(Of Token), isSink As IResultSink)
        Dim strProcedure As String = If(t.Count > 1, t(t.Count - 1).Text, "")
        Dim intName As Integer = t.FindIndex(Function(tk) tk.IsWord("sp_tablecollations_100", "sp_tablecollations_90"))
        If intName < 0 Then
            ' Only sp_tablecollations_100 and sp_tablecollations_90 are known in this stub. EXEC
            ' of any other procedure, system ones included, gives error 2812, which SQL Server
            ' raises only for a procedure that does not exist.
            Throw New SqlError(2812, "Could not find stored procedure '" & If(t.Count > 1, t(1).Text, "") & "'.")
        End If
        ' The argument is the table name as text, e.g. N'[dbo].[#Source]' or N'tempdb..[#Source]'.
        Dim strArgument As String = t(intName + 1).Text
        strArgument = strArgument.Substring(1, strArgument.Length - 2).Replace("''", "'")
        Dim lstParts = SplitStatements(Tokenize(strArgument))(0).Where(Function(tk) tk.IsName).ToList()
        Dim strTable As String = lstParts(lstParts.Count - 1).Name

        Dim rsResult As New ResultSet
        rsResult.Columns.Add(New ResultColumn With {.Name = "colid", .Type = SqlType.Int})
        rsResult.Columns.Add(New ResultColumn With {.Name = "name", .Type = SqlType.NVarChar})
        rsResult.Columns.Add(New ResultColumn With {.Name = "tds_collation", .Type = SqlType.VarBinary})
        rsResult.Columns.Add(New ResultColumn With {.Name = "collation_name", .Type = SqlType.NVarChar})
        Using cmd = m_cn.CreateCommand()
            cmd.CommandText = "PRAGMA table_info(" & Quote(strTable) & ")"
            Using rdr = cmd.ExecuteReader()
                While rdr.Read()
                    Dim strType As String = rdr.GetString(2).ToLowerInvariant()
                    If strType.Contains("("c) Then strType = strType.Substring(0, strType.IndexOf("("c))
                    Dim blnText As Boolean = s_astrTextTypes.Contains(strType.Trim())
                    ' Every text column is reported with the one collation
                    ' SQL_Latin1_General_CP1_CI_AS, whatever it was declared with. SQL Server's
                    ' sp_tablecollations reports each column's own collation.
                    rsResult.Rows.Add({CInt(rdr.GetInt64(0)) + 1, rdr.GetString(1), If(blnText, TdsSession.Collation, Nothing), If(blnText, "SQL_Latin1_General_CP1_CI_AS", Nothing)})
                End While
            End Using
        End Using
        If rsResult.Rows.Count = 0 Then Throw New SqlError(208, "Invalid object name '" & strTable & "'.")
        isSink.Result(rsResult)
        isSink.Done(rsResult.Rows.Count, True, CommandSelect)
    End Sub

    ''' <summary>INSERT BULK table (columns): remembers the target of the bulk load that follows.</summary>
    Private Sub InsertBulk(t As List(Of Token), isSink As IResultSink)
        Dim intOpen As Integer = t.FindIndex(Function(tk) tk.IsOp("("))
        Dim lstNameParts = t.GetRange(2, If(intOpen < 0, t.Count, intOpen) - 2).Where(Function(tk) tk.IsName).ToList()
        BulkTable = lstNameParts(lstNameParts.Count - 1).Name
        BulkColumns = New List(Of String)
        If intOpen >= 0 Then
            For Each lstColumn In SplitList(t, intOpen + 1, MatchingClose(t, intOpen))
                BulkColumns.Add(lstColumn(0).Name)
            Next
        End If
        isSink.Done(0, False, 0)
    End Sub

    ''' <summary>The rows of a bulk load (values in SQLite form, in the order of the INSERT BULK columns).</summary>
    Public Function BulkInsert(lstRows As List(Of Object())) As Long
        If BulkTable Is Nothing Then Throw New SqlError(4804, "The bulk load has no INSERT BULK before it.")
        Dim strSql As String = "INSERT INTO " & Quote(BulkTable) & " (" & String.Join(", ", BulkColumns.Select(Function(c) Quote(c))) & ") VALUES (" & String.Join(", ", BulkColumns.Select(Function(c, j) "@__b" & j)) & ")"
        Try
            Using tr = m_cn.BeginTransaction()
                For Each aobjRow In lstRows
                    Using cmd = m_cn.CreateCommand()
                        cmd.Transaction = tr
                        cmd.CommandText = strSql
                        For j As Integer = 0 To BulkColumns.Count - 1
                            cmd.Parameters.AddWithValue("@__b" & j, If(j < aobjRow.Length AndAlso aobjRow(j) IsNot Nothing, aobjRow(j), DBNull.Value))
                        Next
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                tr.Commit()
            End Using
        Catch ex As SqliteException
            Throw Translate(ex)
        End Try
        BulkTable = Nothing
        Return lstRows.Count
    End Function

End Class
