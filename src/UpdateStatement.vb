''' <summary>
''' Turns a table name, a raw WHERE text and a list of SqlParameter objects into UPDATE or INSERT
''' text, using each parameter's name without its "@" as the column name and the name itself as the
''' placeholder.
''' </summary>
Public Class UpdateStatement

    Public Property TableName As String
    Public Property WhereClause As String
    Public Property Params As New List(Of SqlClient.SqlParameter)

    Public Sub New(strTable As String, strWhereClause As String)
        TableName = strTable
        WhereClause = strWhereClause
    End Sub

    Public Function UpdateSql() As String

        Dim lstUpdates As New List(Of String)

        For Each p In Params
            ' Renaming changes the caller's own objects, so the same Params can be bound to the
            ' command; "Name" becomes "@Name", giving "[Name] = @Name".
            If Not p.ParameterName.StartsWith("@") Then
                p.ParameterName = "@" & p.ParameterName
            End If

            lstUpdates.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
        Next

        Return "UPDATE [" & TableName & "] SET " & String.Join(", ", lstUpdates.ToArray) & " WHERE " & WhereClause

    End Function

    Public Function InsertSql() As String

        Dim lstInserts As New List(Of String)
        Dim lstValues As New List(Of String)

        For Each p In Params
            If Not p.ParameterName.StartsWith("@") Then
                p.ParameterName = "@" & p.ParameterName
            End If

            ' Columns and placeholders are added in the same order, so the Nth column pairs with
            ' the Nth value.
            lstInserts.Add("[" & p.ParameterName.TrimStart("@"c) & "]")
            lstValues.Add(p.ParameterName)

        Next

        Return "INSERT INTO [" & TableName & "] (" & String.Join(", ", lstInserts.ToArray) & ") VALUES (" & String.Join(", ", lstValues.ToArray) & ")"


    End Function

End Class
