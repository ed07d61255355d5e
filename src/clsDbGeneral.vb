Imports System.Data
Imports System.Data.SqlClient
Imports System.Resources

Public Class clsDbGeneral

    Function UpdateSqlColumn(ByVal strTableName As String, ByVal strColumnName As String _
                             , ByVal strFieldKeyName As String, ByVal lngKey As Long) As Integer

        Dim intRecordsAffected As Integer = 0

        Dim strUpdate As String = ""

        Try

            strUpdate = "UPDATE " & strTableName & " SET " & strColumnName & " = @Column" _
            & " WHERE " & strFieldKeyName & " = @Key;"

            Dim sqlParam As SqlParameter

            'Create a connection using the application connection property
            Using sqlConn As New SqlConnection(g_strConnectionString)

                'Open the new connection
                sqlConn.Open()

                'Add the command to the connection 
                Using sqlComm As New SqlCommand(strUpdate, sqlConn)

                    'Create the parameter then add it to the command
                    sqlParam = New SqlParameter("@Key", lngKey)
                    sqlComm.Parameters.Add(sqlParam)

                    'Create the parameter then add it to the command
                    sqlParam = New SqlParameter("@Column", lngKey)
                    sqlComm.Parameters.Add(sqlParam)

                    'Execute the command and update the table.
                    intRecordsAffected = sqlComm.ExecuteNonQuery

                End Using

                'clean up and close the connection
                sqlConn.Close()
            End Using

        Catch exp As System.Exception
            Dim strMessage As String = "UpdateSqlColumn Error: " & exp.Message
            Throw New ApplicationException(strMessage, exp)
        End Try

        Return intRecordsAffected

    End Function

    ''' <summary>
    ''' Returns a datatable of data from the general table. Use partial 'Select' statement as argument
    ''' e.g. "GeneralSubject, Included From General Where GeneralPart = 'Alerts' And Included = 1 Order By GeneralSubject"
    ''' </summary>
    ''' <param name="strSql"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataTable(ByVal strSql As String) As DataTable
        Dim dtData As DataTable
        Try
            Using sqlConn = New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlComm As New SqlCommand(strSql, sqlConn)
                    Using sqlData = New SqlDataAdapter(sqlComm)
                        dtData = New DataTable
                        sqlData.Fill(dtData)
                    End Using
                End Using

                sqlConn.Close()
            End Using
        Catch ex As System.Exception
            Throw New ApplicationException("clsDbGeneral: Error retrieving data from table ""General"": " & ex.Message, ex)
        End Try
        Return dtData
    End Function


    ''' <summary>
    ''' Updates all tables from column tags.
    ''' </summary>
    ''' <param name="cCollection">Column collection to update</param>
    ''' <param name="drRow">DataRow containing data</param>
    ''' <param name="strWhere">Where condition without Where keyword (e.g. RecID = 86</param>
    ''' <remarks></remarks>
    Friend Shared Sub UpdateTables(cCollection As Infragistics.Win.UltraWinGrid.ColumnsCollection, ByVal drRow As DataRow, ByVal strWhere As String)
        Try
            'Row containing data to update
            'Condition to use to determine if row is inserted or updated
            '   e.g. "EventLocation = 'BKJDS'" becomes "WHERE EventLocation = 'BKJDS'"

            'Create list of all tables will be updates (unique list)
            Dim dicStmts As Dictionary(Of String, UpdateStatement)
            dicStmts = New Dictionary(Of String, UpdateStatement)

            'Go thru each column in collection so all tables will be updated
            Dim coEnum = cCollection.GetEnumerator
            While coEnum.MoveNext
                'Get column tag (holds table, column, etc)
                Dim ctag = CType(coEnum.Current.Tag, ColumnTag)
                If ctag IsNot Nothing Then
                    If Not dicStmts.ContainsKey(ctag.TableName) Then
                        dicStmts(ctag.TableName) = New UpdateStatement(ctag.TableName, strWhere)
                    End If
                    'Add parameter
                    dicStmts(ctag.TableName).Params.Add(New SqlParameter("@" & ctag.ColumnName, drRow(ctag.ColumnName)))
                End If
            End While

            'Update
            For Each upStm In dicStmts.Values
                If DCheck("*", upStm.TableName, strWhere) Then
                    'Update
                    clsDbGeneral.RunSql(upStm.UpdateSql, upStm.Params)
                Else
                    'Insert
                    clsDbGeneral.RunSql(upStm.InsertSql, upStm.Params)
                End If
            Next
        Catch ex As Exception
            Throw New ApplicationException("Update: Error updating records" & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Updates record using the strSql code given
    ''' </summary>
    ''' <param name="strSql"></param>
    ''' <param name="aspParams"></param>
    ''' <remarks></remarks>
    Friend Shared Sub RunSql(strSql As String, aspParams As List(Of SqlParameter))
        Try
            'Open connection
            Using sqlConn = New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                'Run command
                Using sqlComm As New SqlCommand(strSql, sqlConn)
                    'Add parameters
                    For Each param In aspParams
                        sqlComm.Parameters.Add(param)
                    Next
                    sqlComm.ExecuteNonQuery()
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("Update: Error updating records: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' INSERTS or UPDATES a datarow to the database
    ''' </summary>
    ''' <param name="strTable"></param>
    ''' <param name="strWhere"></param>
    ''' <param name="drRow"></param>
    ''' <remarks></remarks>
    Friend Shared Sub InsertOrUpdate(strTable As String, strWhere As String, drRow As DataRow)
        Try
            If DLookup("*", strTable, strWhere) IsNot Nothing Then
                'Found record, update existing
                clsDbGeneral.Update(strTable, strWhere, drRow)
            Else
                'Record not found, insert
                clsDbGeneral.Insert(strTable, strWhere, drRow)
            End If
        Catch ex As Exception
            Throw New ApplicationException("Update: Error updating record in table """ & strTable & """: " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Inserts a datarow to the database
    ''' </summary>
    ''' <param name="strTable"></param>
    ''' <param name="strWhere"></param>
    ''' <param name="drRow"></param>
    ''' <remarks></remarks>
    Friend Shared Sub Insert(strTable As String, strWhere As String, drRow As DataRow)
        Try
            'Add parameters
            Dim alist As New List(Of SqlParameter)
            Dim vFNames As New List(Of String)
            Dim vFValues As New List(Of String)
            Dim strParam As String = "'"
            For Each cell As DataColumn In drRow.Table.Columns
                'Store name of parameter {e.g @RecID}
                strParam = "@" & cell.ColumnName
                'Store Fieldname for usage {e.g. [RecID]}
                vFNames.Add("[" & strParam.TrimStart("@"c) & "]")
                vFValues.Add(strParam)

                'Add parameter value {e.g. Param 1 = @RecID, Value = drRow("RecID")}
                alist.Add(New SqlParameter(strParam, drRow(cell.ColumnName)))
            Next

            'Build insert string
            Dim strInsert = "INSERT INTO [" & strTable & "] " & _
                "(" & String.Join(", ", vFNames.ToArray) & ") " & _
                "VALUES (" & String.Join(", ", vFValues.ToArray) & ")"

            'Run insert
            Using sqlConn = New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlComm As New SqlCommand(strInsert, sqlConn)
                    sqlComm.Parameters.AddRange(alist.ToArray)
                    sqlComm.ExecuteNonQuery()
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("Update: Error updating record in table """ & strTable & """: " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Updates a datarow to the database
    ''' </summary>
    ''' <param name="strTable"></param>
    ''' <param name="strWhere"></param>
    ''' <param name="drRow"></param>
    ''' <remarks></remarks>
    Friend Shared Sub Update(strTable As String, strWhere As String, drRow As DataRow)
        Try
            'Add parameters
            Dim alist As New List(Of SqlParameter)
            Dim vFNames As New List(Of String)
            Dim strParam As String = "'"
            For Each cell As DataColumn In drRow.Table.Columns
                strParam = "@" & cell.ColumnName
                vFNames.Add("[" & strParam.TrimStart("@"c) & "] = " & strParam)
                'Add parameter name {e.g. @RecID}
                'Add parameter value {drRow("RecID")}
                alist.Add(New SqlParameter(strParam, drRow(cell.ColumnName)))
            Next

            'Build update string
            Dim strUpdate = "UPDATE [" & strTable & "] SET " & _
                String.Join(", ", vFNames.ToArray) & " " & _
                strWhere

            'Run update
            Using sqlConn = New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlComm As New SqlCommand(strUpdate, sqlConn)
                    sqlComm.Parameters.AddRange(alist.ToArray)
                    sqlComm.ExecuteNonQuery()
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("Update: Error updating record in table """ & strTable & """: " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Updates a row data to the database using SqlParameters
    ''' </summary>
    ''' <param name="strTable"></param>
    ''' <param name="strWhere"></param>
    ''' <param name="aspParams"></param>
    ''' <remarks></remarks>
    Friend Shared Sub Update(strTable As String, strWhere As String, ParamArray aspParams As SqlParameter())
        Try
            'Add parameters
            Dim vFNames As New List(Of String)
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                vFNames.Add("[" & param.ParameterName.TrimStart("@"c) & "] = " & param.ParameterName)
            Next


            'Build update string
            Dim strUpdate = "UPDATE [" & strTable & "] SET " & _
                String.Join(", ", vFNames.ToArray) & " " & _
                strWhere

            'Run update
            Using sqlConn = New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlComm As New SqlCommand(strUpdate, sqlConn)
                    sqlComm.Parameters.AddRange(aspParams.ToArray)
                    sqlComm.ExecuteNonQuery()
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("Update: Error updating record in table """ & strTable & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a row data to the database using SqlParameters
    ''' </summary>
    ''' <param name="strTable"></param>
    ''' <param name="strWhere"></param>
    ''' <param name="aspParams"></param>
    ''' <remarks></remarks>
    Friend Shared Sub Update(strTable As String, strWhere As String, aspParams As List(Of SqlParameter))
        Try
            'Add parameters
            Dim vFNames As New List(Of String)
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                vFNames.Add("[" & param.ParameterName.TrimStart("@"c) & "] = " & param.ParameterName)
            Next


            'Build update string
            Dim strUpdate = "UPDATE [" & strTable & "] SET " & _
                String.Join(", ", vFNames.ToArray) & " " & _
                strWhere

            'Run update
            Using sqlConn = New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlComm As New SqlCommand(strUpdate, sqlConn)
                    sqlComm.Parameters.AddRange(aspParams.ToArray)
                    sqlComm.ExecuteNonQuery()
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("Update: Error updating record in table """ & strTable & """: " & ex.Message, ex)
        End Try
    End Sub

End Class
