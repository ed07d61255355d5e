''' <summary>
''' SaveToDatabase writes the pending changes of a table filled from one database table back to the
''' table of the same name (DataTable.TableName). The first column is the key, as in tblAbsent and
''' tblEmployees. SSMA_TimeStamp is kept by the server and never written.
''' </summary>
Module mdlDataTableExtensions

    ''' <summary>
    ''' Writes every added, changed and deleted row, then accepts the changes.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Sub SaveToDatabase(ByVal dtTable As DataTable, ByVal strConnectionString As String)
        For Each drRow As DataRow In dtTable.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted)
            drRow.SaveToDatabase(strConnectionString)
        Next
        dtTable.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Writes one row by its RowState: INSERT, UPDATE or DELETE by the key's original value. An
    ''' unchanged row writes nothing. The caller accepts the change.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Sub SaveToDatabase(ByVal drRow As DataRow, ByVal strConnectionString As String)
        Dim dcKey As DataColumn = drRow.Table.Columns(0)
        Dim lstNames As New List(Of String)
        Dim strSQL As String

        Using scConnection As New SqlClient.SqlConnection(strConnectionString)
            Using scCommand As New SqlClient.SqlCommand()
                Select Case drRow.RowState
                    Case DataRowState.Added
                        For Each dcColumn As DataColumn In drRow.Table.Columns
                            ' An identity key (AutoIncrement, e.g. AbsentID) is given by the server.
                            If dcColumn.ColumnName <> "SSMA_TimeStamp" AndAlso Not dcColumn.AutoIncrement Then
                                lstNames.Add(dcColumn.ColumnName)
                                scCommand.Parameters.AddWithValue("@" & dcColumn.ColumnName, drRow(dcColumn))
                            End If
                        Next
                        strSQL = "INSERT INTO [" & drRow.Table.TableName & "] ([" & String.Join("], [", lstNames) & "]) VALUES (@" & String.Join(", @", lstNames) & ")"
                        If dcKey.AutoIncrement Then
                            strSQL &= "; SELECT CAST(SCOPE_IDENTITY() AS int)"
                        End If
                    Case DataRowState.Modified
                        For Each dcColumn As DataColumn In drRow.Table.Columns
                            If dcColumn IsNot dcKey AndAlso dcColumn.ColumnName <> "SSMA_TimeStamp" Then
                                lstNames.Add("[" & dcColumn.ColumnName & "] = @" & dcColumn.ColumnName)
                                scCommand.Parameters.AddWithValue("@" & dcColumn.ColumnName, drRow(dcColumn))
                            End If
                        Next
                        scCommand.Parameters.AddWithValue("@OriginalKey", drRow(dcKey, DataRowVersion.Original))
                        strSQL = "UPDATE [" & drRow.Table.TableName & "] SET " & String.Join(", ", lstNames) & " WHERE [" & dcKey.ColumnName & "] = @OriginalKey"
                    Case DataRowState.Deleted
                        scCommand.Parameters.AddWithValue("@OriginalKey", drRow(dcKey, DataRowVersion.Original))
                        strSQL = "DELETE FROM [" & drRow.Table.TableName & "] WHERE [" & dcKey.ColumnName & "] = @OriginalKey"
                    Case Else
                        Exit Sub
                End Select

                scConnection.Open()
                scCommand.Connection = scConnection
                scCommand.CommandText = strSQL
                If drRow.RowState = DataRowState.Added AndAlso dcKey.AutoIncrement Then
                    ' The new row takes the key the server gave it, so later edits find it.
                    drRow(dcKey) = scCommand.ExecuteScalar()
                Else
                    scCommand.ExecuteNonQuery()
                End If
            End Using
        End Using
    End Sub

End Module
