' Writes rows of tblRegistration through parameterized SQL. One routine inserts a new row inside a
' transaction supplied by the caller. A family of Update overloads overwrites the registration
' columns from typed arguments, from a row object, or from an arbitrary list of SqlParameter
' objects. Overloads without a connection argument open and close their own connection from
' g_strConnectionString, while those taking one reuse the caller's already open connection and
' leave it open. Every UPDATE built here has no WHERE clause, so it sets the named columns on
' every row in the table. Each routine lets ThreadAbortException pass through unchanged and wraps
' any other failure in an ApplicationException that keeps the original as InnerException.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports System.Reflection

Partial Friend NotInheritable Class clsDbtblRegistration

    ''' <summary>
    ''' Inserts one row from the 17 named columns of drRow on the caller's connection and
    ''' transaction, so the connection must already be open and the row only becomes permanent when
    ''' the caller commits; a rollback by the caller discards it. Any table column not named in the
    ''' list gets whatever the database supplies for it.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As clsDrtblRegistration)

        Try

            ' Placeholders are matched by name, so each @Name in this text needs a matching
            ' Parameters.Add below; a placeholder with no parameter makes SQL Server reject the
            ' statement.
            Dim strSQL As String = "INSERT INTO [tblRegistration] ([Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword]) VALUES (@Title, @FirstName, @LastName, @Company, @Address, @Suburb, @State, @Country, @Postcode, @Tel, @Fax, @Email, @Note, @Tax, @Password, @Expired, @SnapshotPassword)"

            ' Passing stTransaction matters when the connection has a pending local transaction:
            ' SqlClient refuses to execute a command on such a connection unless the command
            ' carries that transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Values are taken from drRow exactly as its indexer returns them, with none of
                ' the Nothing-to-DBNull mapping the argument overloads do; an indexer result of
                ' DBNull.Value is written as NULL.
                scCommand.Parameters.Add("@Title", SqlDbType.NVarChar).Value = drRow("Title")
                scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                scCommand.Parameters.Add("@Company", SqlDbType.NVarChar).Value = drRow("Company")
                scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                scCommand.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = drRow("Postcode")
                scCommand.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = drRow("Tel")
                scCommand.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = drRow("Fax")
                scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                scCommand.Parameters.Add("@Note", SqlDbType.NVarChar).Value = drRow("Note")
                ' Tax is bound as Real, the SQL single-precision float matching .NET Single, and
                ' Expired below as Bit, so the row values must convert to those types when the
                ' command runs.
                scCommand.Parameters.Add("@Tax", SqlDbType.Real).Value = drRow("Tax")
                scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                scCommand.Parameters.Add("@Expired", SqlDbType.Bit).Value = drRow("Expired")
                scCommand.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = drRow("SnapshotPassword")

                ' A constraint violation or a value that cannot convert to its parameter type
                ' surfaces here as an exception and reaches the general handler below.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException

            ' Rethrowing ThreadAbortException as is keeps a thread abort from being disguised as a
            ' data error by the general handler; the runtime would raise it again at the end of
            ' the Catch block in any case.
            Throw

        Catch ex As Exception

            ' The original exception is kept as InnerException and its message is appended, so
            ' callers catching ApplicationException can still reach the database error details.
            Throw New ApplicationException("clsDbtblRegistration.Insert: Error inserting record to table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Overwrites every registration column from individual arguments on a private connection that
    ''' takes no part in any caller transaction. A Nothing string, or a Nullable with no value, is
    ''' written as NULL; an empty string stays an empty string.
    ''' </summary>
    Friend Shared Sub Update(strTitle As String, strFirstName As String, strLastName As String, strCompany As String, strAddress As String, strSuburb As String, strState As String, strCountry As String, strPostcode As String, strTel As String, strFax As String, strEmail As String, strNote As String, sngTax As Nullable(Of Single), strPassword As String, blnExpired As Nullable(Of Boolean), strSnapshotPassword As String)

        Try

            ' With no WHERE clause the statement gives these 17 columns the same values on every
            ' row of tblRegistration, and it completes without error when the table is empty.
            Dim strSQL As String = "UPDATE [tblRegistration] SET [Title] = @Title, [FirstName] = @FirstName, [LastName] = @LastName, [Company] = @Company, [Address] = @Address, [Suburb] = @Suburb, [State] = @State, [Country] = @Country, [Postcode] = @Postcode, [Tel] = @Tel, [Fax] = @Fax, [Email] = @Email, [Note] = @Note, [Tax] = @Tax, [Password] = @Password, [Expired] = @Expired, [SnapshotPassword] = @SnapshotPassword"

            ' The connection is disposed by the Using block, so it is closed even when building or
            ' running the command throws.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Each Nothing check maps to DBNull.Value because SqlClient treats a parameter
                ' whose Value is Nothing as not supplied and the command fails with a
                ' missing-parameter error, whereas DBNull.Value sends an explicit NULL. Example:
                ' strFax = Nothing gives [Fax] = NULL, while strFax = "" gives [Fax] = ''.
                If (strTitle Is Nothing) Then
                    scCommand.Parameters.Add("@Title", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Title", SqlDbType.NVarChar).Value = strTitle
                End If
                If (strFirstName Is Nothing) Then
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If
                If (strLastName Is Nothing) Then
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If
                If (strCompany Is Nothing) Then
                    scCommand.Parameters.Add("@Company", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Company", SqlDbType.NVarChar).Value = strCompany
                End If
                If (strAddress Is Nothing) Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If (strSuburb Is Nothing) Then
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If
                If (strState Is Nothing) Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If (strCountry Is Nothing) Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If (strPostcode Is Nothing) Then
                    scCommand.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = strPostcode
                End If
                If (strTel Is Nothing) Then
                    scCommand.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = strTel
                End If
                If (strFax Is Nothing) Then
                    scCommand.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = strFax
                End If
                If (strEmail Is Nothing) Then
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If
                If (strNote Is Nothing) Then
                    scCommand.Parameters.Add("@Note", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Note", SqlDbType.NVarChar).Value = strNote
                End If
                ' For Nullable(Of Single) the Is Nothing test is true when HasValue is False;
                ' otherwise the assignment boxes the underlying Single, so 0.1 becomes a Real
                ' parameter of 0.1.
                If (sngTax Is Nothing) Then
                    scCommand.Parameters.Add("@Tax", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Tax", SqlDbType.Real).Value = sngTax
                End If
                If (strPassword Is Nothing) Then
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If
                If (blnExpired Is Nothing) Then
                    scCommand.Parameters.Add("@Expired", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Expired", SqlDbType.Bit).Value = blnExpired
                End If
                If (strSnapshotPassword Is Nothing) Then
                    scCommand.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = strSnapshotPassword
                End If

                scCommand.ExecuteNonQuery()
                End Using
                ' This explicit Close runs only after ExecuteNonQuery succeeds; on an exception
                ' the enclosing Using still disposes and closes the connection.
                scConnection.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblRegistration.Update: Error updating record in table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Same statement and private connection as the argument overload, but values come straight
    ''' from drRow's indexer. The row must therefore already hold DBNull.Value wherever NULL is
    ''' wanted, since no Nothing check is applied here.
    ''' </summary>
    Friend Shared Sub Update(drRow As clsDrtblRegistration)

        Try

            Dim strSQL As String = "UPDATE [tblRegistration] SET [Title] = @Title, [FirstName] = @FirstName, [LastName] = @LastName, [Company] = @Company, [Address] = @Address, [Suburb] = @Suburb, [State] = @State, [Country] = @Country, [Postcode] = @Postcode, [Tel] = @Tel, [Fax] = @Fax, [Email] = @Email, [Note] = @Note, [Tax] = @Tax, [Password] = @Password, [Expired] = @Expired, [SnapshotPassword] = @SnapshotPassword"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@Title", SqlDbType.NVarChar).Value = drRow("Title")
                scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                scCommand.Parameters.Add("@Company", SqlDbType.NVarChar).Value = drRow("Company")
                scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                scCommand.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = drRow("Postcode")
                scCommand.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = drRow("Tel")
                scCommand.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = drRow("Fax")
                scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                scCommand.Parameters.Add("@Note", SqlDbType.NVarChar).Value = drRow("Note")
                ' Tax and Expired are bound as Real and Bit, so the row values must convert to
                ' Single and Boolean; a value that cannot convert fails at ExecuteNonQuery and is
                ' wrapped by the handler.
                scCommand.Parameters.Add("@Tax", SqlDbType.Real).Value = drRow("Tax")
                scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                scCommand.Parameters.Add("@Expired", SqlDbType.Bit).Value = drRow("Expired")
                scCommand.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = drRow("SnapshotPassword")

                scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblRegistration.Update: Error updating record in table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Builds an UPDATE that sets only the columns named by the given parameters, on a private
    ''' connection, leaving other columns untouched. Each column name is the parameter name with its
    ''' leading '@' removed.
    ''' </summary>
    Friend Shared Sub Update(ParamArray aspParams() As SqlClient.SqlParameter)

        Dim lstSqlFields As New List(Of String)
        Dim strSQL As String

        Try

            ' Example: parameters @Email and @Expired produce "UPDATE [tblRegistration] SET
            ' [Email] = @Email, [Expired] = @Expired", so each parameter name must equal a column
            ' name once '@' is removed.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                ' VB evaluates this as Not (StartsWith("@") = True), which is true when the name
                ' lacks the '@'. The exception is thrown inside the Try, before any connection is
                ' opened, so the caller receives it wrapped in the outer ApplicationException.
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' The trimmed name is bracketed as the column identifier, while the untouched
                    ' parameter name is reused as the placeholder on the right of the '='.
                    lstSqlFields.Add((("["c & spParam.ParameterName.TrimStart(Char.Parse("@"))) + "] = " & spParam.ParameterName))
                End If
            Next

            ' With no parameters the list is empty and the text ends at "SET ", which SQL Server
            ' rejects as a syntax error, so the call fails instead of doing nothing. Two
            ' parameters naming the same column also make SQL Server reject the SET clause.
            strSQL = "UPDATE [tblRegistration] SET " & String.Join(", ", lstSqlFields.ToArray) & ""

            Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' AddRange attaches the caller's own SqlParameter objects, so their SqlDbType,
                    ' size and value are sent as the caller set them.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblRegistration.Update: Error updating record in table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Same as the argument overload but runs on the caller's connection. It neither opens nor
    ''' closes it, so the connection must already be open. It attaches no transaction, so it cannot
    ''' run while that connection has a pending local transaction.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, strTitle As String, strFirstName As String, strLastName As String, strCompany As String, strAddress As String, strSuburb As String, strState As String, strCountry As String, strPostcode As String, strTel As String, strFax As String, strEmail As String, strNote As String, sngTax As Nullable(Of Single), strPassword As String, blnExpired As Nullable(Of Boolean), strSnapshotPassword As String)

        Try

            Dim strSQL As String = "UPDATE [tblRegistration] SET [Title] = @Title, [FirstName] = @FirstName, [LastName] = @LastName, [Company] = @Company, [Address] = @Address, [Suburb] = @Suburb, [State] = @State, [Country] = @Country, [Postcode] = @Postcode, [Tel] = @Tel, [Fax] = @Fax, [Email] = @Email, [Note] = @Note, [Tax] = @Tax, [Password] = @Password, [Expired] = @Expired, [SnapshotPassword] = @SnapshotPassword"

            ' Disposing the command at End Using leaves scConnection open for the caller to reuse
            ' or close.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                If (strTitle Is Nothing) Then
                    scCommand.Parameters.Add("@Title", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Title", SqlDbType.NVarChar).Value = strTitle
                End If
                If (strFirstName Is Nothing) Then
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If
                If (strLastName Is Nothing) Then
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If
                If (strCompany Is Nothing) Then
                    scCommand.Parameters.Add("@Company", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Company", SqlDbType.NVarChar).Value = strCompany
                End If
                If (strAddress Is Nothing) Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If (strSuburb Is Nothing) Then
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If
                If (strState Is Nothing) Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If (strCountry Is Nothing) Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If (strPostcode Is Nothing) Then
                    scCommand.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = strPostcode
                End If
                If (strTel Is Nothing) Then
                    scCommand.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = strTel
                End If
                If (strFax Is Nothing) Then
                    scCommand.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = strFax
                End If
                If (strEmail Is Nothing) Then
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If
                If (strNote Is Nothing) Then
                    scCommand.Parameters.Add("@Note", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Note", SqlDbType.NVarChar).Value = strNote
                End If
                If (sngTax Is Nothing) Then
                    scCommand.Parameters.Add("@Tax", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Tax", SqlDbType.Real).Value = sngTax
                End If
                If (strPassword Is Nothing) Then
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If
                If (blnExpired Is Nothing) Then
                    scCommand.Parameters.Add("@Expired", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Expired", SqlDbType.Bit).Value = blnExpired
                End If
                If (strSnapshotPassword Is Nothing) Then
                    scCommand.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = strSnapshotPassword
                End If

                ' Because every row is targeted, the affected-row count returned here equals the
                ' table's row count, but it is discarded.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblRegistration.Update: Error updating record in table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Row-based variant on the caller's open connection; like the other connection overloads it
    ''' attaches no transaction and leaves the connection open.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, drRow As clsDrtblRegistration)

        Try

            Dim strSQL As String = "UPDATE [tblRegistration] SET [Title] = @Title, [FirstName] = @FirstName, [LastName] = @LastName, [Company] = @Company, [Address] = @Address, [Suburb] = @Suburb, [State] = @State, [Country] = @Country, [Postcode] = @Postcode, [Tel] = @Tel, [Fax] = @Fax, [Email] = @Email, [Note] = @Note, [Tax] = @Tax, [Password] = @Password, [Expired] = @Expired, [SnapshotPassword] = @SnapshotPassword"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Values pass from drRow's indexer unchanged, exactly as in the private-connection
                ' row overload, so a Nothing result would leave that parameter unsent.
                scCommand.Parameters.Add("@Title", SqlDbType.NVarChar).Value = drRow("Title")
                scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                scCommand.Parameters.Add("@Company", SqlDbType.NVarChar).Value = drRow("Company")
                scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                scCommand.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = drRow("Postcode")
                scCommand.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = drRow("Tel")
                scCommand.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = drRow("Fax")
                scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                scCommand.Parameters.Add("@Note", SqlDbType.NVarChar).Value = drRow("Note")
                scCommand.Parameters.Add("@Tax", SqlDbType.Real).Value = drRow("Tax")
                scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                scCommand.Parameters.Add("@Expired", SqlDbType.Bit).Value = drRow("Expired")
                scCommand.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = drRow("SnapshotPassword")

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblRegistration.Update: Error updating record in table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Column-subset update on the caller's open connection. The SET list is built exactly as in
    ''' the private-connection ParamArray overload, so the same '@' rule and empty-list failure
    ''' apply.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter)

        Dim lstSqlFields As New List(Of String)
        Dim strSQL As String

        Try

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                ' The name check runs before any command is built, so a bad name is reported
                ' without a round trip to the server.
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    lstSqlFields.Add((("["c & spParam.ParameterName.TrimStart(Char.Parse("@"))) + "] = " & spParam.ParameterName))
                End If
            Next

            strSQL = "UPDATE [tblRegistration] SET " & String.Join(", ", lstSqlFields.ToArray) & ""

            ' No transaction is passed, so this fails if scConnection has a pending local
            ' transaction, such as one opened for InsertManualKeys.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Both the '@' check failure and database errors arrive here, so the InnerException of
            ' the thrown ApplicationException is either the name-check ApplicationException or the
            ' underlying database exception.
            Throw New ApplicationException("clsDbtblRegistration.Update: Error updating record in table ""tblRegistration"": " & ex.Message, ex)

        End Try

    End Sub

End Class
