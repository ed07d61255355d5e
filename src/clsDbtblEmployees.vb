Partial Friend NotInheritable Class clsDbtblEmployees

#Region " Insert Methods "

    ''' <summary>
    ''' Insert a record into table "tblEmployees", returns the newly created primary key value.
    ''' </summary>
    ''' <param name="strFirstName"> Field value to pass into column "FirstName" </param>
    ''' <param name="strLastName"> Field value to pass into column "LastName" </param>
    ''' <param name="strAddress"> Field value to pass into column "Address" </param>
    ''' <param name="strSuburb"> Field value to pass into column "Suburb" </param>
    ''' <param name="strPost_Code"> Field value to pass into column "Post_Code" </param>
    ''' <param name="strState"> Field value to pass into column "State" </param>
    ''' <param name="strCountry"> Field value to pass into column "Country" </param>
    ''' <param name="dtDateOfBirth"> Field value to pass into column "DateOfBirth" </param>
    ''' <param name="strHomePhone"> Field value to pass into column "HomePhone" </param>
    ''' <param name="strWorkPhone"> Field value to pass into column "WorkPhone" </param>
    ''' <param name="strMobilePhone"> Field value to pass into column "MobilePhone" </param>
    ''' <param name="strEmail"> Field value to pass into column "Email" </param>
    ''' <param name="strUserName"> Field value to pass into column "UserName" </param>
    ''' <param name="strPassword"> Field value to pass into column "Password" </param>
    ''' <param name="blnMaster"> Field value to pass into column "Master" </param>
    ''' <param name="blnLogged"> Field value to pass into column "Logged" </param>
    ''' <returns>Returns an integer value.</returns>
    Friend Shared Function Insert( _
            ByVal strFirstName As String, _
            ByVal strLastName As String, _
            ByVal strAddress As String, _
            ByVal strSuburb As String, _
            ByVal strPost_Code As String, _
            ByVal strState As String, _
            ByVal strCountry As String, _
            ByVal dtDateOfBirth As Date?, _
            ByVal strHomePhone As String, _
            ByVal strWorkPhone As String, _
            ByVal strMobilePhone As String, _
            ByVal strEmail As String, _
            ByVal strUserName As String, _
            ByVal strPassword As String, _
            ByVal blnMaster As Boolean?, _
            ByVal blnLogged As Boolean? _
        ) As Integer

        ' Initial variables.
        Const strSQL As String = "INSERT INTO [tblEmployees] ([FirstName], [LastName], [Address], [Suburb], " & _
            "[Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], " & _
            "[Email], [UserName], [Password], [Master], [Logged]) " & _
            "VALUES (@FirstName, @LastName, @Address, @Suburb, @Post_Code, @State, @Country, @DateOfBirth, " & _
            "@HomePhone, @WorkPhone, @MobilePhone, @Email, @UserName, @Password, @Master, @Logged)"

        Dim intID As Integer ' Primary Key

        Try
            ' Creates and opens an ADO.NET connection.
            Using cnADONETConnection As New SqlClient.SqlConnection(g_strConnectionString)

                cnADONETConnection.Open()

                ' Insert record to table.
                Using cmdDBCommand As New SqlClient.SqlCommand(strSQL, cnADONETConnection)
                    ' Add parameters and values.
                    ' @FirstName - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strFirstName Is Nothing Then
                        cmdDBCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                    End If
                    ' @LastName - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strLastName Is Nothing Then
                        cmdDBCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                    End If
                    ' @Address - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strAddress Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                    End If
                    ' @Suburb - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strSuburb Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                    End If
                    ' @Post_Code - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strPost_Code Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = strPost_Code
                    End If
                    ' @State - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strState Is Nothing Then
                        cmdDBCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                    End If
                    ' @Country - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strCountry Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                    End If
                    ' @DateOfBirth - TYPE: DateTime2 - COLUMN TYPE: DateTime2
                    If Not dtDateOfBirth.HasValue Then
                        cmdDBCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = dtDateOfBirth
                    End If
                    ' @HomePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strHomePhone Is Nothing Then
                        cmdDBCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = strHomePhone
                    End If
                    ' @WorkPhone - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strWorkPhone Is Nothing Then
                        cmdDBCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = strWorkPhone
                    End If
                    ' @MobilePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strMobilePhone Is Nothing Then
                        cmdDBCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = strMobilePhone
                    End If
                    ' @Email - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strEmail Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                    End If
                    ' @UserName - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strUserName Is Nothing Then
                        cmdDBCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                    End If
                    ' @Password - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strPassword Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                    End If
                    ' @Master - TYPE: Bit - COLUMN TYPE: Bit
                    If Not blnMaster.HasValue Then
                        cmdDBCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = blnMaster
                    End If
                    ' @Logged - TYPE: Bit - COLUMN TYPE: Bit
                    If Not blnLogged.HasValue Then
                        cmdDBCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = blnLogged
                    End If

                    cmdDBCommand.ExecuteNonQuery()

                End Using

                ' Retrieve the primary key value.
                Using cmdDBCommand As New SqlClient.SqlCommand("SELECT @@Identity", cnADONETConnection)
                    intID = CInt(cmdDBCommand.ExecuteScalar())
                End Using

                cnADONETConnection.Close()
            End Using

        Catch eThreadEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblEmployees.Insert: Error inserting record to table ""tblEmployees"": " & eEx.Message, eEx)
        End Try

        Return intID

    End Function

    ''' <summary>
    ''' Insert a record into table "tblEmployees", returns void.
    ''' </summary>
    ''' <param name="intEmployeeID"> Field value to pass into column "EmployeeID" </param>
    ''' <param name="strFirstName"> Field value to pass into column "FirstName" </param>
    ''' <param name="strLastName"> Field value to pass into column "LastName" </param>
    ''' <param name="strAddress"> Field value to pass into column "Address" </param>
    ''' <param name="strSuburb"> Field value to pass into column "Suburb" </param>
    ''' <param name="strPost_Code"> Field value to pass into column "Post_Code" </param>
    ''' <param name="strState"> Field value to pass into column "State" </param>
    ''' <param name="strCountry"> Field value to pass into column "Country" </param>
    ''' <param name="dtDateOfBirth"> Field value to pass into column "DateOfBirth" </param>
    ''' <param name="strHomePhone"> Field value to pass into column "HomePhone" </param>
    ''' <param name="strWorkPhone"> Field value to pass into column "WorkPhone" </param>
    ''' <param name="strMobilePhone"> Field value to pass into column "MobilePhone" </param>
    ''' <param name="strEmail"> Field value to pass into column "Email" </param>
    ''' <param name="strUserName"> Field value to pass into column "UserName" </param>
    ''' <param name="strPassword"> Field value to pass into column "Password" </param>
    ''' <param name="blnMaster"> Field value to pass into column "Master" </param>
    ''' <param name="blnLogged"> Field value to pass into column "Logged" </param>
    Friend Shared Sub Insert( _
            ByVal intEmployeeID As Integer, _
            ByVal strFirstName As String, _
            ByVal strLastName As String, _
            ByVal strAddress As String, _
            ByVal strSuburb As String, _
            ByVal strPost_Code As String, _
            ByVal strState As String, _
            ByVal strCountry As String, _
            ByVal dtDateOfBirth As Date?, _
            ByVal strHomePhone As String, _
            ByVal strWorkPhone As String, _
            ByVal strMobilePhone As String, _
            ByVal strEmail As String, _
            ByVal strUserName As String, _
            ByVal strPassword As String, _
            ByVal blnMaster As Boolean?, _
            ByVal blnLogged As Boolean? _
        )

        ' Initial variables.
        Const strSQL As String = "SET IDENTITY_INSERT [tblEmployees] ON; INSERT INTO [tblEmployees] ([EmployeeID], [FirstName], [LastName], " & _
            "[Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], " & _
            "[MobilePhone], [Email], [UserName], [Password], [Master], [Logged]) " & _
            "VALUES (@EmployeeID, @FirstName, @LastName, @Address, @Suburb, @Post_Code, @State, @Country, " & _
            "@DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, @Email, @UserName, @Password, @Master, @Logged); SET IDENTITY_INSERT [tblEmployees] OFF"

        Try
            ' Creates and opens an ADO.NET connection.
            Using cnADONETConnection As New SqlClient.SqlConnection(g_strConnectionString)

                cnADONETConnection.Open()

                ' Insert record to table.
                Using cmdDBCommand As New SqlClient.SqlCommand(strSQL, cnADONETConnection)
                    ' Add parameters and values.
                    ' @EmployeeID - TYPE: Int - COLUMN TYPE: Int
                    cmdDBCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = intEmployeeID
                    ' @FirstName - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strFirstName Is Nothing Then
                        cmdDBCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                    End If
                    ' @LastName - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strLastName Is Nothing Then
                        cmdDBCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                    End If
                    ' @Address - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strAddress Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                    End If
                    ' @Suburb - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strSuburb Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                    End If
                    ' @Post_Code - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strPost_Code Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = strPost_Code
                    End If
                    ' @State - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strState Is Nothing Then
                        cmdDBCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                    End If
                    ' @Country - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strCountry Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                    End If
                    ' @DateOfBirth - TYPE: DateTime2 - COLUMN TYPE: DateTime2
                    If Not dtDateOfBirth.HasValue Then
                        cmdDBCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = dtDateOfBirth
                    End If
                    ' @HomePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strHomePhone Is Nothing Then
                        cmdDBCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = strHomePhone
                    End If
                    ' @WorkPhone - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strWorkPhone Is Nothing Then
                        cmdDBCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = strWorkPhone
                    End If
                    ' @MobilePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strMobilePhone Is Nothing Then
                        cmdDBCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = strMobilePhone
                    End If
                    ' @Email - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strEmail Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                    End If
                    ' @UserName - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strUserName Is Nothing Then
                        cmdDBCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                    End If
                    ' @Password - TYPE: NVarChar - COLUMN TYPE: NVarChar
                    If strPassword Is Nothing Then
                        cmdDBCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                    End If
                    ' @Master - TYPE: Bit - COLUMN TYPE: Bit
                    If Not blnMaster.HasValue Then
                        cmdDBCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = blnMaster
                    End If
                    ' @Logged - TYPE: Bit - COLUMN TYPE: Bit
                    If Not blnLogged.HasValue Then
                        cmdDBCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdDBCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = blnLogged
                    End If

                    cmdDBCommand.ExecuteNonQuery()

                End Using

                cnADONETConnection.Close()
            End Using

        Catch eThreadEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblEmployees.Insert: Error inserting record to table ""tblEmployees"": " & eEx.Message, eEx)
        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into table "tblEmployees" by passing it a clsDbtblEmployees.clsDrtblEmployees object.
    ''' </summary>
    ''' <param name="drRow"> clsDbtblEmployees.clsDrtblEmployees object to insert record from. Will be updated with auto-generated values.</param>
    Friend Shared Sub InsertAutoKeys(ByVal drRow As clsDbtblEmployees.clsDrtblEmployees)

        ' Initial variables.
        Const strSQL As String = "INSERT INTO [tblEmployees] ([FirstName], [LastName], [Address], " & _
            "[Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], " & _
            "[MobilePhone], [Email], [UserName], [Password], [Master], [Logged]) " & _
            "VALUES (@FirstName, @LastName, @Address, @Suburb, @Post_Code, @State, @Country, " & _
            "@DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, @Email, @UserName, @Password, " & _
            "@Master, @Logged)"

        Try
            ' Creates and opens an ADO.NET connection.
            Using cnADONETConnection As New SqlClient.SqlConnection(g_strConnectionString)

                cnADONETConnection.Open()

                ' Insert record to table.
                Using cmdDBCommand As New SqlClient.SqlCommand(strSQL, cnADONETConnection)
                    ' Add parameters and values.
                    ' @FirstName - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                    ' @LastName - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                    ' @Address - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                    ' @Suburb - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                    ' @Post_Code - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow("Post_Code")
                    ' @State - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                    ' @Country - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                    ' @DateOfBirth - TYPE: DateTime2 - COLUMN TYPE: DateTime2 
                    cmdDBCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow("DateOfBirth")
                    ' @HomePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow("HomePhone")
                    ' @WorkPhone - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow("WorkPhone")
                    ' @MobilePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow("MobilePhone")
                    ' @Email - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                    ' @UserName - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow("UserName")
                    ' @Password - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                    ' @Master - TYPE: Bit - COLUMN TYPE: Bit 
                    cmdDBCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow("Master")
                    ' @Logged - TYPE: Bit - COLUMN TYPE: Bit 
                    cmdDBCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow("Logged")

                    cmdDBCommand.ExecuteNonQuery()

                End Using

                ' Retrieve the auto-generated keys.
                Using cmdDBCommand As New SqlClient.SqlCommand("SELECT @@Identity", cnADONETConnection)
                    drRow("EmployeeID") = cmdDBCommand.ExecuteScalar()
                End Using

                cnADONETConnection.Close()

            End Using

        Catch eThreadEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblEmployees.InsertAutoKeys: Error inserting record to table ""tblEmployees"": " & eEx.Message, eEx)
        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into table "tblEmployees" by passing it a clsDbtblEmployees.clsDrtblEmployees object.
    ''' </summary>
    ''' <param name="drRow"> clsDbtblEmployees.clsDrtblEmployees object to insert record from.</param>
    Friend Shared Sub InsertManualKeys(ByVal drRow As clsDbtblEmployees.clsDrtblEmployees)

        ' Initial variables.
        Const strSQL As String = "SET IDENTITY_INSERT [tblEmployees] ON; INSERT INTO [tblEmployees] ([EmployeeID], [FirstName], [LastName], " & _
            "[Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], " & _
            "[MobilePhone], [Email], [UserName], [Password], [Master], [Logged]) " & _
            "VALUES (@EmployeeID, @FirstName, @LastName, @Address, @Suburb, @Post_Code, @State, @Country, " & _
            "@DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, @Email, @UserName, @Password, @Master, @Logged); SET IDENTITY_INSERT [tblEmployees] OFF"

        Try
            ' Creates and opens an ADO.NET connection.
            Using cnADONETConnection As New SqlClient.SqlConnection(g_strConnectionString)

                cnADONETConnection.Open()

                ' Insert record to table.
                Using cmdDBCommand As New SqlClient.SqlCommand(strSQL, cnADONETConnection)
                    ' Add parameters and values.
                    ' @EmployeeID - TYPE: Int - COLUMN TYPE: Int 
                    cmdDBCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = drRow("EmployeeID")
                    ' @FirstName - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                    ' @LastName - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                    ' @Address - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                    ' @Suburb - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                    ' @Post_Code - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow("Post_Code")
                    ' @State - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                    ' @Country - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                    ' @DateOfBirth - TYPE: DateTime2 - COLUMN TYPE: DateTime2 
                    cmdDBCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow("DateOfBirth")
                    ' @HomePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow("HomePhone")
                    ' @WorkPhone - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow("WorkPhone")
                    ' @MobilePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow("MobilePhone")
                    ' @Email - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                    ' @UserName - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow("UserName")
                    ' @Password - TYPE: NVarChar - COLUMN TYPE: NVarChar 
                    cmdDBCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                    ' @Master - TYPE: Bit - COLUMN TYPE: Bit 
                    cmdDBCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow("Master")
                    ' @Logged - TYPE: Bit - COLUMN TYPE: Bit 
                    cmdDBCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow("Logged")

                    cmdDBCommand.ExecuteNonQuery()

                End Using

                cnADONETConnection.Close()

            End Using

        Catch eThreadEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblEmployees.Insert: Error inserting record to table ""tblEmployees"": " & eEx.Message, eEx)
        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into table "tblEmployees", returns the newly created primary key value.
    ''' </summary>
    ''' <param name="scConnection"> Shared SqlClient.SqlConnection object to use when connecting to the database. </param>
    ''' <param name="strFirstName"> Field value to pass into column "FirstName" </param>
    ''' <param name="strLastName"> Field value to pass into column "LastName" </param>
    ''' <param name="strAddress"> Field value to pass into column "Address" </param>
    ''' <param name="strSuburb"> Field value to pass into column "Suburb" </param>
    ''' <param name="strPost_Code"> Field value to pass into column "Post_Code" </param>
    ''' <param name="strState"> Field value to pass into column "State" </param>
    ''' <param name="strCountry"> Field value to pass into column "Country" </param>
    ''' <param name="dtDateOfBirth"> Field value to pass into column "DateOfBirth" </param>
    ''' <param name="strHomePhone"> Field value to pass into column "HomePhone" </param>
    ''' <param name="strWorkPhone"> Field value to pass into column "WorkPhone" </param>
    ''' <param name="strMobilePhone"> Field value to pass into column "MobilePhone" </param>
    ''' <param name="strEmail"> Field value to pass into column "Email" </param>
    ''' <param name="strUserName"> Field value to pass into column "UserName" </param>
    ''' <param name="strPassword"> Field value to pass into column "Password" </param>
    ''' <param name="blnMaster"> Field value to pass into column "Master" </param>
    ''' <param name="blnLogged"> Field value to pass into column "Logged" </param>
    ''' <returns>Returns integer value.</returns>
    Friend Shared Function Insert( _
                ByVal scConnection As SqlClient.SqlConnection, _
                ByVal strFirstName As String, _
                ByVal strLastName As String, _
                ByVal strAddress As String, _
                ByVal strSuburb As String, _
                ByVal strPost_Code As String, _
                ByVal strState As String, _
                ByVal strCountry As String, _
                ByVal dtDateOfBirth As Date?, _
                ByVal strHomePhone As String, _
                ByVal strWorkPhone As String, _
                ByVal strMobilePhone As String, _
                ByVal strEmail As String, _
                ByVal strUserName As String, _
                ByVal strPassword As String, _
                ByVal blnMaster As Boolean?, _
                ByVal blnLogged As Boolean? _
            ) As Integer
        ' Initial variables.
        Const strSQL As String = "INSERT INTO [tblEmployees] ([FirstName], [LastName], [Address], [Suburb], " & _
            "[Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], " & _
            "[Email], [UserName], [Password], [Master], [Logged]) " & _
            "VALUES (@FirstName, @LastName, @Address, @Suburb, @Post_Code, @State, @Country, @DateOfBirth, " & _
            "@HomePhone, @WorkPhone, @MobilePhone, @Email, @UserName, @Password, @Master, @Logged)"

        Dim intID As Integer ' Primary Key

        Try
            ' Insert record to table.
            Using cmdDBCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Add parameters and values.
                ' @FirstName - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strFirstName Is Nothing Then
                    cmdDBCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If
                ' @LastName - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strLastName Is Nothing Then
                    cmdDBCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If
                ' @Address - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strAddress Is Nothing Then
                    cmdDBCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                ' @Suburb - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strSuburb Is Nothing Then
                    cmdDBCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If
                ' @Post_Code - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strPost_Code Is Nothing Then
                    cmdDBCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = strPost_Code
                End If
                ' @State - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strState Is Nothing Then
                    cmdDBCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                ' @Country - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strCountry Is Nothing Then
                    cmdDBCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                ' @DateOfBirth - TYPE: DateTime2 - COLUMN TYPE: DateTime2
                If Not dtDateOfBirth.HasValue Then
                    cmdDBCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = dtDateOfBirth
                End If
                ' @HomePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strHomePhone Is Nothing Then
                    cmdDBCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = strHomePhone
                End If
                ' @WorkPhone - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strWorkPhone Is Nothing Then
                    cmdDBCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = strWorkPhone
                End If
                ' @MobilePhone - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strMobilePhone Is Nothing Then
                    cmdDBCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = strMobilePhone
                End If
                ' @Email - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strEmail Is Nothing Then
                    cmdDBCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If
                ' @UserName - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strUserName Is Nothing Then
                    cmdDBCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                End If
                ' @Password - TYPE: NVarChar - COLUMN TYPE: NVarChar
                If strPassword Is Nothing Then
                    cmdDBCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If
                ' @Master - TYPE: Bit - COLUMN TYPE: Bit
                If Not blnMaster.HasValue Then
                    cmdDBCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = blnMaster
                End If
                ' @Logged - TYPE: Bit - COLUMN TYPE: Bit
                If Not blnLogged.HasValue Then
                    cmdDBCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdDBCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = blnLogged
                End If

                cmdDBCommand.ExecuteNonQuery()

            End Using

            ' Retrieve the primary key value.
            Using cmdDBCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                intID = CInt(cmdDBCommand.ExecuteScalar())
            End Using

        Catch eThreadEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblEmployees.Insert: Error inserting record to table ""tblEmployees"": " & eEx.Message, eEx)
        End Try

        Return intID

    End Function

#End Region

End Class
