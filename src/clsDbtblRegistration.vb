' Writes one new row into the tblRegistration table through SqlClient, using five shared entry
' points that differ only in where the values and the connection come from. The Insert overloads
' take each of the seventeen column values as a separate argument and turn Nothing, or an empty
' Nullable, into DBNull. The InsertManualKeys overloads copy the same seventeen columns by name
' out of a clsDrtblRegistration row. Each style either opens its own connection from
' g_strConnectionString or runs on a connection the caller supplies, and the last Insert also
' enlists the command in a caller-owned transaction. Every failure except a thread abort is
' rethrown as an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblRegistration

#Region "Methods"

#Region "clsDataHelper Code"


    ''' <summary>
    ''' Inserts a record into the underlying table "tblRegistration".
    ''' </summary>
    ''' <param name="strTitle">Nullable field.
    ''' </param>
    ''' <param name="strFirstName">Nullable field.
    ''' </param>
    ''' <param name="strLastName">Nullable field.
    ''' </param>
    ''' <param name="strCompany">Nullable field.
    ''' </param>
    ''' <param name="strAddress">Nullable field.
    ''' </param>
    ''' <param name="strSuburb">Nullable field.
    ''' </param>
    ''' <param name="strState">Nullable field.
    ''' </param>
    ''' <param name="strCountry">Nullable field.
    ''' </param>
    ''' <param name="strPostcode">Nullable field.
    ''' </param>
    ''' <param name="strTel">Nullable field.
    ''' </param>
    ''' <param name="strFax">Nullable field.
    ''' </param>
    ''' <param name="strEmail">Nullable field.
    ''' </param>
    ''' <param name="strNote">Nullable field.
    ''' </param>
    ''' <param name="sngTax">Nullable field.
    ''' </param>
    ''' <param name="strPassword">Nullable field.
    ''' </param>
    ''' <param name="blnExpired">Nullable field.
    ''' </param>
    ''' <param name="strSnapshotPassword">Nullable field.
    ''' </param>
    ''' <remarks>This method will create its own connection when connecting
    ''' to the datasource.</remarks>
    Friend Shared Sub Insert(ByVal strTitle As String, ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompany As String, ByVal strAddress As String, ByVal strSuburb As String, ByVal strState As String, ByVal strCountry As String, ByVal strPostcode As String, ByVal strTel As String, ByVal strFax As String, ByVal strEmail As String, ByVal strNote As String, ByVal sngTax As System.Nullable(Of Single), ByVal strPassword As String, ByVal blnExpired As System.Nullable(Of Boolean), ByVal strSnapshotPassword As String)

        ' The whole connect, build and execute sequence sits inside one Try, so a failure while
        ' opening the connection, adding parameters or running the statement is reported the same
        ' way. Nothing is returned, so a caller knows the insert succeeded only because no
        ' exception came back.
        Try

            ' The column list and the VALUES placeholders pair up by position, and every
            ' placeholder name must match a name added below. SqlClient binds parameters by name,
            ' so the order of the Add calls does not matter, but a missing or misspelled one makes
            ' execution fail. Columns not named here take whatever value the table itself
            ' supplies.
            Const cmdText As String = "INSERT INTO [tblRegistration] ([Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword]) VALUES (@Title, @FirstName, @LastName, @Company, @Address, @Suburb, @State, @Country, @Postcode, @Tel, @Fax, @Email, @Note, @Tax, @Password, @Expired, @SnapshotPassword)"

            ' This overload creates and owns the connection, and the Using block disposes it even
            ' when an exception escapes, so the caller never sees or manages it.
            Using cnSource As New SqlConnection(g_strConnectionString)
                ' The connection has to be open before ExecuteNonQuery. A bad connection string or
                ' an unreachable server fails here, and the Catch below wraps that failure.
                cnSource.Open()

                ' The command is disposed at the end of this inner block, before the connection it
                ' runs on.
                Using cmdTarget As SqlCommand = New SqlCommand(cmdText, cnSource)
                    ' Each nullable text argument follows the same pattern. Nothing is sent as
                    ' DBNull.Value, so the column gets SQL NULL, while any other string, including
                    ' a zero-length one, is sent as NVarChar text. Assigning Nothing straight to
                    ' Value would not give NULL: SqlClient would treat the parameter as not
                    ' supplied and the statement would fail.
                    If strTitle Is Nothing Then
                        cmdTarget.Parameters.Add("@Title", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No size is given for the NVarChar parameters, so SqlClient sizes each
                        ' one from the length of the string it is given.
                        cmdTarget.Parameters.Add("@Title", SqlDbType.NVarChar).Value = strTitle
                    End If
                    If strFirstName Is Nothing Then
                        cmdTarget.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                    End If
                    If strLastName Is Nothing Then
                        cmdTarget.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                    End If
                    If strCompany Is Nothing Then
                        cmdTarget.Parameters.Add("@Company", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Company", SqlDbType.NVarChar).Value = strCompany
                    End If
                    If strAddress Is Nothing Then
                        cmdTarget.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                    End If
                    If strSuburb Is Nothing Then
                        cmdTarget.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                    End If
                    If strState Is Nothing Then
                        cmdTarget.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                    End If
                    If strCountry Is Nothing Then
                        cmdTarget.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                    End If
                    If strPostcode Is Nothing Then
                        cmdTarget.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = strPostcode
                    End If
                    If strTel Is Nothing Then
                        cmdTarget.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = strTel
                    End If
                    If strFax Is Nothing Then
                        cmdTarget.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = strFax
                    End If
                    If strEmail Is Nothing Then
                        cmdTarget.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                    End If
                    If strNote Is Nothing Then
                        cmdTarget.Parameters.Add("@Note", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Note", SqlDbType.NVarChar).Value = strNote
                    End If
                    ' The Nullable Single is tested with HasValue rather than Is Nothing. An empty
                    ' Nullable becomes NULL; otherwise the boxed Single is sent as a SQL real, so
                    ' a tax of 0.1 arrives as the nearest single-precision value, not an exact
                    ' decimal.
                    If Not sngTax.HasValue Then
                        cmdTarget.Parameters.Add("@Tax", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Tax", SqlDbType.Real).Value = sngTax
                    End If
                    If strPassword Is Nothing Then
                        cmdTarget.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                    End If
                    ' The Nullable Boolean follows the same rule: no value gives NULL, and True or
                    ' False is sent as bit 1 or 0.
                    If Not blnExpired.HasValue Then
                        cmdTarget.Parameters.Add("@Expired", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@Expired", SqlDbType.Bit).Value = blnExpired
                    End If
                    If strSnapshotPassword Is Nothing Then
                        cmdTarget.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdTarget.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = strSnapshotPassword
                    End If

                    ' Runs the INSERT. The affected-row count it returns is ignored, so the method
                    ' reports success as long as the statement raises no error.
                    cmdTarget.ExecuteNonQuery()
                End Using 'cmdTarget

                ' Closing here releases the connection as soon as the insert finishes. If an
                ' exception skips this line, disposal at End Using closes the connection instead.
                cnSource.Close()
            End Using  ' cnSource

        Catch exThread As System.Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown unchanged before the general handler below can
            ' catch it, so code that watches for an abort still sees that exception type rather
            ' than an ApplicationException.
            Throw
        Catch ex As Exception
            ' Any other failure, from a failed Open to a constraint violation on the insert,
            ' becomes an ApplicationException. Its message puts the class, method and table in
            ' front of the original message, and the original is kept as InnerException, so a
            ' caller that needs the SqlException details must look there.
            Throw New System.ApplicationException("clsDbtblRegistration.Insert: Error inserting record to table ""tblRegistration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the underlying table "tblRegistration".
    ''' </summary>
    ''' <param name="drRow">The clsDrtblRegistration object to be inserted.
    ''' </param>
    ''' <remarks>This method allows the insertion of Primary/Unique Key fields. (Use with care.)
    ''' This method will create its own connection when connecting
    ''' to the datasource.</remarks>
    Friend Shared Sub InsertManualKeys(ByVal drRow As clsDrtblRegistration)

        ' Every value comes from the supplied row instead of from separate arguments. If drRow is
        ' Nothing, the first indexer call below throws, and the Catch wraps that failure like any
        ' other.
        Try

            ' The statement text and the column set are the same as in Insert, so rows written by
            ' either method have the same shape.
            Const cmdText As String = "INSERT INTO [tblRegistration] ([Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword]) VALUES (@Title, @FirstName, @LastName, @Company, @Address, @Suburb, @State, @Country, @Postcode, @Tel, @Fax, @Email, @Note, @Tax, @Password, @Expired, @SnapshotPassword)"

            ' The connection is owned by this method and is opened and released exactly as in the
            ' first Insert overload.
            Using cnSource As New SqlConnection(g_strConnectionString)
                cnSource.Open()

                ' The command is disposed at End Using, before the connection.
                Using cmdTarget As SqlCommand = New SqlCommand(cmdText, cnSource)
                    ' Unlike Insert, whatever the row's indexer returns is assigned unchanged,
                    ' with no Nothing-to-DBNull step. A column that should be NULL must therefore
                    ' already read as DBNull.Value in drRow. Each string key must be a column name
                    ' the row recognizes.
                    cmdTarget.Parameters.Add("@Title", SqlDbType.NVarChar).Value = drRow("Title")
                    cmdTarget.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                    cmdTarget.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                    cmdTarget.Parameters.Add("@Company", SqlDbType.NVarChar).Value = drRow("Company")
                    cmdTarget.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                    cmdTarget.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                    cmdTarget.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                    cmdTarget.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                    cmdTarget.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = drRow("Postcode")
                    cmdTarget.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = drRow("Tel")
                    cmdTarget.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = drRow("Fax")
                    cmdTarget.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                    cmdTarget.Parameters.Add("@Note", SqlDbType.NVarChar).Value = drRow("Note")
                    ' Tax is declared SqlDbType.Real here as well, so the value held in the row
                    ' must be convertible to a single-precision number when the command runs.
                    ' Otherwise ExecuteNonQuery fails and the error is wrapped below.
                    cmdTarget.Parameters.Add("@Tax", SqlDbType.Real).Value = drRow("Tax")
                    cmdTarget.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                    ' Expired is sent as bit, so the row must hold a Boolean, or another value
                    ' SqlClient can convert to bit, or DBNull.Value.
                    cmdTarget.Parameters.Add("@Expired", SqlDbType.Bit).Value = drRow("Expired")
                    cmdTarget.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = drRow("SnapshotPassword")

                    ' Runs the INSERT. The affected-row count is again ignored.
                    cmdTarget.ExecuteNonQuery()
                End Using 'cmdTarget

                ' Releases the connection once the statement has run; End Using covers the path
                ' where an exception skips this line.
                cnSource.Close()
            End Using  ' cnSource

        Catch exThread As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped, as in Insert.
            Throw
        Catch ex As Exception
            ' Failures are wrapped the same way and with the same message text as in Insert. The
            ' inner exception carries the actual cause, such as a failed conversion of a row value
            ' or a database error.
            Throw New System.ApplicationException("clsDbtblRegistration.Insert: Error inserting record to table ""tblRegistration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the underlying table "tblRegistration".
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to be used for
    ''' connecting to the datasource.
    ''' </param>
    ''' <param name="strTitle">Nullable field.
    ''' </param>
    ''' <param name="strFirstName">Nullable field.
    ''' </param>
    ''' <param name="strLastName">Nullable field.
    ''' </param>
    ''' <param name="strCompany">Nullable field.
    ''' </param>
    ''' <param name="strAddress">Nullable field.
    ''' </param>
    ''' <param name="strSuburb">Nullable field.
    ''' </param>
    ''' <param name="strState">Nullable field.
    ''' </param>
    ''' <param name="strCountry">Nullable field.
    ''' </param>
    ''' <param name="strPostcode">Nullable field.
    ''' </param>
    ''' <param name="strTel">Nullable field.
    ''' </param>
    ''' <param name="strFax">Nullable field.
    ''' </param>
    ''' <param name="strEmail">Nullable field.
    ''' </param>
    ''' <param name="strNote">Nullable field.
    ''' </param>
    ''' <param name="sngTax">Nullable field.
    ''' </param>
    ''' <param name="strPassword">Nullable field.
    ''' </param>
    ''' <param name="blnExpired">Nullable field.
    ''' </param>
    ''' <param name="strSnapshotPassword">Nullable field.
    ''' </param>
    ''' <remarks>This method uses the given connection, which must already be open.</remarks>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal strTitle As String, ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompany As String, ByVal strAddress As String, ByVal strSuburb As String, ByVal strState As String, ByVal strCountry As String, ByVal strPostcode As String, ByVal strTel As String, ByVal strFax As String, ByVal strEmail As String, ByVal strNote As String, ByVal sngTax As System.Nullable(Of Single), ByVal strPassword As String, ByVal blnExpired As System.Nullable(Of Boolean), ByVal strSnapshotPassword As String)

        ' This overload borrows the caller's connection and never opens, closes or disposes
        ' scConnection. Several inserts can therefore share one connection. If the connection is
        ' closed, ExecuteNonQuery throws InvalidOperationException, which is wrapped below.
        Try

            ' The statement text is identical to the other overloads, so a column change has to be
            ' made in all five copies.
            Const cmdText As String = "INSERT INTO [tblRegistration] ([Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword]) VALUES (@Title, @FirstName, @LastName, @Company, @Address, @Suburb, @State, @Country, @Postcode, @Tel, @Fax, @Email, @Note, @Tax, @Password, @Expired, @SnapshotPassword)"

            ' No transaction is attached here. If the caller has begun a SqlTransaction on this
            ' connection, SqlClient refuses to run the command, and the overload that takes
            ' stTransaction has to be used instead.
            Using cmdTarget As SqlCommand = New SqlCommand(cmdText, scConnection)
                ' The NULL mapping is the same as in the first Insert, and the two overloads must
                ' be kept in step when a column is added or its type changes.
                If strTitle Is Nothing Then
                    cmdTarget.Parameters.Add("@Title", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Title", SqlDbType.NVarChar).Value = strTitle
                End If
                If strFirstName Is Nothing Then
                    cmdTarget.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If
                If strLastName Is Nothing Then
                    cmdTarget.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If
                If strCompany Is Nothing Then
                    cmdTarget.Parameters.Add("@Company", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Company", SqlDbType.NVarChar).Value = strCompany
                End If
                If strAddress Is Nothing Then
                    cmdTarget.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If strSuburb Is Nothing Then
                    cmdTarget.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If
                If strState Is Nothing Then
                    cmdTarget.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If strCountry Is Nothing Then
                    cmdTarget.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If strPostcode Is Nothing Then
                    cmdTarget.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = strPostcode
                End If
                If strTel Is Nothing Then
                    cmdTarget.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = strTel
                End If
                If strFax Is Nothing Then
                    cmdTarget.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = strFax
                End If
                If strEmail Is Nothing Then
                    cmdTarget.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If
                If strNote Is Nothing Then
                    cmdTarget.Parameters.Add("@Note", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Note", SqlDbType.NVarChar).Value = strNote
                End If
                ' As before, an empty Nullable Single becomes NULL and any value is sent as a SQL
                ' real.
                If Not sngTax.HasValue Then
                    cmdTarget.Parameters.Add("@Tax", SqlDbType.Real).Value = DBNull.Value
                Else
                    ' Assigning the Nullable itself works because a Nullable that has a value
                    ' boxes to the plain Single.
                    cmdTarget.Parameters.Add("@Tax", SqlDbType.Real).Value = sngTax
                End If
                If strPassword Is Nothing Then
                    cmdTarget.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If
                ' As before, an empty Nullable Boolean becomes NULL and True or False becomes bit
                ' 1 or 0.
                If Not blnExpired.HasValue Then
                    cmdTarget.Parameters.Add("@Expired", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Expired", SqlDbType.Bit).Value = blnExpired
                End If
                If strSnapshotPassword Is Nothing Then
                    cmdTarget.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = strSnapshotPassword
                End If

                ' Executes on the borrowed connection, which stays open afterwards for the
                ' caller's next command.
                cmdTarget.ExecuteNonQuery()
            End Using 'cmdTarget
        Catch exThread As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged.
            Throw
        Catch ex As Exception
            ' The connection is left as it was handed in even on failure, so the caller still owns
            ' it and must dispose of it.
            Throw New System.ApplicationException("clsDbtblRegistration.Insert: Error inserting record to table ""tblRegistration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the underlying table "tblRegistration".
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to be used for
    ''' connecting to the datasource.
    ''' </param>
    ''' <param name="drRow">The clsDrtblRegistration object to be inserted.
    ''' </param>
    ''' <remarks>This method allows the insertion of Primary/Unique Key fields. (Use with care.)
    ''' This method uses the given connection, which must already be open.</remarks>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblRegistration)

        ' This combines the borrowed, already open connection of the preceding Insert with the
        ' by-name copying of the first InsertManualKeys. If drRow is Nothing, the failure surfaces
        ' as a wrapped exception.
        Try

            ' The column set is the same as in every other overload.
            Const cmdText As String = "INSERT INTO [tblRegistration] ([Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword]) VALUES (@Title, @FirstName, @LastName, @Company, @Address, @Suburb, @State, @Country, @Postcode, @Tel, @Fax, @Email, @Note, @Tax, @Password, @Expired, @SnapshotPassword)"

            ' Only the command is disposed at End Using; scConnection stays open and belongs to
            ' the caller.
            Using cmdTarget As SqlCommand = New SqlCommand(cmdText, scConnection)
                ' Row values are copied as they are, so DBNull.Value in the row becomes NULL,
                ' while Nothing from the indexer leaves the parameter unsupplied and makes
                ' execution fail.
                cmdTarget.Parameters.Add("@Title", SqlDbType.NVarChar).Value = drRow("Title")
                cmdTarget.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                cmdTarget.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                cmdTarget.Parameters.Add("@Company", SqlDbType.NVarChar).Value = drRow("Company")
                cmdTarget.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                cmdTarget.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                cmdTarget.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                cmdTarget.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                cmdTarget.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = drRow("Postcode")
                cmdTarget.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = drRow("Tel")
                cmdTarget.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = drRow("Fax")
                cmdTarget.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                cmdTarget.Parameters.Add("@Note", SqlDbType.NVarChar).Value = drRow("Note")
                ' Tax is converted to single precision when the command runs, and a value that
                ' cannot be converted fails there.
                cmdTarget.Parameters.Add("@Tax", SqlDbType.Real).Value = drRow("Tax")
                cmdTarget.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                cmdTarget.Parameters.Add("@Expired", SqlDbType.Bit).Value = drRow("Expired")
                cmdTarget.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = drRow("SnapshotPassword")

                ' Runs the INSERT on the caller's connection and ignores the returned row count.
                cmdTarget.ExecuteNonQuery()
            End Using 'cmdTarget
        Catch exThread As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw
        Catch ex As Exception
            ' Any other error is wrapped with the shared Insert message, and the original error
            ' stays available as InnerException.
            Throw New System.ApplicationException("clsDbtblRegistration.Insert: Error inserting record to table ""tblRegistration"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the underlying table "tblRegistration".
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to be used for
    ''' connecting to the datasource.  It must have a Transaction initiated and
    ''' is the responsibility of the calling code to provide for rollback to
    ''' ensure data integrity.
    ''' </param>
    ''' <param name="stTransaction">The SqlTransaction to be used for
    ''' connecting to the datasource.
    ''' </param>
    ''' <param name="strTitle">Nullable field.
    ''' </param>
    ''' <param name="strFirstName">Nullable field.
    ''' </param>
    ''' <param name="strLastName">Nullable field.
    ''' </param>
    ''' <param name="strCompany">Nullable field.
    ''' </param>
    ''' <param name="strAddress">Nullable field.
    ''' </param>
    ''' <param name="strSuburb">Nullable field.
    ''' </param>
    ''' <param name="strState">Nullable field.
    ''' </param>
    ''' <param name="strCountry">Nullable field.
    ''' </param>
    ''' <param name="strPostcode">Nullable field.
    ''' </param>
    ''' <param name="strTel">Nullable field.
    ''' </param>
    ''' <param name="strFax">Nullable field.
    ''' </param>
    ''' <param name="strEmail">Nullable field.
    ''' </param>
    ''' <param name="strNote">Nullable field.
    ''' </param>
    ''' <param name="sngTax">Nullable field.
    ''' </param>
    ''' <param name="strPassword">Nullable field.
    ''' </param>
    ''' <param name="blnExpired">Nullable field.
    ''' </param>
    ''' <param name="strSnapshotPassword">Nullable field.
    ''' </param>
    ''' <remarks>This method will not clean up the Connection/Transaction.</remarks>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strTitle As String, ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompany As String, ByVal strAddress As String, ByVal strSuburb As String, ByVal strState As String, ByVal strCountry As String, ByVal strPostcode As String, ByVal strTel As String, ByVal strFax As String, ByVal strEmail As String, ByVal strNote As String, ByVal sngTax As System.Nullable(Of Single), ByVal strPassword As String, ByVal blnExpired As System.Nullable(Of Boolean), ByVal strSnapshotPassword As String)

        ' The insert runs inside a transaction that the caller already started on scConnection.
        ' Nothing here commits, so the new row becomes permanent only when the caller commits, and
        ' a rollback by the caller removes it along with the other work in the same transaction.
        Try

            ' The statement is the same as elsewhere, so rows written inside or outside a
            ' transaction look alike.
            Const cmdText As String = "INSERT INTO [tblRegistration] ([Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword]) VALUES (@Title, @FirstName, @LastName, @Company, @Address, @Suburb, @State, @Country, @Postcode, @Tel, @Fax, @Email, @Note, @Tax, @Password, @Expired, @SnapshotPassword)"

            ' The transaction has to be passed to the command. SqlClient rejects a command on a
            ' connection with a pending local transaction unless the command's Transaction is that
            ' transaction. A transaction that belongs to a different connection also fails at
            ' execution.
            Using cmdTarget As SqlCommand = New SqlCommand(cmdText, scConnection, stTransaction)
                ' The NULL mapping is the same as in the other Insert overloads: Nothing becomes
                ' DBNull.Value, and any other string is sent as NVarChar.
                If strTitle Is Nothing Then
                    cmdTarget.Parameters.Add("@Title", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Title", SqlDbType.NVarChar).Value = strTitle
                End If
                If strFirstName Is Nothing Then
                    cmdTarget.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If
                If strLastName Is Nothing Then
                    cmdTarget.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If
                If strCompany Is Nothing Then
                    cmdTarget.Parameters.Add("@Company", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Company", SqlDbType.NVarChar).Value = strCompany
                End If
                If strAddress Is Nothing Then
                    cmdTarget.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If strSuburb Is Nothing Then
                    cmdTarget.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If
                If strState Is Nothing Then
                    cmdTarget.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If strCountry Is Nothing Then
                    cmdTarget.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If strPostcode Is Nothing Then
                    cmdTarget.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Postcode", SqlDbType.NVarChar).Value = strPostcode
                End If
                If strTel Is Nothing Then
                    cmdTarget.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Tel", SqlDbType.NVarChar).Value = strTel
                End If
                If strFax Is Nothing Then
                    cmdTarget.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Fax", SqlDbType.NVarChar).Value = strFax
                End If
                If strEmail Is Nothing Then
                    cmdTarget.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If
                If strNote Is Nothing Then
                    cmdTarget.Parameters.Add("@Note", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Note", SqlDbType.NVarChar).Value = strNote
                End If
                ' An empty Nullable Single becomes NULL; any value is sent as a SQL real.
                If Not sngTax.HasValue Then
                    cmdTarget.Parameters.Add("@Tax", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Tax", SqlDbType.Real).Value = sngTax
                End If
                If strPassword Is Nothing Then
                    cmdTarget.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If
                ' An empty Nullable Boolean becomes NULL; True or False becomes bit.
                If Not blnExpired.HasValue Then
                    cmdTarget.Parameters.Add("@Expired", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@Expired", SqlDbType.Bit).Value = blnExpired
                End If
                If strSnapshotPassword Is Nothing Then
                    cmdTarget.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTarget.Parameters.Add("@SnapshotPassword", SqlDbType.NVarChar).Value = strSnapshotPassword
                End If

                ' Executes as part of stTransaction. A failure here does not end the transaction
                ' itself; the exception simply propagates to the caller.
                cmdTarget.ExecuteNonQuery()
            End Using 'cmdTarget
        Catch exThread As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, so the caller's own abort handling can still
            ' roll back.
            Throw
        Catch ex As Exception
            ' The wrapped exception is the caller's signal that this insert failed. The connection
            ' and the transaction are left exactly where the caller can still decide whether to
            ' roll back.
            Throw New System.ApplicationException("clsDbtblRegistration.Insert: Error inserting record to table ""tblRegistration"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#End Region

End Class
