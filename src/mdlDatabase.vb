''' <summary>
''' Domain helpers in the style of Access (DLookup, DCount) and a plain SQL runner, on the program's
''' SQL Server connection. Expression, domain and criteria are SQL text from the caller.
''' </summary>
Module mdlDatabase

    ''' <summary>
    ''' The value of strExpr in the first row of strDomain that meets strCriteria. Nothing when no
    ''' row meets it; DBNull.Value when the value is NULL.
    ''' </summary>
    Public Function DLookup(ByVal strExpr As String, ByVal strDomain As String, ByVal strCriteria As String) As Object
        Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()
            Using scCommand As New SqlClient.SqlCommand("SELECT " & strExpr & " FROM " & strDomain & " WHERE " & strCriteria, scConnection)
                Return scCommand.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The number of rows of strDomain that meet strCriteria and where strExpr is not NULL ("*"
    ''' counts every row).
    ''' </summary>
    Public Function DCount(ByVal strExpr As String, ByVal strDomain As String, ByVal strCriteria As String) As Integer
        Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
            scConnection.Open()
            Using scCommand As New SqlClient.SqlCommand("SELECT COUNT(" & strExpr & ") FROM " & strDomain & " WHERE " & strCriteria, scConnection)
                Return CInt(scCommand.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' True when DCount finds at least one row.
    ''' </summary>
    Public Function DCheck(ByVal strExpr As String, ByVal strDomain As String, ByVal strCriteria As String) As Boolean
        Return DCount(strExpr, strDomain, strCriteria) > 0
    End Function

    ''' <summary>
    ''' Runs one SQL statement that takes no parameters.
    ''' </summary>
    Public Sub RunSql(ByVal strSql As String)
        clsDbGeneral.RunSql(strSql, New List(Of SqlClient.SqlParameter))
    End Sub

End Module
