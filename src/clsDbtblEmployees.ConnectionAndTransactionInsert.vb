Option Explicit On
Option Strict On

Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblEmployees

#Region "Insert Function"

    ''' <summary>
    ''' Insert a record into the [tblEmployees] table in the database
    ''' </summary>
    ''' <param name="scConnection">A connection to the database containing the table</param>
    ''' <param name="intEmployeeID">Value for column "EmployeeID"</param>
    ''' <param name="strFirstName">Maybe NULL. Value for column "FirstName"</param>
    ''' <param name="strLastName">Maybe NULL. Value for column "LastName"</param>
    ''' <param name="strAddress">Maybe NULL. Value for column "Address"</param>
    ''' <param name="strSuburb">Maybe NULL. Value for column "Suburb"</param>
    ''' <param name="strPost_Code">Maybe NULL. Value for column "Post_Code"</param>
    ''' <param name="strState">Maybe NULL. Value for column "State"</param>
    ''' <param name="strCountry">Maybe NULL. Value for column "Country"</param>
    ''' <param name="dtDateOfBirth">Maybe NULL. Value for column "DateOfBirth"</param>
    ''' <param name="strHomePhone">Maybe NULL. Value for column "HomePhone"</param>
    ''' <param name="strWorkPhone">Maybe NULL. Value for column "WorkPhone"</param>
    ''' <param name="strMobilePhone">Maybe NULL. Value for column "MobilePhone"</param>
    ''' <param name="strEmail">Maybe NULL. Value for column "Email"</param>
    ''' <param name="strUserName">Maybe NULL. Value for column "UserName"</param>
    ''' <param name="strPassword">Maybe NULL. Value for column "Password"</param>
    ''' <param name="blnMaster">Maybe NULL. Value for column "Master"</param>
    ''' <param name="blnLogged">Maybe NULL. Value for column "Logged"</param>
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal intEmployeeID As Integer, _
            ByVal strFirstName As String, _
            ByVal strLastName As String, _
            ByVal strAddress As String, _
            ByVal strSuburb As String, _
            ByVal strPost_Code As String, _
            ByVal strState As String, _
            ByVal strCountry As String, _
            ByVal dtDateOfBirth As Nullable(Of DateTime), _
            ByVal strHomePhone As String, _
            ByVal strWorkPhone As String, _
            ByVal strMobilePhone As String, _
            ByVal strEmail As String, _
            ByVal strUserName As String, _
            ByVal strPassword As String, _
            ByVal blnMaster As Nullable(Of Boolean), _
            ByVal blnLogged As Nullable(Of Boolean) _
        )

        Try

            ' Create the command
            Dim strCommand As String = "SET IDENTITY_INSERT [tblEmployees] ON; INSERT INTO [tblEmployees] " & _
                "([EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], " & _
                "[State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], " & _
                "[Email], [UserName], [Password], [Master], [Logged]) " & _
                "VALUES (" & _
                "@EmployeeID, @FirstName, @LastName, @Address, @Suburb, @Post_Code, " & _
                "@State, @Country, @DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, " & _
                "@Email, @UserName, @Password, @Master, @Logged); SET IDENTITY_INSERT [tblEmployees] OFF"

            ' Create the insert command
            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)

                ' Add the parameters

                ' Value for column "EmployeeID"

                scCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = intEmployeeID

                ' Maybe NULL. Value for column "FirstName"

                If strFirstName Is Nothing Then
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If

                ' Maybe NULL. Value for column "LastName"

                If strLastName Is Nothing Then
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If

                ' Maybe NULL. Value for column "Address"

                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If

                ' Maybe NULL. Value for column "Suburb"

                If strSuburb Is Nothing Then
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If

                ' Maybe NULL. Value for column "Post_Code"

                If strPost_Code Is Nothing Then
                    scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = strPost_Code
                End If

                ' Maybe NULL. Value for column "State"

                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If

                ' Maybe NULL. Value for column "Country"

                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If

                ' Maybe NULL. Value for column "DateOfBirth"

                If dtDateOfBirth Is Nothing Then
                    scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = dtDateOfBirth
                End If

                ' Maybe NULL. Value for column "HomePhone"

                If strHomePhone Is Nothing Then
                    scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = strHomePhone
                End If

                ' Maybe NULL. Value for column "WorkPhone"

                If strWorkPhone Is Nothing Then
                    scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = strWorkPhone
                End If

                ' Maybe NULL. Value for column "MobilePhone"

                If strMobilePhone Is Nothing Then
                    scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = strMobilePhone
                End If

                ' Maybe NULL. Value for column "Email"

                If strEmail Is Nothing Then
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If

                ' Maybe NULL. Value for column "UserName"

                If strUserName Is Nothing Then
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                End If

                ' Maybe NULL. Value for column "Password"

                If strPassword Is Nothing Then
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If

                ' Maybe NULL. Value for column "Master"

                If blnMaster Is Nothing Then
                    scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = blnMaster
                End If

                ' Maybe NULL. Value for column "Logged"

                If blnLogged Is Nothing Then
                    scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = blnLogged
                End If

                ' Execute the insert
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblEmployees.Insert: Error inserting record to table ""tblEmployees"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the [tblEmployees] table in the database
    ''' </summary>
    ''' <param name="scConnection">A connection to the database containing the table</param>
    ''' <param name="drRow">The table row to insert</param>
    ''' <remarks>
    ''' This will specify all columns in the [tblEmployees] table except the auto-increment columns, 
    ''' and will initialise the auto-increment columns.
    ''' </remarks>
    Friend Shared Sub InsertAutoKeys( _
            ByVal scConnection As SqlConnection, _
            ByVal drRow As clsDbtblEmployees.clsDrtblEmployees _
        )

        Try
         
            ' Create the command
            Dim strCommand As String = "INSERT INTO [tblEmployees] " & _
                "([FirstName], [LastName], [Address], [Suburb], [Post_Code], " & _
                "[State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], " & _
                "[Email], [UserName], [Password], [Master], [Logged]) " & _
                "VALUES (" & _
                "@FirstName, @LastName, @Address, @Suburb, @Post_Code, " & _
                "@State, @Country, @DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, " & _
                "@Email, @UserName, @Password, @Master, @Logged)"

            ' Create the insert command
            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)

                ' Add the parameters
                scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow("Post_Code")
                scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow("DateOfBirth")
                scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow("HomePhone")
                scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow("WorkPhone")
                scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow("MobilePhone")
                scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow("UserName")
                scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow("Master")
                scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow("Logged")

                ' Execute the insert
                scCommand.ExecuteNonQuery()

            End Using

            ' Get the new value of the key column
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                ' Get the returned value
                drRow("EmployeeID") = scCommand.ExecuteScalar

            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblEmployees.InsertAutoKeys: Error inserting record to table ""tblEmployees"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the [tblEmployees] table in the database
    ''' </summary>
    ''' <param name="scConnection">A connection to the database containing the table</param>
    ''' <param name="drRow">The table row to insert</param>
    ''' <remarks>
    ''' This will specify all columns in the [tblEmployees] table, and will not initialise the auto-increment columns.
    ''' </remarks>
    Friend Shared Sub InsertManualKeys( _
            ByVal scConnection As SqlConnection, _
            ByVal drRow As clsDbtblEmployees.clsDrtblEmployees _
        )

        Try

            ' Create the command
            Dim strCommand As String = "SET IDENTITY_INSERT [tblEmployees] ON; INSERT INTO [tblEmployees] " & _
                "([EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], " & _
                "[State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], " & _
                "[Email], [UserName], [Password], [Master], [Logged]) " & _
                "VALUES (" & _
                "@EmployeeID, @FirstName, @LastName, @Address, @Suburb, @Post_Code, " & _
                "@State, @Country, @DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, " & _
                "@Email, @UserName, @Password, @Master, @Logged); SET IDENTITY_INSERT [tblEmployees] OFF"

            ' Create the insert command
            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)

                ' Add the parameters
                scCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = drRow("EmployeeID")
                scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow("Post_Code")
                scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow("DateOfBirth")
                scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow("HomePhone")
                scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow("WorkPhone")
                scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow("MobilePhone")
                scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow("UserName")
                scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow("Master")
                scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow("Logged")

                ' Execute the insert
                scCommand.ExecuteNonQuery()

            End Using
        Catch exThreadAbortException As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblEmployees.Insert: Error inserting record to table ""tblEmployees"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the [tblEmployees] table in the database
    ''' </summary>
    ''' <param name="scConnection">A connection to the database containing the table</param>
    ''' <param name="stTransaction">A SQL transaction to use</param>
    ''' <param name="strFirstName">Maybe NULL. Value for column "FirstName"</param>
    ''' <param name="strLastName">Maybe NULL. Value for column "LastName"</param>
    ''' <param name="strAddress">Maybe NULL. Value for column "Address"</param>
    ''' <param name="strSuburb">Maybe NULL. Value for column "Suburb"</param>
    ''' <param name="strPost_Code">Maybe NULL. Value for column "Post_Code"</param>
    ''' <param name="strState">Maybe NULL. Value for column "State"</param>
    ''' <param name="strCountry">Maybe NULL. Value for column "Country"</param>
    ''' <param name="dtDateOfBirth">Maybe NULL. Value for column "DateOfBirth"</param>
    ''' <param name="strHomePhone">Maybe NULL. Value for column "HomePhone"</param>
    ''' <param name="strWorkPhone">Maybe NULL. Value for column "WorkPhone"</param>
    ''' <param name="strMobilePhone">Maybe NULL. Value for column "MobilePhone"</param>
    ''' <param name="strEmail">Maybe NULL. Value for column "Email"</param>
    ''' <param name="strUserName">Maybe NULL. Value for column "UserName"</param>
    ''' <param name="strPassword">Maybe NULL. Value for column "Password"</param>
    ''' <param name="blnMaster">Maybe NULL. Value for column "Master"</param>
    ''' <param name="blnLogged">Maybe NULL. Value for column "Logged"</param>
    Friend Shared Function Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal strFirstName As String, _
            ByVal strLastName As String, _
            ByVal strAddress As String, _
            ByVal strSuburb As String, _
            ByVal strPost_Code As String, _
            ByVal strState As String, _
            ByVal strCountry As String, _
            ByVal dtDateOfBirth As Nullable(Of DateTime), _
            ByVal strHomePhone As String, _
            ByVal strWorkPhone As String, _
            ByVal strMobilePhone As String, _
            ByVal strEmail As String, _
            ByVal strUserName As String, _
            ByVal strPassword As String, _
            ByVal blnMaster As Nullable(Of Boolean), _
            ByVal blnLogged As Nullable(Of Boolean) _
        ) As Integer

        Try

            ' Create the command
            Dim strCommand As String = "INSERT INTO [tblEmployees] " & _
                "([FirstName], [LastName], [Address], [Suburb], [Post_Code], " & _
                "[State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], " & _
                "[Email], [UserName], [Password], [Master], [Logged]) " & _
                "VALUES (" & _
                "@FirstName, @LastName, @Address, @Suburb, @Post_Code, " & _
                "@State, @Country, @DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, " & _
                "@Email, @UserName, @Password, @Master, @Logged)"

            ' Create the insert command
            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection, stTransaction)

                ' Add the parameters

                ' Maybe NULL. Value for column "FirstName"

                If strFirstName Is Nothing Then
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If

                ' Maybe NULL. Value for column "LastName"

                If strLastName Is Nothing Then
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If

                ' Maybe NULL. Value for column "Address"

                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If

                ' Maybe NULL. Value for column "Suburb"

                If strSuburb Is Nothing Then
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If

                ' Maybe NULL. Value for column "Post_Code"

                If strPost_Code Is Nothing Then
                    scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = strPost_Code
                End If

                ' Maybe NULL. Value for column "State"

                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If

                ' Maybe NULL. Value for column "Country"

                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If

                ' Maybe NULL. Value for column "DateOfBirth"

                If dtDateOfBirth Is Nothing Then
                    scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = dtDateOfBirth
                End If

                ' Maybe NULL. Value for column "HomePhone"

                If strHomePhone Is Nothing Then
                    scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = strHomePhone
                End If

                ' Maybe NULL. Value for column "WorkPhone"

                If strWorkPhone Is Nothing Then
                    scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = strWorkPhone
                End If

                ' Maybe NULL. Value for column "MobilePhone"

                If strMobilePhone Is Nothing Then
                    scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = strMobilePhone
                End If

                ' Maybe NULL. Value for column "Email"

                If strEmail Is Nothing Then
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If

                ' Maybe NULL. Value for column "UserName"

                If strUserName Is Nothing Then
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                End If

                ' Maybe NULL. Value for column "Password"

                If strPassword Is Nothing Then
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If

                ' Maybe NULL. Value for column "Master"

                If blnMaster Is Nothing Then
                    scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = blnMaster
                End If

                ' Maybe NULL. Value for column "Logged"

                If blnLogged Is Nothing Then
                    scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = blnLogged
                End If

                ' Execute the insert
                scCommand.ExecuteNonQuery()

            End Using

            ' Get the new value of the key column
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)

                ' Get the returned value
                Insert = CInt(scCommand.ExecuteScalar)

            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblEmployees.Insert: Error inserting record to table ""tblEmployees"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Insert a record into the [tblEmployees] table in the database
    ''' </summary>
    ''' <param name="scConnection">A connection to the database containing the table</param>
    ''' <param name="stTransaction">A SQL transaction to use</param>
    ''' <param name="intEmployeeID">Value for column "EmployeeID"</param>
    ''' <param name="strFirstName">Maybe NULL. Value for column "FirstName"</param>
    ''' <param name="strLastName">Maybe NULL. Value for column "LastName"</param>
    ''' <param name="strAddress">Maybe NULL. Value for column "Address"</param>
    ''' <param name="strSuburb">Maybe NULL. Value for column "Suburb"</param>
    ''' <param name="strPost_Code">Maybe NULL. Value for column "Post_Code"</param>
    ''' <param name="strState">Maybe NULL. Value for column "State"</param>
    ''' <param name="strCountry">Maybe NULL. Value for column "Country"</param>
    ''' <param name="dtDateOfBirth">Maybe NULL. Value for column "DateOfBirth"</param>
    ''' <param name="strHomePhone">Maybe NULL. Value for column "HomePhone"</param>
    ''' <param name="strWorkPhone">Maybe NULL. Value for column "WorkPhone"</param>
    ''' <param name="strMobilePhone">Maybe NULL. Value for column "MobilePhone"</param>
    ''' <param name="strEmail">Maybe NULL. Value for column "Email"</param>
    ''' <param name="strUserName">Maybe NULL. Value for column "UserName"</param>
    ''' <param name="strPassword">Maybe NULL. Value for column "Password"</param>
    ''' <param name="blnMaster">Maybe NULL. Value for column "Master"</param>
    ''' <param name="blnLogged">Maybe NULL. Value for column "Logged"</param>
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal intEmployeeID As Integer, _
            ByVal strFirstName As String, _
            ByVal strLastName As String, _
            ByVal strAddress As String, _
            ByVal strSuburb As String, _
            ByVal strPost_Code As String, _
            ByVal strState As String, _
            ByVal strCountry As String, _
            ByVal dtDateOfBirth As Nullable(Of DateTime), _
            ByVal strHomePhone As String, _
            ByVal strWorkPhone As String, _
            ByVal strMobilePhone As String, _
            ByVal strEmail As String, _
            ByVal strUserName As String, _
            ByVal strPassword As String, _
            ByVal blnMaster As Nullable(Of Boolean), _
            ByVal blnLogged As Nullable(Of Boolean) _
        )

        Try

            ' Create the command
            Dim strCommand As String = "SET IDENTITY_INSERT [tblEmployees] ON; INSERT INTO [tblEmployees] " & _
                "([EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], " & _
                "[State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], " & _
                "[Email], [UserName], [Password], [Master], [Logged]) " & _
                "VALUES (" & _
                "@EmployeeID, @FirstName, @LastName, @Address, @Suburb, @Post_Code, " & _
                "@State, @Country, @DateOfBirth, @HomePhone, @WorkPhone, @MobilePhone, " & _
                "@Email, @UserName, @Password, @Master, @Logged); SET IDENTITY_INSERT [tblEmployees] OFF"

            ' Create the insert command
            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection, stTransaction)

                ' Add the parameters

                ' Value for column "EmployeeID"

                scCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = intEmployeeID

                ' Maybe NULL. Value for column "FirstName"

                If strFirstName Is Nothing Then
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If

                ' Maybe NULL. Value for column "LastName"

                If strLastName Is Nothing Then
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If

                ' Maybe NULL. Value for column "Address"

                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If

                ' Maybe NULL. Value for column "Suburb"

                If strSuburb Is Nothing Then
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = strSuburb
                End If

                ' Maybe NULL. Value for column "Post_Code"

                If strPost_Code Is Nothing Then
                    scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = strPost_Code
                End If

                ' Maybe NULL. Value for column "State"

                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If

                ' Maybe NULL. Value for column "Country"

                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If

                ' Maybe NULL. Value for column "DateOfBirth"

                If dtDateOfBirth Is Nothing Then
                    scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = dtDateOfBirth
                End If

                ' Maybe NULL. Value for column "HomePhone"

                If strHomePhone Is Nothing Then
                    scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = strHomePhone
                End If

                ' Maybe NULL. Value for column "WorkPhone"

                If strWorkPhone Is Nothing Then
                    scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = strWorkPhone
                End If

                ' Maybe NULL. Value for column "MobilePhone"

                If strMobilePhone Is Nothing Then
                    scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = strMobilePhone
                End If

                ' Maybe NULL. Value for column "Email"

                If strEmail Is Nothing Then
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = strEmail
                End If

                ' Maybe NULL. Value for column "UserName"

                If strUserName Is Nothing Then
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                End If

                ' Maybe NULL. Value for column "Password"

                If strPassword Is Nothing Then
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If

                ' Maybe NULL. Value for column "Master"

                If blnMaster Is Nothing Then
                    scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = blnMaster
                End If

                ' Maybe NULL. Value for column "Logged"

                If blnLogged Is Nothing Then
                    scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = blnLogged
                End If

                ' Execute the insert
                scCommand.ExecuteNonQuery()

            End Using


        Catch exThreadAbortException As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblEmployees.Insert: Error inserting record to table ""tblEmployees"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

End Class
