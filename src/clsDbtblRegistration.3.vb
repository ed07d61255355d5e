Partial Friend NotInheritable Class clsDbtblRegistration

    ''' Update in table "tblRegistration".
    ''' Note: type-specific (e.g. SqlDbType.NVarChar), named SqlParameters are used for
    ''' all values. Values that are Nothing are set to DBNull.
    ''' NOTE: Timestamp column "SSMA_TimeStamp" ignored!
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal strTitle As String, _
                                        ByVal strFirstName As String, _
                                        ByVal strLastName As String, _
                                        ByVal strCompany As String, _
                                        ByVal strAddress As String, _
                                        ByVal strSuburb As String, _
                                        ByVal strState As String, _
                                        ByVal strCountry As String, _
                                        ByVal strPostcode As String, _
                                        ByVal strTel As String, _
                                        ByVal strFax As String, _
                                        ByVal strEmail As String, _
                                        ByVal strNote As String, _
                                        ByVal sngTax As Nullable(Of Single), _
                                        ByVal strPassword As String, _
                                        ByVal blnExpired As Nullable(Of Boolean), _
                                        ByVal strSnapshotPassword As String _
                                       )

        ' Note: Timestamp column "SSMA_TimeStamp" ignored!
        Dim strSql As String ' Update statement for UPDATE

        ' The statement has no WHERE clause, so these values are written to every row of
        ' tblRegistration. A Nothing argument clears its column to NULL rather than leaving it
        ' unchanged, so callers pass the full set of values. SSMA_TimeStamp is left out because
        ' SQL Server generates timestamp values itself and rejects explicit writes to them.
        Try
            ' Define UPDATE statement.
            ' NOTE: Column "SSMA_TimeStamp" omitted on purpose.
            strSql = "UPDATE [tblRegistration] SET " _
                & "[Title] = @Title, " _
                & "[FirstName] = @FirstName, " _
                & "[LastName] = @LastName, " _
                & "[Company] = @Company, " _
                & "[Address] = @Address, " _
                & "[Suburb] = @Suburb, " _
                & "[State] = @State, " _
                & "[Country] = @Country, " _
                & "[Postcode] = @Postcode, " _
                & "[Tel] = @Tel, " _
                & "[Fax] = @Fax, " _
                & "[Email] = @Email, " _
                & "[Note] = @Note, " _
                & "[Tax] = @Tax, " _
                & "[Password] = @Password, " _
                & "[Expired] = @Expired, " _
                & "[SnapshotPassword] = @SnapshotPassword" _
                & ""
            ' scConnection must already be open. If it has a pending transaction, stTransaction
            ' must be that transaction. Otherwise ExecuteNonQuery throws, and the error reaches
            ' the caller wrapped in the ApplicationException below.
            Using comm As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)

                ' Add column parameters with corresponding values to update command.
                If (strTitle Is Nothing) Then
                    ' A parameter whose Value is Nothing is treated as not supplied and the
                    ' command fails, so Nothing has to be replaced with DBNull to store NULL.
                    comm.Parameters.Add("@Title", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    ' An empty string is not Nothing, so it is stored as an empty string, not as
                    ' NULL.
                    comm.Parameters.Add("@Title", SqlDbType.NVarChar).Value = strTitle
                End If

                ' Add column parameters with corresponding values to update command.
                If (strFirstName Is Nothing) Then
                    comm.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If

                ' Add column parameters with corresponding values to update command.
                If (strLastName Is Nothing) Then
                    comm.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If

                ' Add column parameters with corresponding values to update command.
                If (strCompany Is Nothing) Then
                    comm.Parameters.Add("@Company", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Company", SqlDbType.NVarChar).Value = strCompany
                End If

                ' Add column parameters with corresponding values to update command.
                If (strAddress Is Nothing) Then
                    comm.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If

                ' Add column parameters with corresponding values to update command.
                If (strSuburb Is Nothing) Then
                    comm.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If

                ' Add column parameters with corresponding values to update command.
                If (strState Is Nothing) Then
                    comm.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If

                ' Add column parameters with corresponding values to update command.
                If (strCountry Is Nothing) Then
                    comm.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If

                ' Add column parameters with corresponding values to update command.
                If (strPostcode Is Nothing) Then
                    comm.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = strPostcode
                End If

                ' Add column parameters with corresponding values to update command.
                If (strTel Is Nothing) Then
                    comm.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = strTel
                End If

                ' Add column parameters with corresponding values to update command.
                If (strFax Is Nothing) Then
                    comm.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = strFax
                End If

                ' Add column parameters with corresponding values to update command.
                If (strEmail Is Nothing) Then
                    comm.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If

                ' Add column parameters with corresponding values to update command.
                If (strNote Is Nothing) Then
                    comm.Parameters.Add("@Note", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Note", SqlDbType.NVarChar).Value = strNote
                End If

                ' Add column parameters with corresponding values to update command.
                If (sngTax Is Nothing) Then
                    ' An empty Nullable stores NULL in Tax, the same as a Nothing string.
                    comm.Parameters.Add("@Tax", SqlDbType.Real).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    ' A Nullable that has a value is boxed as its Single, which matches
                    ' SqlDbType.Real.
                    comm.Parameters.Add("@Tax", SqlDbType.Real).Value = sngTax
                End If

                ' Add column parameters with corresponding values to update command.
                If (strPassword Is Nothing) Then
                    comm.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If

                ' Add column parameters with corresponding values to update command.
                If (blnExpired Is Nothing) Then
                    comm.Parameters.Add("@Expired", SqlDbType.Bit).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    ' The Boolean is boxed as it stands; True is stored as 1 and False as 0 in the
                    ' bit column.
                    comm.Parameters.Add("@Expired", SqlDbType.Bit).Value = blnExpired
                End If

                ' Add column parameters with corresponding values to update command.
                If (strSnapshotPassword Is Nothing) Then
                    comm.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = DBNull.Value
                    ' Add column parameters with corresponding values to update command.
                Else
                    comm.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = strSnapshotPassword
                End If

                ' Perform update.
                comm.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.Update: Error updating record in table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

    ''' NOTE: Timestamp column "SSMA_TimeStamp" ignored!
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal stTransaction As SqlClient.SqlTransaction, _
                                       ByVal drRow As clsDbtblRegistration.clsDrtblRegistration _
                                       )

        ' Note: Timestamp column "SSMA_TimeStamp" ignored!
        Dim strSql As String ' UPDATE statement

        ' This builds the same statement as the other Update overload: it has no WHERE clause, so
        ' every row is updated, and SSMA_TimeStamp is left out for the same reason.
        Try

            ' Define UPDATE statement.
            ' NOTE: Column "SSMA_TimeStamp" omitted on purpose.
            strSql = "UPDATE [tblRegistration] SET " _
                & "[Title] = @Title, " _
                & "[FirstName] = @FirstName, " _
                & "[LastName] = @LastName, " _
                & "[Company] = @Company, " _
                & "[Address] = @Address, " _
                & "[Suburb] = @Suburb, " _
                & "[State] = @State, " _
                & "[Country] = @Country, " _
                & "[Postcode] = @Postcode, " _
                & "[Tel] = @Tel, " _
                & "[Fax] = @Fax, " _
                & "[Email] = @Email, " _
                & "[Note] = @Note, " _
                & "[Tax] = @Tax, " _
                & "[Password] = @Password, " _
                & "[Expired] = @Expired, " _
                & "[SnapshotPassword] = @SnapshotPassword" _
                & ""
            ' The same rules apply as in the other overload: the connection must be open, and the
            ' transaction must match any pending transaction on it.
            Using scComm As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)

                ' Add type-specific, named parameters with corresponding values to update command.
                ' NOTE: TIMESTAMP columns are not included!
                scComm.Parameters.Add("@Title", SqlDbType.NVarChar).Value = drRow("Title")
                ' Row values are passed as read, without the Nothing check of the other overload,
                ' because a null column in a DataRow reads as DBNull, which the parameter sends as
                ' NULL.
                scComm.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                scComm.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                scComm.Parameters.Add("@Company", SqlDbType.NVarChar).Value = drRow("Company")
                scComm.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                scComm.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                scComm.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                scComm.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                scComm.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = drRow("Postcode")
                scComm.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = drRow("Tel")
                scComm.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = drRow("Fax")
                scComm.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                scComm.Parameters.Add("@Note", SqlDbType.NVarChar).Value = drRow("Note")
                ' Tax must hold a value convertible to Single, or DBNull. The conversion happens
                ' when the command runs, so a value of the wrong type fails at ExecuteNonQuery.
                scComm.Parameters.Add("@Tax", SqlDbType.Real).Value = drRow("Tax")
                scComm.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                scComm.Parameters.Add("@Expired", SqlDbType.Bit).Value = drRow("Expired")
                scComm.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = drRow("SnapshotPassword")

                ' Perform update.
                scComm.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.Update: Error updating record in table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal stTransaction As SqlClient.SqlTransaction, _
                                       ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                                       )

        Dim strSql As String ' UPDATE statement
        Dim lstCols As New List(Of String)

        ' With no parameters the SET list is empty and the server rejects the statement. The
        ' SqlParameter objects are attached to this command's collection, and a SqlParameter can
        ' belong to only one collection at a time. Callers therefore pass new parameter objects on
        ' each call instead of reusing ones already given to another command.
        Try

            ' Build update column list.
            For Each prmParam As SqlClient.SqlParameter In aspParams

                ' Check if all parameter names are valid.
                If Not (prmParam.ParameterName.StartsWith("@")) Then
                    ' This exception is thrown inside the Try, so callers receive it wrapped in
                    ' the ApplicationException raised by the general Catch below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If

                ' And convert to column names.
                lstCols.Add("[" & prmParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & prmParam.ParameterName)
            Next


            ' Define UPDATE statement.
            strSql = "UPDATE [tblRegistration] SET " _
                & String.Join(", ", lstCols.ToArray) _
                & ""

            ' Create command object.
            Using scComm As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)

                ' Add type-specific, named parameters.
                scComm.Parameters.AddRange(aspParams)

                ' Perform update.
                scComm.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.Update: Error updating record in table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

    ''' Returns a clsDrtblRegistration object from table "tblRegistration"
    ''' all columns are selected
    Friend Shared Function GetDataRow() As clsDbtblRegistration.clsDrtblRegistration

        ' Returns Nothing when the table is empty. When several rows exist, only the first row
        ' returned is kept, and without ORDER BY the server does not define which row comes first.
        Dim drResult As clsDbtblRegistration.clsDrtblRegistration = Nothing

        Try

            Dim strSql As String ' SELECT statement
            strSql = "SELECT " _
                & "[Title], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Company], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[State], " _
                & "[Country], " _
                & "[Postcode], " _
                & "[Tel], " _
                & "[Fax], " _
                & "[Email], " _
                & "[Note], " _
                & "[Tax], " _
                & "[Password], " _
                & "[Expired], " _
                & "[SnapshotPassword], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblRegistration]" _
                & ""
            ' Opens its own connection from g_strConnectionString, so this read takes no part in a
            ' transaction passed to Update.
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open connection.
                scConn.Open()

                Using scComm As New SqlClient.SqlCommand(strSql, scConn)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)

                        ' Load data table.
                        Using dtTable As New Seafood_Management_System.clsDbtblRegistration.clsDttblRegistration
                            sdaAdapter.Fill(dtTable)

                            ' Return requested data row.
                            If (dtTable.Rows.Count > 0) Then
                                drResult = dtTable.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                ' Close connection.
                scConn.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.GetDataRow: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)

        End Try

        ' Return result.
        Return drResult

    End Function

    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblRegistration.clsDrtblRegistration

        Dim drResult As clsDbtblRegistration.clsDrtblRegistration = Nothing

        Try

            Dim strSql As String ' SELECT statement
            Dim lstCols As New List(Of String)
            strSql = "SELECT " _
                & "[Title], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Company], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[State], " _
                & "[Country], " _
                & "[Postcode], " _
                & "[Tel], " _
                & "[Fax], " _
                & "[Email], " _
                & "[Note], " _
                & "[Tax], " _
                & "[Password], " _
                & "[Expired], " _
                & "[SnapshotPassword], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblRegistration]" _
                & ""
            For Each prmParam As SqlClient.SqlParameter In aspParams

                ' Check if all parameter names are valid.
                If Not (prmParam.ParameterName.StartsWith("@")) Then
                    ' Thrown inside the Try, so it reaches the caller wrapped in the general
                    ' ApplicationException below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If

                ' And convert to column names.
                lstCols.Add("[" & prmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & prmParam.ParameterName)
            Next
            ' A parameter set to DBNull.Value compares with = NULL. That matches no row under SQL
            ' Server's default ANSI_NULLS setting, so it cannot select rows whose column is NULL.
            If (lstCols.Count > 0) Then strSql &= " WHERE " & Join(lstCols.ToArray, " AND ")
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open connection.
                scConn.Open()

                ' As in Update, the parameters become attached to this command, so the same
                ' objects cannot be passed in another call.
                Using scComm As New SqlClient.SqlCommand(strSql, scConn)

                    ' Add type-specific, named parameters.
                    scComm.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)

                        ' Load data table.
                        Using dtTable As New Seafood_Management_System.clsDbtblRegistration.clsDttblRegistration
                            sdaAdapter.Fill(dtTable)

                            ' Return requested data row.
                            If (dtTable.Rows.Count > 0) Then
                                drResult = dtTable.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                ' Close connection.
                scConn.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.GetDataRow: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)

        End Try

        ' Return result.
        Return drResult

    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblRegistration.clsDrtblRegistration

        Dim drResult As clsDbtblRegistration.clsDrtblRegistration = Nothing

        Try

            Dim strSql As String ' SELECT statement
            Dim lstCols As New List(Of String)
            strSql = "SELECT " _
                & "[Title], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Company], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[State], " _
                & "[Country], " _
                & "[Postcode], " _
                & "[Tel], " _
                & "[Fax], " _
                & "[Email], " _
                & "[Note], " _
                & "[Tax], " _
                & "[Password], " _
                & "[Expired], " _
                & "[SnapshotPassword], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblRegistration]" _
                & ""
            For Each prmParam As SqlClient.SqlParameter In aspParams

                ' Check if all parameter names are valid.
                If Not (prmParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If

                ' And convert to column names.
                If (TypeOf prmParam.Value Is String) Then
                    ' LIKE is chosen by the runtime type of Value, not by the parameter's
                    ' SqlDbType, so a string value on a parameter of another SqlDbType still gets
                    ' LIKE.
                    lstCols.Add("[" & prmParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & prmParam.ParameterName)
                Else
                    lstCols.Add("[" & prmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & prmParam.ParameterName)
                End If
            Next
            If (lstCols.Count > 0) Then strSql &= " WHERE " & Join(lstCols.ToArray, " AND ")
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open connection.
                scConn.Open()

                Using scComm As New SqlClient.SqlCommand(strSql, scConn)

                    ' Add type-specific, named parameters.
                    scComm.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)

                        ' Load data table.
                        Using dtTable As New Seafood_Management_System.clsDbtblRegistration.clsDttblRegistration
                            sdaAdapter.Fill(dtTable)

                            ' Return requested data row.
                            If (dtTable.Rows.Count > 0) Then
                                ' As in GetDataRow, only the first row is kept, and without ORDER
                                ' BY which row comes first is not defined.
                                drResult = dtTable.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                ' Close connection.
                scConn.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.GetDataRow: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)

        End Try

        ' Return result.
        Return drResult

    End Function

    ''' Returns a clsDttblRegistration object from table "tblRegistration"
    ''' all columns are selected
    Friend Shared Function GetDataTable() As clsDbtblRegistration.clsDttblRegistration

        ' Returns every row of tblRegistration. An empty table gives an empty result, never
        ' Nothing, because dtResult is always assigned before Fill or an exception is thrown.
        Dim dtResult As clsDbtblRegistration.clsDttblRegistration

        Try

            Dim strSql As String ' SELECT statement
            strSql = "SELECT " _
                & "[Title], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Company], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[State], " _
                & "[Country], " _
                & "[Postcode], " _
                & "[Tel], " _
                & "[Fax], " _
                & "[Email], " _
                & "[Note], " _
                & "[Tax], " _
                & "[Password], " _
                & "[Expired], " _
                & "[SnapshotPassword], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblRegistration]" _
                & ""
            ' Uses its own connection, outside any transaction passed to Update.
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open connection.
                scConn.Open()

                Using scComm As New SqlClient.SqlCommand(strSql, scConn)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)

                        ' Load data table.
                        dtResult = New Seafood_Management_System.clsDbtblRegistration.clsDttblRegistration
                        sdaAdapter.Fill(dtResult)

                    End Using

                End Using

                ' Close connection.
                scConn.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)

        End Try

        ' Return result.
        Return dtResult

    End Function

    ''' <summary>
    ''' strOrderBy is appended to the SQL as text, because an ORDER BY clause cannot be passed as a
    ''' parameter. That is why it is checked against a pattern first.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDbtblRegistration.clsDttblRegistration

        Dim dtResult As clsDbtblRegistration.clsDttblRegistration

        Try

            Dim strSql As String ' SELECT statement

            ' Allow only column names, brackets, commas and sort keywords in ORDER BY.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^[\w\[\]\s,\.]*$") Then
                ' The pattern admits only word characters, brackets, whitespace, commas and dots,
                ' e.g. "[LastName] DESC, [FirstName]". Quotes, semicolons, hyphens and parentheses
                ' are rejected. Nothing or an empty string passes the check but leaves ORDER BY
                ' without a column, which the server rejects. Either way, the error reaches the
                ' caller wrapped in the ApplicationException below.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' There is no WHERE clause here, so every row is returned in the requested order.
            strSql = "SELECT " _
                    & "[Title], " _
                    & "[FirstName], " _
                    & "[LastName], " _
                    & "[Company], " _
                    & "[Address], " _
                    & "[Suburb], " _
                    & "[State], " _
                    & "[Country], " _
                    & "[Postcode], " _
                    & "[Tel], " _
                    & "[Fax], " _
                    & "[Email], " _
                    & "[Note], " _
                    & "[Tax], " _
                    & "[Password], " _
                    & "[Expired], " _
                    & "[SnapshotPassword], " _
                    & "[SSMA_TimeStamp] " _
                    & "FROM [tblRegistration] ORDER BY " + strOrderBy _
                    & ""
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open connection.
                scConn.Open()

                Using scComm As New SqlClient.SqlCommand(strSql, scConn)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)

                        ' Load data table.
                        dtResult = New Seafood_Management_System.clsDbtblRegistration.clsDttblRegistration
                        sdaAdapter.Fill(dtResult)

                    End Using

                End Using

                ' Close connection.
                scConn.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)

        End Try

        ' Return result.
        Return dtResult

    End Function

    ''' <summary>
    ''' Uses the same filter rules as GetDataRow with parameters but returns all matching rows. With
    ''' no parameters it returns the whole table; with no matching row it returns an empty table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblRegistration.clsDttblRegistration

        Dim dtResult As clsDbtblRegistration.clsDttblRegistration

        Try

            Dim strSql As String ' SELECT statement
            Dim lstCols As New List(Of String)
            strSql = "SELECT " _
                & "[Title], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Company], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[State], " _
                & "[Country], " _
                & "[Postcode], " _
                & "[Tel], " _
                & "[Fax], " _
                & "[Email], " _
                & "[Note], " _
                & "[Tax], " _
                & "[Password], " _
                & "[Expired], " _
                & "[SnapshotPassword], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblRegistration]" _
                & ""
            For Each prmParam As SqlClient.SqlParameter In aspParams

                ' Check if all parameter names are valid.
                If Not (prmParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If

                ' And convert to column names.
                lstCols.Add("[" & prmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & prmParam.ParameterName)
            Next
            ' As in GetDataRow, a DBNull parameter matches no row, and each parameter object can
            ' be used in only one call.
            If (lstCols.Count > 0) Then strSql &= " WHERE " & Join(lstCols.ToArray, " AND ")
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open connection.
                scConn.Open()

                Using scComm As New SqlClient.SqlCommand(strSql, scConn)

                    ' Add type-specific, named parameters.
                    scComm.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)

                        ' Load data table.
                        dtResult = New Seafood_Management_System.clsDbtblRegistration.clsDttblRegistration
                        sdaAdapter.Fill(dtResult)

                    End Using

                End Using

                ' Close connection.
                scConn.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)

        End Try

        ' Return result.
        Return dtResult

    End Function

    ''' <summary>
    ''' Combines the parameter filter with the checked ORDER BY text. The clause is validated before
    ''' any SQL is built, so a rejected clause never reaches the server.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblRegistration.clsDttblRegistration

        Dim dtResult As clsDbtblRegistration.clsDttblRegistration

        Try

            Dim strSql As String ' SELECT statement
            Dim lstCols As New List(Of String)

            ' Allow only column names, brackets, commas and sort keywords in ORDER BY.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^[\w\[\]\s,\.]*$") Then
                ' The same pattern as the other GetDataTableSort. Nothing or an empty string
                ' passes here but produces an empty ORDER BY that the server rejects.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            strSql = "SELECT " _
                & "[Title], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Company], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[State], " _
                & "[Country], " _
                & "[Postcode], " _
                & "[Tel], " _
                & "[Fax], " _
                & "[Email], " _
                & "[Note], " _
                & "[Tax], " _
                & "[Password], " _
                & "[Expired], " _
                & "[SnapshotPassword], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblRegistration]" _
                & ""
            For Each prmParam As SqlClient.SqlParameter In aspParams

                ' Check if all parameter names are valid.
                If Not (prmParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If

                ' And convert to column names.
                lstCols.Add("[" & prmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & prmParam.ParameterName)
            Next
            If (lstCols.Count > 0) Then strSql &= " WHERE " & Join(lstCols.ToArray, " AND ")
            ' ORDER BY has to follow WHERE in the statement, so it is appended after the filter
            ' conditions.
            strSql &= " ORDER BY " + strOrderBy
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open connection.
                scConn.Open()

                Using scComm As New SqlClient.SqlCommand(strSql, scConn)

                    ' Add type-specific, named parameters.
                    scComm.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)

                        ' Load data table.
                        dtResult = New Seafood_Management_System.clsDbtblRegistration.clsDttblRegistration
                        sdaAdapter.Fill(dtResult)

                    End Using

                End Using

                ' Close connection.
                scConn.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)

        End Try

        ' Return result.
        Return dtResult

    End Function

    ''' <summary>
    ''' The LIKE version of GetDataTable with parameters. String values act as patterns with '%' and
    ''' '_' wildcards, other values use =, and all matching rows are returned.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblRegistration.clsDttblRegistration

        Dim dtResult As clsDbtblRegistration.clsDttblRegistration

        Try

            Dim strSql As String ' SELECT statement
            Dim lstCols As New List(Of String)
            strSql = "SELECT " _
                & "[Title], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Company], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[State], " _
                & "[Country], " _
                & "[Postcode], " _
                & "[Tel], " _
                & "[Fax], " _
                & "[Email], " _
                & "[Note], " _
                & "[Tax], " _
                & "[Password], " _
                & "[Expired], " _
                & "[SnapshotPassword], " _
                & "[SSMA_TimeStamp] " _
                & "FROM [tblRegistration]" _
                & ""
            For Each prmParam As SqlClient.SqlParameter In aspParams

                ' Check if all parameter names are valid.
                If Not (prmParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If

                ' And convert to column names.
                If (TypeOf prmParam.Value Is String) Then
                    ' As in GetDataRowLike, the runtime type of Value decides between LIKE and =,
                    ' not the parameter's SqlDbType.
                    lstCols.Add("[" & prmParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & prmParam.ParameterName)
                Else
                    lstCols.Add("[" & prmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & prmParam.ParameterName)
                End If
            Next
            If (lstCols.Count > 0) Then strSql &= " WHERE " & Join(lstCols.ToArray, " AND ")
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)

                ' Open connection.
                scConn.Open()

                Using scComm As New SqlClient.SqlCommand(strSql, scConn)

                    ' Add type-specific, named parameters.
                    scComm.Parameters.AddRange(aspParams)

                    ' Create data adapter.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)

                        ' Load data table.
                        dtResult = New Seafood_Management_System.clsDbtblRegistration.clsDttblRegistration
                        sdaAdapter.Fill(dtResult)

                    End Using

                End Using

                ' Close connection.
                scConn.Close()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Reraise exception so thread will be aborted properly.
            Throw

        Catch ex As Exception
            ' Reraise exception so calling function will be aware of error.
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & ex.Message, ex)

        End Try

        ' Return result.
        Return dtResult

    End Function

End Class
