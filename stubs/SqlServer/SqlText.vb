' Stand-in for Microsoft SQL Server: reading T-SQL text. Splits a batch into tokens and statements
' (statements may be separated by ; or only by a new statement keyword, as T-SQL allows).

Friend Enum TokenKind
    Word
    Quoted
    Str
    Num
    Var
    SysVar
    Op
End Enum

Friend Class Token
    Public Kind As TokenKind
    Public Text As String
    ''' <summary>The SQL Server type of a value the translation put in place of an expression (e.g. @@IDENTITY).</summary>
    Public Hint As String

    Public Sub New(tkKind As TokenKind, strText As String, Optional strHint As String = Nothing)
        Kind = tkKind
        Text = strText
        Hint = strHint
    End Sub

    Public Function IsWord(ParamArray astrWords As String()) As Boolean
        If Kind <> TokenKind.Word Then Return False
        For Each strWord In astrWords
            If String.Equals(strWord, Text, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function IsOp(strOp As String) As Boolean
        Return Kind = TokenKind.Op AndAlso Text = strOp
    End Function

    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = TokenKind.Word OrElse Kind = TokenKind.Quoted
        End Get
    End Property

    ''' <summary>The identifier without its brackets or quotes.</summary>
    Public ReadOnly Property Name As String
        Get
            If Kind = TokenKind.Quoted Then
                If Text.StartsWith("[") Then Return Text.Substring(1, Text.Length - 2).Replace("]]", "]")
                Return Text.Substring(1, Text.Length - 2).Replace("""""", """")
            End If
            Return Text
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

Friend Module SqlText

    Public Function Tokenize(strSql As String) As List(Of Token)
        Dim lstTokens As New List(Of Token)
        Dim i As Integer = 0
        Dim n As Integer = strSql.Length
        While i < n
            Dim c As Char = strSql(i)
            Dim cNext As Char = If(i + 1 < n, strSql(i + 1), ChrW(0))
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso cNext = "-"c Then
                While i < n AndAlso strSql(i) <> vbLf
                    i += 1
                End While
            ElseIf c = "/"c AndAlso cNext = "*"c Then
                Dim intEnd As Integer = strSql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(intEnd < 0, n, intEnd + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso cNext = "'"c) Then
                ' The N prefix is left out of the token text, so N'abc' and 'abc' come out as the
                ' same Str token. In SQL Server the prefix makes the literal nvarchar rather than
                ' varchar.
                Dim intStart As Integer = If(c = "'"c, i, i + 1)
                Dim j As Integer = intStart + 1
                Do
                    If j >= n Then Throw New SqlError(105, "Unclosed quotation mark after the character string '" & strSql.Substring(intStart + 1) & "'.")
                    If strSql(j) = "'"c Then
                        If j + 1 < n AndAlso strSql(j + 1) = "'"c Then
                            j += 2
                        Else
                            Exit Do
                        End If
                    Else
                        j += 1
                    End If
                Loop
                lstTokens.Add(New Token(TokenKind.Str, strSql.Substring(intStart, j - intStart + 1)))
                i = j + 1
            ElseIf c = "["c OrElse c = """"c Then
                Dim cClose As Char = If(c = "["c, "]"c, """"c)
                Dim j As Integer = i + 1
                Do
                    If j >= n Then Throw New SqlError(105, "Unclosed quotation mark after the character string '" & strSql.Substring(i + 1) & "'.")
                    If strSql(j) = cClose Then
                        If j + 1 < n AndAlso strSql(j + 1) = cClose Then
                            j += 2
                        Else
                            Exit Do
                        End If
                    Else
                        j += 1
                    End If
                Loop
                lstTokens.Add(New Token(TokenKind.Quoted, strSql.Substring(i, j - i + 1)))
                i = j + 1
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(cNext)) Then
                Dim j As Integer = i
                While j < n AndAlso (Char.IsDigit(strSql(j)) OrElse strSql(j) = "."c)
                    j += 1
                End While
                If j < n AndAlso (strSql(j) = "e"c OrElse strSql(j) = "E"c) AndAlso j + 1 < n AndAlso (Char.IsDigit(strSql(j + 1)) OrElse ((strSql(j + 1) = "+"c OrElse strSql(j + 1) = "-"c) AndAlso j + 2 < n AndAlso Char.IsDigit(strSql(j + 2)))) Then
                    j += 2
                    While j < n AndAlso Char.IsDigit(strSql(j))
                        j += 1
                    End While
                End If
                lstTokens.Add(New Token(TokenKind.Num, strSql.Substring(i, j - i)))
                i = j
            ElseIf c = "@"c Then
                Dim blnSystem As Boolean = cNext = "@"c
                Dim j As Integer = If(blnSystem, i + 2, i + 1)
                While j < n AndAlso IsWordChar(strSql(j))
                    j += 1
                End While
                lstTokens.Add(New Token(If(blnSystem, TokenKind.SysVar, TokenKind.Var), strSql.Substring(i, j - i)))
                i = j
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim j As Integer = i + 1
                While j < n AndAlso IsWordChar(strSql(j))
                    j += 1
                End While
                lstTokens.Add(New Token(TokenKind.Word, strSql.Substring(i, j - i)))
                i = j
            Else
                Dim strTwo As String = If(i + 1 < n, strSql.Substring(i, 2), "")
                If strTwo = "<>" OrElse strTwo = ">=" OrElse strTwo = "<=" OrElse strTwo = "!=" OrElse strTwo = "||" OrElse strTwo = "!<" OrElse strTwo = "!>" Then
                    lstTokens.Add(New Token(TokenKind.Op, strTwo))
                    i += 2
                Else
                    lstTokens.Add(New Token(TokenKind.Op, c.ToString()))
                    i += 1
                End If
            End If
        End While
        Return lstTokens
    End Function

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse c = "@"c
    End Function

    Private ReadOnly s_astrSetOptions As String() = {"IDENTITY_INSERT", "FMTONLY", "NOCOUNT", "ANSI_NULLS", "QUOTED_IDENTIFIER", "ANSI_WARNINGS", "ANSI_PADDING", "ARITHABORT", "XACT_ABORT", "DATEFORMAT", "LANGUAGE", "TEXTSIZE", "TRANSACTION", "CONCAT_NULL_YIELDS_NULL", "ANSI_NULL_DFLT_ON", "IMPLICIT_TRANSACTIONS", "CURSOR_CLOSE_ON_COMMIT", "LOCK_TIMEOUT", "DEADLOCK_PRIORITY", "NUMERIC_ROUNDABORT", "ROWCOUNT", "DATEFIRST", "NO_BROWSETABLE"}

    ''' <summary>Splits a batch into statements: at ; and where a keyword starts a new statement.</summary>
    Public Function SplitStatements(lstTokens As List(Of Token)) As List(Of List(Of Token))
        Dim lstStatements As New List(Of List(Of Token))
        Dim lstCurrent As New List(Of Token)
        Dim intDepth As Integer = 0
        Dim blnValues, blnSelect, blnSet As Boolean

        For i As Integer = 0 To lstTokens.Count - 1
            Dim tk As Token = lstTokens(i)
            If intDepth = 0 AndAlso tk.IsOp(";") Then
                If lstCurrent.Count > 0 Then lstStatements.Add(lstCurrent)
                lstCurrent = New List(Of Token)
                blnValues = False : blnSelect = False : blnSet = False
                Continue For
            End If
            If intDepth = 0 AndAlso lstCurrent.Count > 0 AndAlso tk.Kind = TokenKind.Word AndAlso Not lstCurrent(lstCurrent.Count - 1).IsOp(".") Then
                Dim strFirst As String = lstCurrent(0).Text.ToUpperInvariant()
                Dim tkPrevious As Token = lstCurrent(lstCurrent.Count - 1)
                Dim tkNext As Token = If(i + 1 < lstTokens.Count, lstTokens(i + 1), Nothing)
                Dim blnNew As Boolean = False
                ' Statement boundaries are guessed from this fixed keyword list rather than from
                ' the full T-SQL grammar. A statement that starts with a keyword not listed here,
                ' such as IF, WHILE, BEGIN, WITH or MERGE, is split off only when a semicolon
                ' comes before it; SQL Server separates it without one.
                Select Case tk.Text.ToUpperInvariant()
                    Case "SELECT"
                        blnNew = Not (tkPrevious.IsWord("UNION", "ALL", "EXCEPT", "INTERSECT") OrElse
                                      (strFirst = "INSERT" AndAlso Not blnValues AndAlso Not blnSelect) OrElse
                                      (strFirst = "CREATE" AndAlso tkPrevious.IsWord("AS")))
                    Case "INSERT", "DELETE", "DROP", "CREATE", "TRUNCATE", "EXEC", "EXECUTE", "DECLARE", "ALTER"
                        blnNew = True
                    Case "UPDATE"
                        blnNew = Not tkPrevious.IsWord("ON")
                    Case "SET"
                        If tkNext IsNot Nothing AndAlso tkNext.Kind = TokenKind.Word AndAlso s_astrSetOptions.Contains(tkNext.Text.ToUpperInvariant()) Then
                            blnNew = True
                        Else
                            blnNew = Not (strFirst = "UPDATE" AndAlso Not blnSet)
                        End If
                End Select
                If blnNew Then
                    lstStatements.Add(lstCurrent)
                    lstCurrent = New List(Of Token)
                    blnValues = False : blnSelect = False : blnSet = False
                End If
            End If
            If tk.IsOp("(") Then intDepth += 1
            If tk.IsOp(")") Then intDepth -= 1
            If intDepth = 0 Then
                If tk.IsWord("VALUES") Then blnValues = True
                If tk.IsWord("SELECT") Then blnSelect = True
                If tk.IsWord("SET") Then blnSet = True
            End If
            lstCurrent.Add(tk)
        Next
        If lstCurrent.Count > 0 Then lstStatements.Add(lstCurrent)
        Return lstStatements
    End Function

    Public Function Emit(lstTokens As IEnumerable(Of Token)) As String
        Return String.Join(" ", lstTokens.Select(Function(tk) tk.Text))
    End Function

    ''' <summary>The index of the parenthesis that closes the one at intOpen.</summary>
    Public Function MatchingClose(lstTokens As List(Of Token), intOpen As Integer) As Integer
        Dim intDepth As Integer = 0
        For i As Integer = intOpen To lstTokens.Count - 1
            If lstTokens(i).IsOp("(") Then intDepth += 1
            If lstTokens(i).IsOp(")") Then
                intDepth -= 1
                If intDepth = 0 Then Return i
            End If
        Next
        Throw New SqlError(102, "Incorrect syntax near '('.")
    End Function

    ''' <summary>The index of the parenthesis that opens the one that closes at intClose.</summary>
    Public Function MatchingOpen(lstTokens As List(Of Token), intClose As Integer) As Integer
        Dim intDepth As Integer = 0
        For i As Integer = intClose To 0 Step -1
            If lstTokens(i).IsOp(")") Then intDepth += 1
            If lstTokens(i).IsOp("(") Then
                intDepth -= 1
                If intDepth = 0 Then Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>Splits tokens from intStart to intEnd (exclusive) at commas outside parentheses.</summary>
    Public Function SplitList(lstTokens As List(Of Token), intStart As Integer, intEnd As Integer) As List(Of List(Of Token))
        Dim lstItems As New List(Of List(Of Token))
        Dim lstItem As New List(Of Token)
        Dim intDepth As Integer = 0
        For i As Integer = intStart To intEnd - 1
            Dim tk As Token = lstTokens(i)
            If tk.IsOp("(") Then intDepth += 1
            If tk.IsOp(")") Then intDepth -= 1
            If intDepth = 0 AndAlso tk.IsOp(",") Then
                lstItems.Add(lstItem)
                lstItem = New List(Of Token)
            Else
                lstItem.Add(tk)
            End If
        Next
        If lstItem.Count > 0 Then lstItems.Add(lstItem)
        Return lstItems
    End Function

    ''' <summary>The index of the first word (one of astrWords) outside parentheses, from intStart on; -1 if none.</summary>
    Public Function FindTopLevel(lstTokens As List(Of Token), intStart As Integer, ParamArray astrWords As String()) As Integer
        Dim intDepth As Integer = 0
        For i As Integer = intStart To lstTokens.Count - 1
            If lstTokens(i).IsOp("(") Then intDepth += 1
            If lstTokens(i).IsOp(")") Then intDepth -= 1
            If intDepth = 0 AndAlso lstTokens(i).IsWord(astrWords) Then Return i
        Next
        Return -1
    End Function

End Module

''' <summary>An error sent back to the client as a TDS ERROR token.</summary>
Friend Class SqlError
    Inherits Exception

    Public ReadOnly Number As Integer

    Public Sub New(intNumber As Integer, strMessage As String)
        MyBase.New(strMessage)
        Number = intNumber
    End Sub
End Class
