Partial Friend NotInheritable Class clsDbtblEmployees


	'''-------------------------------------------------------------------------------
	''' <summary>Method used to insert data into table tblEmployees.</summary>
	''' <param name="scConnection">Sql connection.</param>
	''' <param name="stTransaction">Sql transaction (null if not used).</param>
	''' <param name="drRow">Data row of type clsDbtblEmployees.clsDrtblEmployees.</param>
	''' <remarks>Requires an already opened connection.</remarks>
	'''-------------------------------------------------------------------------------
	Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As clsDrtblEmployees)
		' Runs the INSERT and then reads the new identity with a second command on the same
		' connection and transaction, writing it into drRow's EmployeeID so the caller's row holds
		' the server-generated key afterwards. The caller owns the connection and must open it
		' first; this method neither opens nor closes it. When stTransaction is Nothing, both
		' commands run without a transaction.
		Try

			'-- SQL Command to insert row.
			Dim strSQL As String = "INSERT INTO [tblEmployees] ([FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged]) VALUES (@FirstName, @LastName, @Address, @Suburb, @Post_Code, @State, @Country, @DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, @Email, @UserName, @Password, @Master, @Logged)"

			'-- Define sql insert command.
			Using cmdInsert As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				'-- Define sql parameters.
				cmdInsert.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
				' Each column value is taken from the row exactly as stored, with none of the
				' Nothing-to-DBNull checks the field-wise Update overloads make. An empty column
				' must therefore already hold DBNull.Value, because SqlClient treats a parameter
				' whose Value is Nothing as not supplied, and the server then reports it missing.
				cmdInsert.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
				cmdInsert.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
				cmdInsert.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
				cmdInsert.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow("Post_Code")
				cmdInsert.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
				cmdInsert.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
				' DateTime2 covers the whole .NET DateTime range, so a date such as year 0001 is
				' sent without the 1753 lower bound of the older DateTime type.
				cmdInsert.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow("DateOfBirth")
				cmdInsert.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow("HomePhone")
				cmdInsert.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow("WorkPhone")
				cmdInsert.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow("MobilePhone")
				cmdInsert.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
				cmdInsert.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow("UserName")
				cmdInsert.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
				' Bit parameters store Boolean True as 1 and False as 0, and a DBNull row value
				' stores NULL.
				cmdInsert.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow("Master")
				cmdInsert.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow("Logged")

				'-- Execute sql command.
				cmdInsert.ExecuteNonQuery()

			End Using

			'-- Define sql command to get auto incrementing keys.
			Using cmdKeys As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)

				'-- Fill data row with new keys.
				drRow("EmployeeID") = cmdKeys.ExecuteScalar()

			End Using

		Catch ex As Threading.ThreadAbortException
			' ThreadAbortException is rethrown with a plain Throw so the catch-all below does not
			' wrap it. The plain Throw also keeps the original stack trace.
			Throw

		Catch ex As Exception
			' Every other failure surfaces as an ApplicationException. Examples are a closed
			' connection, a constraint violation or a missing column name in the row. The message
			' is prefixed with the method name and the original exception is kept as
			' InnerException. If the INSERT succeeded but reading the identity failed, the record
			' stays written unless the caller rolls back the transaction, and drRow is left
			' without its new key.
			Throw New ApplicationException("clsDbtblEmployees.InsertAutoKeys: Error inserting record to table ""tblEmployees"": " & ex.Message, ex)

		End Try

	End Sub

	'''-------------------------------------------------------------------------------
	''' <summary>Method used to insert data into table tblEmployees.</summary>
	''' <param name="scConnection">Sql connection.</param>
	''' <param name="stTransaction">Sql transaction (null if not used).</param>
	''' <param name="drRow">Data row of type clsDbtblEmployees.clsDrtblEmployees.</param>
	''' <remarks>Requires an already opened connection.</remarks>
	'''-------------------------------------------------------------------------------
	Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As clsDrtblEmployees)
		' Inserts a row whose EmployeeID the caller chooses. IDENTITY_INSERT is switched on for
		' the table, the INSERT runs, and then it is switched off, all in one batch on the
		' caller's connection. No key is read back because the row already holds it. SQL Server
		' allows IDENTITY_INSERT to be on for only one table per session at a time.
		Try

			'-- SQL Command to insert row.
			Dim strSQL As String = "SET IDENTITY_INSERT [tblEmployees] ON; INSERT INTO [tblEmployees] ([EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged]) VALUES (@EmployeeID, @FirstName, @LastName, @Address, @Suburb, @Post_Code, @State, @Country, @DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, @Email, @UserName, @Password, @Master, @Logged); SET IDENTITY_INSERT [tblEmployees] OFF"

			'-- Define sql insert command.
			Using cmdInsert As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				'-- Define sql parameters.
				cmdInsert.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = drRow("EmployeeID")
				' EmployeeID must hold a real Int value here. DBNull would try to put NULL into
				' the identity column, which the server rejects, and a value already present in
				' the table fails as a duplicate key.
				cmdInsert.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
				cmdInsert.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
				cmdInsert.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
				cmdInsert.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
				cmdInsert.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow("Post_Code")
				cmdInsert.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
				cmdInsert.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
				cmdInsert.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow("DateOfBirth")
				cmdInsert.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow("HomePhone")
				cmdInsert.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow("WorkPhone")
				cmdInsert.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow("MobilePhone")
				cmdInsert.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
				cmdInsert.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow("UserName")
				cmdInsert.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
				cmdInsert.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow("Master")
				cmdInsert.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow("Logged")

				'-- Execute sql command.
				cmdInsert.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException
			' Rethrown unchanged for the same reason as in InsertAutoKeys, so the abort is not
			' turned into an ApplicationException.
			Throw

		Catch ex As Exception
			' Wraps server errors such as a duplicate EmployeeID or a rejected IDENTITY_INSERT
			' statement. The original exception is kept as InnerException, so callers can still
			' inspect the SqlException.
			Throw New ApplicationException("clsDbtblEmployees.Insert: Error inserting record to table ""tblEmployees"": " & ex.Message, ex)

		End Try

	End Sub

	'''-------------------------------------------------------------------------------
	''' <summary>Method used to update data in table tblEmployees.</summary>
	''' <param name="intEmployeeID">EmployeeID of type Int.</param>
	''' <param name="strFirstName">FirstName of type NVarChar.</param>
	''' <param name="strLastName">LastName of type NVarChar.</param>
	''' <param name="strAddress">Address of type NVarChar.</param>
	''' <param name="strSuburb">Suburb of type NVarChar.</param>
	''' <param name="strPost_Code">Post_Code of type NVarChar.</param>
	''' <param name="strState">State of type NVarChar.</param>
	''' <param name="strCountry">Country of type NVarChar.</param>
	''' <param name="dtDateOfBirth">DateOfBirth of type DateTime2.</param>
	''' <param name="strHomePhone">HomePhone of type NVarChar.</param>
	''' <param name="strWorkPhone">WorkPhone of type NVarChar.</param>
	''' <param name="strMobilePhone">MobilePhone of type NVarChar.</param>
	''' <param name="strEmail">Email of type NVarChar.</param>
	''' <param name="strUserName">UserName of type NVarChar.</param>
	''' <param name="strPassword">Password of type NVarChar.</param>
	''' <param name="blnMaster">Master of type Bit.</param>
	''' <param name="blnLogged">Logged of type Bit.</param>
	''' <remarks>Automatically creates and opens a connection.</remarks>
	'''-------------------------------------------------------------------------------
	Friend Shared Sub Update(ByVal intEmployeeID As Int32, ByVal strFirstName As String, ByVal strLastName As String, ByVal strAddress As String, ByVal strSuburb As String, ByVal strPost_Code As String, ByVal strState As String, ByVal strCountry As String, ByVal dtDateOfBirth As DateTime?, ByVal strHomePhone As String, ByVal strWorkPhone As String, ByVal strMobilePhone As String, ByVal strEmail As String, ByVal strUserName As String, ByVal strPassword As String, ByVal blnMaster As Boolean?, ByVal blnLogged As Boolean?)
		' Opens its own connection from g_strConnectionString, so the update runs outside any
		' transaction a caller may hold elsewhere. All sixteen columns are written, and a Nothing
		' argument stores NULL rather than leaving the column unchanged. If no row has the given
		' EmployeeID, zero rows are affected and no error is raised, since the ExecuteNonQuery
		' count is ignored.
		Try

			'-- SQL Command to update row.
			Dim strSQL As String = "UPDATE [tblEmployees] SET [FirstName] = @FirstName, [LastName] = @LastName, [Address] = @Address, [Suburb] = @Suburb, [Post_Code] = @Post_Code, [State] = @State, [Country] = @Country, [DateOfBirth] = @DateOfBirth, [HomePhone] = @HomePhone, [WorkPhone] = @WorkPhone, [MobilePhone] = @MobilePhone, [Email] = @Email, [UserName] = @UserName, [Password] = @Password, [Master] = @Master, [Logged] = @Logged WHERE [EmployeeID] = @EmployeeID"

			'-- Define sql connection.
			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

				'-- Open connection.
				scConnection.Open()

				'-- Define sql update command.
				Using cmdUpdate As New SqlClient.SqlCommand(strSQL, scConnection)

					'-- Define sql parameters.
					cmdUpdate.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = intEmployeeID
					' A Nothing string is sent as DBNull.Value because SqlClient treats a Nothing
					' value as a parameter not supplied, which would fail the statement. An empty
					' string "" is not Nothing, so it is stored as an empty string, not NULL.
					If strFirstName Is Nothing Then
						cmdUpdate.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
					End If
					If strLastName Is Nothing Then
						cmdUpdate.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
					End If
					If strAddress Is Nothing Then
						cmdUpdate.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
					End If
					If strSuburb Is Nothing Then
						cmdUpdate.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
					End If
					If strPost_Code Is Nothing Then
						cmdUpdate.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = strPost_Code
					End If
					If strState Is Nothing Then
						cmdUpdate.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
					End If
					If strCountry Is Nothing Then
						cmdUpdate.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
					End If
					' A Nullable DateTime without a value boxes to Nothing when assigned to Value,
					' so it needs the same DBNull substitution as the strings. With a value, the
					' underlying DateTime is sent.
					If Not dtDateOfBirth.HasValue Then
						cmdUpdate.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = dtDateOfBirth
					End If
					If strHomePhone Is Nothing Then
						cmdUpdate.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = strHomePhone
					End If
					If strWorkPhone Is Nothing Then
						cmdUpdate.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = strWorkPhone
					End If
					If strMobilePhone Is Nothing Then
						cmdUpdate.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = strMobilePhone
					End If
					If strEmail Is Nothing Then
						cmdUpdate.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
					End If
					If strUserName Is Nothing Then
						cmdUpdate.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
					End If
					If strPassword Is Nothing Then
						cmdUpdate.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
					End If
					' With the DBNull substitution, passing Nothing for blnMaster stores NULL, so
					' the column can end up True, False or NULL.
					If Not blnMaster.HasValue Then
						cmdUpdate.Parameters.Add("@Master", SqlDbType.Bit).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@Master", SqlDbType.Bit).Value = blnMaster
					End If
					If Not blnLogged.HasValue Then
						cmdUpdate.Parameters.Add("@Logged", SqlDbType.Bit).Value = DBNull.Value
					Else
						cmdUpdate.Parameters.Add("@Logged", SqlDbType.Bit).Value = blnLogged
					End If

					'-- Execute sql command.
					cmdUpdate.ExecuteNonQuery()

				End Using

				'-- Close connection.
				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException
			' Rethrown as is so that the wrapping handler below never sees a thread abort.
			Throw

		Catch ex As Exception
			' A failure to open the connection is also reported through this handler, because the
			' connection is created inside the Try. The Using block has already disposed the
			' connection by the time this runs.
			Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & ex.Message, ex)

		End Try

	End Sub

	'''-------------------------------------------------------------------------------
	''' <summary>Method used to update data in table tblEmployees.</summary>
	''' <param name="drRow">Data row of type clsDbtblEmployees.clsDrtblEmployees.</param>
	''' <remarks>Automatically creates and opens a connection.</remarks>
	'''-------------------------------------------------------------------------------
	Friend Shared Sub Update(ByVal drRow As clsDrtblEmployees)
		' Writes every column from drRow to the record whose EmployeeID matches the row's
		' EmployeeID value. The connection comes from g_strConnectionString and is opened and
		' disposed inside this method. A row whose EmployeeID matches nothing updates zero records
		' silently.
		Try

			'-- SQL Command to update row.
			Dim strSQL As String = "UPDATE [tblEmployees] SET [FirstName] = @FirstName, [LastName] = @LastName, [Address] = @Address, [Suburb] = @Suburb, [Post_Code] = @Post_Code, [State] = @State, [Country] = @Country, [DateOfBirth] = @DateOfBirth, [HomePhone] = @HomePhone, [WorkPhone] = @WorkPhone, [MobilePhone] = @MobilePhone, [Email] = @Email, [UserName] = @UserName, [Password] = @Password, [Master] = @Master, [Logged] = @Logged WHERE [EmployeeID] = @EmployeeID"

			'-- Define sql connection.
			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

				'-- Open connection.
				scConnection.Open()

				'-- Define sql update command.
				Using cmdUpdate As New SqlClient.SqlCommand(strSQL, scConnection)

					'-- Define sql parameters.
					cmdUpdate.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = drRow("EmployeeID")
					' Values are passed straight from the row, so empty columns must already be
					' DBNull.Value for the reason given in InsertAutoKeys. Any column name the row
					' does not have fails here and is reported through the wrapping handler.
					cmdUpdate.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
					cmdUpdate.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
					cmdUpdate.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
					cmdUpdate.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
					cmdUpdate.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow("Post_Code")
					cmdUpdate.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
					cmdUpdate.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
					cmdUpdate.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow("DateOfBirth")
					cmdUpdate.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow("HomePhone")
					cmdUpdate.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow("WorkPhone")
					cmdUpdate.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow("MobilePhone")
					cmdUpdate.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
					cmdUpdate.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow("UserName")
					cmdUpdate.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
					cmdUpdate.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow("Master")
					cmdUpdate.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow("Logged")

					'-- Execute sql command.
					cmdUpdate.ExecuteNonQuery()

				End Using

				'-- Close connection.
				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException
			' Thread aborts pass through unwrapped, matching the other overloads.
			Throw

		Catch ex As Exception
			' The message is identical to the field-wise overload's, so callers tell them apart
			' only by the stack trace or InnerException.
			Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & ex.Message, ex)

		End Try

	End Sub

	'''-------------------------------------------------------------------------------
	''' <summary>Method used to update data in table tblEmployees.</summary>
	''' <param name="intEmployeeID">EmployeeID of type Int.</param>
	''' <param name="aspParams">Array of optional sql parameters of type System.Data.SqlClient.SqlParameter to add to update command. Parameter name must begin with '@' e.g. New SqlClient.SqlParameter("@FirstName", SqlDbType.NVarChar).Value = strFirstName</param>
	''' <remarks>Automatically creates and opens a connection.</remarks>
	'''-------------------------------------------------------------------------------
	Friend Shared Sub Update(ByVal intEmployeeID As Int32, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

		'-- SQL Command to update row.
		Dim strSQL As String
		' Collects one "[Column] = @Column" fragment per supplied parameter, which later forms the
		' SET clause.
		Dim astrUpdateStatement As New List(Of String)
		' The name check below sits inside this Try, so a bad parameter name is reported through
		' the same ApplicationException wrapper as a database error. Its message then reads
		' "clsDbtblEmployees.Update: Error updating record ...: Parameter name missing leading
		' '@'...".
		Try

			' Only the supplied parameters are written, so any column not named keeps its current
			' value. Fragments follow the array order.
			For Each spParam As SqlClient.SqlParameter In aspParams
				' The column name is derived from the parameter name, so each parameter must be
				' named exactly like its column with a leading '@'. A name without it stops the
				' method before any connection is opened.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' For example, a parameter named "@Email" gives the fragment "[Email] = @Email".
				' TrimStart removes every leading '@' from the bracketed column part.
				astrUpdateStatement.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next
			' With "@FirstName" and "@Email" supplied, the statement becomes "UPDATE
			' [tblEmployees] SET [FirstName] = @FirstName, [Email] = @Email WHERE [EmployeeID] =
			' @EmployeeID". Called with no parameters, the SET clause is empty, the server rejects
			' the syntax, and the error arrives wrapped.
			strSQL = "UPDATE [tblEmployees] SET " & String.Join(", ", astrUpdateStatement.ToArray()) & " WHERE [EmployeeID] = @EmployeeID"

			'-- Define sql connection.
			Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

				'-- Open connection.
				scConnection.Open()

				'-- Define sql update command.
				Using cmdUpdate As New SqlClient.SqlCommand(strSQL, scConnection)

					'-- Define sql parameters.
					cmdUpdate.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = intEmployeeID
					' The caller's own SqlParameter objects are added. A parameter that already
					' belongs to another command's collection makes AddRange throw. Passing
					' "@EmployeeID" among them would declare that name twice in the batch, which
					' the server rejects.
					cmdUpdate.Parameters.AddRange(aspParams)

					'-- Execute sql command.
					cmdUpdate.ExecuteNonQuery()

				End Using

				'-- Close connection.
				scConnection.Close()

			End Using

		Catch ex As Threading.ThreadAbortException
			' Thread aborts are rethrown as is, as in the other overloads.
			Throw

		Catch ex As Exception
			' The wrapped message also covers the name-check failure raised inside the loop above,
			' with that exception kept as InnerException.
			Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & ex.Message, ex)

		End Try

	End Sub

	'''-------------------------------------------------------------------------------
	''' <summary>Method used to update data in table tblEmployees.</summary>
	''' <param name="scConnection">Sql connection.</param>
	''' <param name="intEmployeeID">EmployeeID of type Int.</param>
	''' <param name="strFirstName">FirstName of type NVarChar.</param>
	''' <param name="strLastName">LastName of type NVarChar.</param>
	''' <param name="strAddress">Address of type NVarChar.</param>
	''' <param name="strSuburb">Suburb of type NVarChar.</param>
	''' <param name="strPost_Code">Post_Code of type NVarChar.</param>
	''' <param name="strState">State of type NVarChar.</param>
	''' <param name="strCountry">Country of type NVarChar.</param>
	''' <param name="dtDateOfBirth">DateOfBirth of type DateTime2.</param>
	''' <param name="strHomePhone">HomePhone of type NVarChar.</param>
	''' <param name="strWorkPhone">WorkPhone of type NVarChar.</param>
	''' <param name="strMobilePhone">MobilePhone of type NVarChar.</param>
	''' <param name="strEmail">Email of type NVarChar.</param>
	''' <param name="strUserName">UserName of type NVarChar.</param>
	''' <param name="strPassword">Password of type NVarChar.</param>
	''' <param name="blnMaster">Master of type Bit.</param>
	''' <param name="blnLogged">Logged of type Bit.</param>
	''' <remarks>Requires an already opened connection.</remarks>
	'''-------------------------------------------------------------------------------
	Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal intEmployeeID As Int32, ByVal strFirstName As String, ByVal strLastName As String, ByVal strAddress As String, ByVal strSuburb As String, ByVal strPost_Code As String, ByVal strState As String, ByVal strCountry As String, ByVal dtDateOfBirth As DateTime?, ByVal strHomePhone As String, ByVal strWorkPhone As String, ByVal strMobilePhone As String, ByVal strEmail As String, ByVal strUserName As String, ByVal strPassword As String, ByVal blnMaster As Boolean?, ByVal blnLogged As Boolean?)
		' Uses a connection the caller has already opened and leaves it open afterwards. No
		' transaction is attached to the command, and SqlClient refuses to run a command without
		' one on a connection that has a pending local transaction. That refusal surfaces here as
		' the wrapped ApplicationException. As in the other field-wise overload, Nothing stores
		' NULL, and a missing EmployeeID updates nothing.
		Try

			'-- SQL Command to update row.
			Dim strSQL As String = "UPDATE [tblEmployees] SET [FirstName] = @FirstName, [LastName] = @LastName, [Address] = @Address, [Suburb] = @Suburb, [Post_Code] = @Post_Code, [State] = @State, [Country] = @Country, [DateOfBirth] = @DateOfBirth, [HomePhone] = @HomePhone, [WorkPhone] = @WorkPhone, [MobilePhone] = @MobilePhone, [Email] = @Email, [UserName] = @UserName, [Password] = @Password, [Master] = @Master, [Logged] = @Logged WHERE [EmployeeID] = @EmployeeID"

			'-- Define sql update command.
			Using cmdUpdate As New SqlClient.SqlCommand(strSQL, scConnection)

				'-- Define sql parameters.
				cmdUpdate.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = intEmployeeID
				' Nothing becomes DBNull.Value so the parameter counts as supplied and the column
				' is set to NULL.
				If strFirstName Is Nothing Then
					cmdUpdate.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
				End If
				If strLastName Is Nothing Then
					cmdUpdate.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
				End If
				If strAddress Is Nothing Then
					cmdUpdate.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
				End If
				If strSuburb Is Nothing Then
					cmdUpdate.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
				End If
				If strPost_Code Is Nothing Then
					cmdUpdate.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = strPost_Code
				End If
				If strState Is Nothing Then
					cmdUpdate.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
				End If
				If strCountry Is Nothing Then
					cmdUpdate.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
				End If
				' An empty Nullable DateTime is sent as DBNull, storing NULL in DateOfBirth. A
				' value is sent as DateTime2.
				If Not dtDateOfBirth.HasValue Then
					cmdUpdate.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = dtDateOfBirth
				End If
				If strHomePhone Is Nothing Then
					cmdUpdate.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = strHomePhone
				End If
				If strWorkPhone Is Nothing Then
					cmdUpdate.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = strWorkPhone
				End If
				If strMobilePhone Is Nothing Then
					cmdUpdate.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = strMobilePhone
				End If
				If strEmail Is Nothing Then
					cmdUpdate.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
				End If
				If strUserName Is Nothing Then
					cmdUpdate.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
				End If
				If strPassword Is Nothing Then
					cmdUpdate.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
				End If
				' Nothing for blnMaster and blnLogged stores NULL, and True or False store 1 or 0.
				If Not blnMaster.HasValue Then
					cmdUpdate.Parameters.Add("@Master", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@Master", SqlDbType.Bit).Value = blnMaster
				End If
				If Not blnLogged.HasValue Then
					cmdUpdate.Parameters.Add("@Logged", SqlDbType.Bit).Value = DBNull.Value
				Else
					cmdUpdate.Parameters.Add("@Logged", SqlDbType.Bit).Value = blnLogged
				End If

				'-- Execute sql command.
				cmdUpdate.ExecuteNonQuery()

			End Using

		Catch ex As Threading.ThreadAbortException
			' The abort passes through unwrapped, and the caller's connection is left as it was,
			' since this method never closes it.
			Throw

		Catch ex As Exception
			' Failures are wrapped with the original kept as InnerException. The caller's
			' connection stays open and remains the caller's to close.
			Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & ex.Message, ex)

		End Try

	End Sub

End Class
