Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblEmployees
#Region "Class Methods"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Updates a record in the table
    ''' </summary>
    ''' <param name="scConnection">The SQL connection object</param>
    ''' <param name="drRow">clsDrtblEmployees object to update</param>
    ''' -----------------------------------------------------------------------------

    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblEmployees)

        Try

            ' Every one of the sixteen data columns is overwritten, so a caller changing one field
            ' must still carry the current values of all the others in drRow. SSMA_TimeStamp,
            ' which the select methods read, is neither set nor compared by this statement.
            Const SQL_STATEMENT As String = "UPDATE [tblEmployees] SET [FirstName] = @FirstName, [LastName] = @LastName, [Address] = @Address, [Suburb] = @Suburb, [Post_Code] = @Post_Code, [State] = @State, [Country] = @Country, [DateOfBirth] = @DateOfBirth, [HomePhone] = @HomePhone, [WorkPhone] = @WorkPhone, [MobilePhone] = @MobilePhone, [Email] = @Email, [UserName] = @UserName, [Password] = @Password, [Master] = @Master, [Logged] = @Logged WHERE [EmployeeID] = @EmployeeID"

            ' The caller's connection is used as given and is never opened or closed here, so it
            ' must already be open. If that connection has a pending local transaction, SqlClient
            ' rejects a command with no transaction attached; the overloads taking an
            ' SqlTransaction exist for that case.
            Using scCommand As New SqlCommand(SQL_STATEMENT, scConnection)

                ' Values come straight from the row's columns, and a column holding DBNull is sent
                ' as SQL NULL. The row's own EmployeeID chooses which record is written, so
                ' changing that value in the row changes the target of the update.
                scCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = drRow.Item("EmployeeID")
                scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow.Item("FirstName")
                scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow.Item("LastName")
                scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow.Item("Address")
                scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow.Item("Suburb")
                scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow.Item("Post_Code")
                scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow.Item("State")
                scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow.Item("Country")
                scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow.Item("DateOfBirth")
                scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow.Item("HomePhone")
                scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow.Item("WorkPhone")
                scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow.Item("MobilePhone")
                scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow.Item("Email")
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow.Item("UserName")
                scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow.Item("Password")
                scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow.Item("Master")
                scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow.Item("Logged")

                ' The affected-row count is discarded. An EmployeeID that matches no record
                ' updates nothing and raises no error, so a missing record looks the same to the
                ' caller as a successful write.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is, so an aborting thread is not turned into
            ' the ApplicationException that the next handler produces.
            Throw

        Catch exError As Exception
            ' Every other error is wrapped with the method and table named in the message. The
            ' original exception is kept as InnerException, so a caller catching
            ' ApplicationException can still reach the SqlException details.
            Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & exError.Message, exError)

        End Try

    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Updates a record in the table
    ''' </summary>
    ''' <param name="scConnection">The SQL connection object</param>
    ''' <param name="intEmployeeID">EmployeeID value to update</param>
    ''' -----------------------------------------------------------------------------

    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intEmployeeID As Integer, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        ' aList gathers one "[Column] = @Column" fragment per supplied parameter, and these
        ' fragments become the SET list.
        Dim aList As New List(Of String)

        Try

            ' Each parameter name also serves as the column name, so the caller chooses which
            ' columns change. For example, @FirstName and @Email give "UPDATE [tblEmployees] SET
            ' [FirstName] = @FirstName, [Email] = @Email WHERE [EmployeeID] = @EmployeeID".
            ' Columns that are not named keep their values.
            For Each spParam As SqlParameter In aspParams

                ' The check runs before any SQL is built. A name such as "FirstName" is rejected
                ' here instead of producing a statement whose right-hand side is not a parameter
                ' reference.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' TrimStart strips the leading "@" characters to form the bracketed column name,
                ' while the unchanged parameter name stays as the placeholder.
                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With no parameters the SET list is empty and the statement reads "SET  WHERE", which
            ' the server rejects. That failure reaches the caller as the wrapped
            ' ApplicationException.
            strSQL = "UPDATE [tblEmployees] SET " & String.Join(", ", aList.ToArray) & " WHERE [EmployeeID] = @EmployeeID"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' This method adds @EmployeeID itself. If a caller also passes @EmployeeID in
                ' aspParams, [EmployeeID] joins the SET list and the parameter name appears twice
                ' in the command.
                scCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = intEmployeeID

                ' AddRange attaches the caller's own SqlParameter objects, not copies. SqlClient
                ' lets a parameter belong to only one collection at a time, so these objects
                ' cannot be added to another command while they are still attached to this one.
                scCommand.Parameters.AddRange(aspParams)

                ' As with the row-based overload, an EmployeeID with no record changes nothing and
                ' raises no error.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & exError.Message, exError)
        End Try

    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Updates a record in the table
    ''' </summary>
    ''' <param name="scConnection">The SQL connection object</param>
    ''' <param name="stTransaction">The SQL transaction object</param>
    ''' <param name="intEmployeeID">EmployeeID Parameter Value</param>
    ''' <param name="strFirstName">FirstName Parameter Value</param>
    ''' <param name="strLastName">LastName Parameter Value</param>
    ''' <param name="strAddress">Address Parameter Value</param>
    ''' <param name="strSuburb">Suburb Parameter Value</param>
    ''' <param name="strPost_Code">Post_Code Parameter Value</param>
    ''' <param name="strState">State Parameter Value</param>
    ''' <param name="strCountry">Country Parameter Value</param>
    ''' <param name="dtDateOfBirth">DateOfBirth Parameter Value</param>
    ''' <param name="strHomePhone">HomePhone Parameter Value</param>
    ''' <param name="strWorkPhone">WorkPhone Parameter Value</param>
    ''' <param name="strMobilePhone">MobilePhone Parameter Value</param>
    ''' <param name="strEmail">Email Parameter Value</param>
    ''' <param name="strUserName">UserName Parameter Value</param>
    ''' <param name="strPassword">Password Parameter Value</param>
    ''' <param name="blnMaster">Master Parameter Value</param>
    ''' <param name="blnLogged">Logged Parameter Value</param>
    ''' -----------------------------------------------------------------------------

    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intEmployeeID As Integer, ByVal strFirstName As String, ByVal strLastName As String, ByVal strAddress As String, ByVal strSuburb As String, ByVal strPost_Code As String, ByVal strState As String, ByVal strCountry As String, ByVal dtDateOfBirth As Nullable(Of Date), ByVal strHomePhone As String, ByVal strWorkPhone As String, ByVal strMobilePhone As String, ByVal strEmail As String, ByVal strUserName As String, ByVal strPassword As String, ByVal blnMaster As Nullable(Of Boolean), ByVal blnLogged As Nullable(Of Boolean))

        Try

            ' Every argument is written. Passing Nothing clears that column to NULL rather than
            ' leaving it unchanged.
            Const SQL_STATEMENT As String = "UPDATE [tblEmployees] SET [FirstName] = @FirstName, [LastName] = @LastName, [Address] = @Address, [Suburb] = @Suburb, [Post_Code] = @Post_Code, [State] = @State, [Country] = @Country, [DateOfBirth] = @DateOfBirth, [HomePhone] = @HomePhone, [WorkPhone] = @WorkPhone, [MobilePhone] = @MobilePhone, [Email] = @Email, [UserName] = @UserName, [Password] = @Password, [Master] = @Master, [Logged] = @Logged WHERE [EmployeeID] = @EmployeeID"

            ' Passing stTransaction enlists the command in the caller's transaction, which must
            ' belong to scConnection. Committing or rolling back is left to the caller, and that
            ' includes the case where this method throws.
            Using scCommand As New SqlCommand(SQL_STATEMENT, scConnection, stTransaction)

                ' The key is passed as a plain Integer argument, so no caller needs a DataRow to
                ' use this overload.
                scCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = intEmployeeID

                ' Nothing is mapped to DBNull.Value explicitly because SqlClient treats a
                ' parameter whose Value is Nothing as not supplied, and the statement then fails.
                ' An empty string is not Nothing, so "" is stored as an empty string, not as NULL.
                If strFirstName Is Nothing Then
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If

                If strLastName Is Nothing Then
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If

                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If

                If strSuburb Is Nothing Then
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If

                If strPost_Code Is Nothing Then
                    scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = strPost_Code
                End If

                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If

                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If

                ' A Nullable(Of Date) without a value compares equal to Nothing, so a missing
                ' birth date becomes NULL. When it has a value, boxing yields the plain Date that
                ' the DateTime2 parameter carries.
                If dtDateOfBirth Is Nothing Then
                    scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = dtDateOfBirth
                End If

                If strHomePhone Is Nothing Then
                    scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = strHomePhone
                End If

                If strWorkPhone Is Nothing Then
                    scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = strWorkPhone
                End If

                If strMobilePhone Is Nothing Then
                    scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = strMobilePhone
                End If

                If strEmail Is Nothing Then
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If

                If strUserName Is Nothing Then
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                End If

                If strPassword Is Nothing Then
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If

                ' The two Boolean flags follow the same rule. No value writes NULL, while True or
                ' False writes 1 or 0 to the Bit column.
                If blnMaster Is Nothing Then
                    scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = blnMaster
                End If

                If blnLogged Is Nothing Then
                    scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = blnLogged
                End If

                ' The change becomes permanent only once the caller commits. The select methods of
                ' this class open their own connections, so they run outside this transaction.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            ' Wrapping the error does not roll back stTransaction. After catching the
            ' ApplicationException, the caller decides whether to roll back.
            Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & exError.Message, exError)

        End Try

    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Updates a record in the table
    ''' </summary>
    ''' <param name="scConnection">The SQL connection object</param>
    ''' <param name="stTransaction">The SQL transaction object</param>
    ''' <param name="drRow">clsDrtblEmployees object to update</param>
    ''' -----------------------------------------------------------------------------

    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblEmployees)

        Try

            Const SQL_STATEMENT As String = "UPDATE [tblEmployees] SET [FirstName] = @FirstName, [LastName] = @LastName, [Address] = @Address, [Suburb] = @Suburb, [Post_Code] = @Post_Code, [State] = @State, [Country] = @Country, [DateOfBirth] = @DateOfBirth, [HomePhone] = @HomePhone, [WorkPhone] = @WorkPhone, [MobilePhone] = @MobilePhone, [Email] = @Email, [UserName] = @UserName, [Password] = @Password, [Master] = @Master, [Logged] = @Logged WHERE [EmployeeID] = @EmployeeID"

            ' Binding to stTransaction lets several row updates on the same connection commit or
            ' roll back together. A transaction that belongs to another connection, or one that
            ' has already completed, makes the command fail when it executes.
            Using scCommand As New SqlCommand(SQL_STATEMENT, scConnection, stTransaction)

                ' A DBNull in any column of drRow passes through as NULL, so unlike the
                ' argument-based overload no Nothing checks are needed.
                scCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = drRow.Item("EmployeeID")
                scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow.Item("FirstName")
                scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow.Item("LastName")
                scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow.Item("Address")
                scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow.Item("Suburb")
                scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow.Item("Post_Code")
                scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow.Item("State")
                scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow.Item("Country")
                scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow.Item("DateOfBirth")
                scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow.Item("HomePhone")
                scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow.Item("WorkPhone")
                scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow.Item("MobilePhone")
                scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow.Item("Email")
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow.Item("UserName")
                scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow.Item("Password")
                scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow.Item("Master")
                scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow.Item("Logged")

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & exError.Message, exError)

        End Try

    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Updates a record in the table
    ''' </summary>
    ''' <param name="scConnection">The SQL connection object</param>
    ''' <param name="stTransaction">The SQL transaction object</param>
    ''' <param name="intEmployeeID">EmployeeID value to update</param>
    ''' -----------------------------------------------------------------------------

    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intEmployeeID As Integer, ByVal ParamArray aspParams() As SqlParameter)

        ' This is the transactional form of the column-by-name update: only the named columns are
        ' written. For example, a single @Logged parameter gives "SET [Logged] = @Logged".
        Dim strSQL As String
        Dim aList As New List(Of String)

        Try

            For Each spParam As SqlParameter In aspParams

                ' The leading "@" is required because the name is used twice: as the placeholder,
                ' and, once stripped, as the column name.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                aList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            ' An empty aspParams produces an empty SET list that the server rejects. The wrapped
            ' error leaves the transaction open for the caller to resolve.
            strSQL = "UPDATE [tblEmployees] SET " & String.Join(", ", aList.ToArray) & " WHERE [EmployeeID] = @EmployeeID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = intEmployeeID

                ' The caller's parameter objects become attached to this command, under the same
                ' one-collection rule as in the non-transactional overload.
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & exError.Message, exError)
        End Try

    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns the first record in the table
    ''' </summary>
    ''' <returns>clsDrtblEmployees object, or Nothing if the table is empty</returns>
    ''' -----------------------------------------------------------------------------

    Friend Shared Function GetDataRow() As clsDrtblEmployees

        ' drRow stays Nothing unless a row is read, so an empty table yields Nothing rather than
        ' an error.
        Dim drRow As clsDrtblEmployees = Nothing

        Try

            ' The statement has no WHERE and no ORDER BY, so the record counted as first is
            ' whichever the server returns first, and it can differ between calls.
            Const SQL_STATEMENT As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

            ' Each read method opens its own connection from g_strConnectionString instead of
            ' taking one from the caller. It therefore never runs inside a transaction passed to
            ' the Update overloads.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Because the connection is opened explicitly, Fill leaves it open instead of
                ' opening and closing it on its own. The Close below and the Using disposal end
                ' it.
                scConnection.Open()

                Using scCommand As New SqlCommand(SQL_STATEMENT, scConnection)

                    Using daAdapter As New SqlDataAdapter(scCommand)

                        Using dtTable As New clsDttblEmployees

                            ' Fill loads every row the query returns into the typed table, even
                            ' though only the first row is kept.
                            daAdapter.Fill(dtTable)

                            ' The count check turns an empty result into Nothing instead of an
                            ' index error from Rows(0).
                            If dtTable.Rows.Count > 0 Then
                                ' The cast depends on clsDttblEmployees creating its rows as
                                ' clsDrtblEmployees.
                                drRow = DirectCast(dtTable.Rows(0), clsDrtblEmployees)
                            End If

                        End Using

                    End Using

                End Using

                ' Close runs only on the success path. If anything above throws, disposal at the
                ' end of the Using still closes the connection.
                scConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " & exError.Message, exError)

        End Try

        ' This line is reached only when no exception occurred, since every failure leaves through
        ' the Throw statements above.
        Return drRow

    End Function


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns the first record in the table matching the given parameters
    ''' </summary>
    ''' <param name="aspParams">Parameters to filter on</param>
    ''' <returns>clsDrtblEmployees object, or Nothing if no record matches</returns>
    ''' -----------------------------------------------------------------------------

    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblEmployees

        Dim drRow As clsDrtblEmployees = Nothing

        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim aList As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

            ' Each parameter becomes an equality test on the column of the same name, and the
            ' tests are joined with AND. For example, @Suburb = "Northside" with @Master = True
            ' gives "WHERE [Suburb] = @Suburb AND [Master] = @Master".
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Trim removes "@" characters from both ends of the name to form the column name.
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With no parameters no WHERE clause is added, so the call returns the first row of
            ' the whole table, just as GetDataRow() does.
            If aList.Count > 0 Then strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' The caller's SqlParameter objects are attached here directly, so they stay
                    ' bound to this command's collection.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daAdapter As New SqlDataAdapter(scCommand)

                        Using dtTable As New clsDttblEmployees

                            ' All matching rows are fetched. A filter that matches several records
                            ' still returns only the first, and no ORDER BY decides which one that
                            ' is.
                            daAdapter.Fill(dtTable)

                            If dtTable.Rows.Count > 0 Then
                                drRow = DirectCast(dtTable.Rows(0), clsDrtblEmployees)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " & exError.Message, exError)

        End Try

        ' Nothing here means no record matched the filter.
        Return drRow

    End Function


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns the first record in the table matching the given parameters,
    ''' comparing string values with LIKE
    ''' </summary>
    ''' <param name="aspParams">Parameters to filter on</param>
    ''' <returns>clsDrtblEmployees object, or Nothing if no record matches</returns>
    ''' -----------------------------------------------------------------------------

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrtblEmployees

        Dim drRow As clsDrtblEmployees = Nothing

        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim aList As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Only values that are .NET Strings are compared with LIKE, so the caller puts any
                ' wildcards in the value. For example, @LastName = "Mac%" matches names starting
                ' with "Mac", while a string without wildcards acts as an equality test.
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other values, including DBNull, use "=". For example, @LastName = "Mac%"
                    ' together with @Master = True gives "WHERE [LastName] LIKE @LastName AND
                    ' [Master] = @Master".
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' As in GetDataRow, an empty aspParams leaves the statement unfiltered, so the first
            ' row of the whole table comes back.
            If aList.Count > 0 Then strSQL = strSQL & " WHERE " & Join(aList.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using daAdapter As New SqlDataAdapter(scCommand)

                        Using dtTable As New clsDttblEmployees

                            daAdapter.Fill(dtTable)

                            If dtTable.Rows.Count > 0 Then
                                drRow = DirectCast(dtTable.Rows(0), clsDrtblEmployees)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " & exError.Message, exError)

        End Try

        Return drRow

    End Function


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns a record in the table by its EmployeeID
    ''' </summary>
    ''' <param name="intEmployeeID">EmployeeID value to retrieve</param>
    ''' <returns>clsDrtblEmployees object, or Nothing if not found</returns>
    ''' -----------------------------------------------------------------------------

    Friend Shared Function GetDataRow(ByVal intEmployeeID As Integer) As clsDrtblEmployees

        Dim drRow As clsDrtblEmployees = Nothing

        Try

            ' Filtering on EmployeeID narrows the result, and the Rows.Count check below still
            ' covers the case where no row comes back.
            Const SQL_STATEMENT As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(SQL_STATEMENT, scConnection)

                    ' AddWithValue infers the parameter type from the Integer argument, giving an
                    ' Int parameter without an explicit SqlDbType.
                    scCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                    Using daAdapter As New SqlDataAdapter(scCommand)

                        Using dtTable As New clsDttblEmployees

                            daAdapter.Fill(dtTable)

                            ' An EmployeeID with no record yields Nothing.
                            If dtTable.Rows.Count > 0 Then
                                drRow = DirectCast(dtTable.Rows(0), clsDrtblEmployees)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " & exError.Message, exError)

        End Try

        Return drRow

    End Function


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns all records in the table
    ''' </summary>
    ''' <returns>clsDttblEmployees object</returns>
    ''' -----------------------------------------------------------------------------

    Friend Shared Function GetDataTable() As clsDttblEmployees

        ' dtTable is assigned only inside the Try. Any failure leaves through a Throw, so the
        ' Return below is reached only with a filled table.
        Dim dtTable As clsDttblEmployees

        Try

            ' With no filter and no ORDER BY, every row is returned in whatever order the server
            ' produces.
            Const SQL_STATEMENT As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(SQL_STATEMENT, scConnection)

                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' A new table is created on each call and handed to the caller. Unlike the
                        ' table in GetDataRow, it is not inside a Using block, so it is not
                        ' disposed here.
                        dtTable = New clsDttblEmployees
                        ' An empty table comes back with zero rows, not as Nothing.
                        daAdapter.Fill(dtTable)

                    End Using

                End Using

                ' As in the other read methods, the Using disposal closes the connection if Fill
                ' throws before this line runs.
                scConnection.Close()

            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            ' Fill and connection failures are wrapped with the method name, and the original
            ' error is kept as InnerException.
            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & exError.Message, exError)

        End Try

        Return dtTable

    End Function


#End Region

End Class
