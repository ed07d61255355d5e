Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Runtime.Serialization
Partial Friend NotInheritable Class clsDbtblEmployees

#Region " Parameters "

        Friend Shared Function LikeParamLastName(ByVal strLastName As String) As SqlParameter
            ' "[" must be escaped first, because the later replacements insert "[" characters that
            ' a later "[" pass would turn into "[[]". Tracing "O_Brien%" gives "O[_]Brien[%]" and
            ' then "%O[_]Brien[%]%", which matches that literal text anywhere in the column. An
            ' empty string becomes "%%", which matches every non-null value.
            Return New SqlParameter("@LastName", SqlDbType.NVarChar) With {.Value = "%" & strLastName.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        Friend Shared Function ParamAddress(ByVal strAddress As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@Address"
                ' Size is left unset, so SqlClient sizes the NVarChar parameter from the length of
                ' the string it is given.
                .SqlDbType = SqlDbType.NVarChar
                ' DBNull.Value is needed because a parameter whose Value is Nothing is treated as
                ' not supplied, and the command then fails instead of sending SQL NULL.
                If strAddress Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strAddress
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' The same escaping applies here: "12 [Unit] St" becomes "%12 [[]Unit] St%". The closing
        ''' "]" is left alone because, outside a bracket pair, SQL Server LIKE reads it as a
        ''' literal.
        ''' </summary>
        Friend Shared Function LikeParamAddress(ByVal strAddress As String) As SqlParameter
            Return New SqlParameter("@Address", SqlDbType.NVarChar) With {.Value = "%" & strAddress.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        ''' <summary>
        ''' Works the same way as ParamAddress. A suburb of Nothing is stored as NULL, while "" is
        ''' stored as an empty string.
        ''' </summary>
        Friend Shared Function ParamSuburb(ByVal strSuburb As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@Suburb"
                .SqlDbType = SqlDbType.NVarChar
                If strSuburb Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strSuburb
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' A search on "North" becomes "%North%", so "North Melbourne" and "West North" both match.
        ''' The match is on contained text, not on a prefix.
        ''' </summary>
        Friend Shared Function LikeParamSuburb(ByVal strSuburb As String) As SqlParameter
            Return New SqlParameter("@Suburb", SqlDbType.NVarChar) With {.Value = "%" & strSuburb.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        Friend Shared Function ParamPost_Code(ByVal strPost_Code As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@Post_Code"
                .SqlDbType = SqlDbType.NVarChar
                If strPost_Code Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strPost_Code
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' Post codes are matched as text. "3000" becomes "%3000%", which also matches "13000" or
        ''' "30001", because the pattern is a contains match.
        ''' </summary>
        Friend Shared Function LikeParamPost_Code(ByVal strPost_Code As String) As SqlParameter
            Return New SqlParameter("@Post_Code", SqlDbType.NVarChar) With {.Value = "%" & strPost_Code.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        ''' <summary>
        ''' Only Nothing maps to NULL. Any other string, including whitespace, is sent unchanged.
        ''' </summary>
        Friend Shared Function ParamState(ByVal strState As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@State"
                .SqlDbType = SqlDbType.NVarChar
                If strState Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strState
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' Without the escapes, an input of "_A" would match any value with a character before an
        ''' "A". With them it becomes "%[_]A%", which matches only a literal underscore followed by
        ''' A.
        ''' </summary>
        Friend Shared Function LikeParamState(ByVal strState As String) As SqlParameter
            Return New SqlParameter("@State", SqlDbType.NVarChar) With {.Value = "%" & strState.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        ''' <summary>
        ''' Same null handling as the other NVarChar builders. Nothing gives DBNull, and every other
        ''' value passes through.
        ''' </summary>
        Friend Shared Function ParamCountry(ByVal strCountry As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@Country"
                .SqlDbType = SqlDbType.NVarChar
                If strCountry Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strCountry
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' Characters other than "[", "%" and "_" pass through untouched. For example, "New
        ''' Zealand" becomes "%New Zealand%".
        ''' </summary>
        Friend Shared Function LikeParamCountry(ByVal strCountry As String) As SqlParameter
            Return New SqlParameter("@Country", SqlDbType.NVarChar) With {.Value = "%" & strCountry.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        ''' <summary>
        ''' Date? lets the caller pass Nothing for an unknown birth date. DateTime2 covers the whole
        ''' .NET Date range, including Date.MinValue, which the older datetime type rejects.
        ''' </summary>
        Friend Shared Function ParamDateOfBirth(ByVal dtDateOfBirth As Date?) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@DateOfBirth"
                .SqlDbType = SqlDbType.DateTime2
                If dtDateOfBirth Is Nothing Then
                    .Value = DBNull.Value
                Else
                    ' Boxing a Date? that holds a value yields a plain Date, so the parameter
                    ' receives the date itself, not a Nullable wrapper.
                    .Value = dtDateOfBirth
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' Phone numbers are held as NVarChar text, so leading zeros and symbols such as "(" or "+"
        ''' are kept exactly as given.
        ''' </summary>
        Friend Shared Function ParamHomePhone(ByVal strHomePhone As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@HomePhone"
                .SqlDbType = SqlDbType.NVarChar
                If strHomePhone Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strHomePhone
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' Characters like "(", ")" or "-" need no escaping here, because in SQL Server LIKE they
        ''' are only special inside a bracket pair. "(03) 9" becomes "%(03) 9%".
        ''' </summary>
        Friend Shared Function LikeParamHomePhone(ByVal strHomePhone As String) As SqlParameter
            Return New SqlParameter("@HomePhone", SqlDbType.NVarChar) With {.Value = "%" & strHomePhone.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        Friend Shared Function ParamWorkPhone(ByVal strWorkPhone As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@WorkPhone"
                .SqlDbType = SqlDbType.NVarChar
                If strWorkPhone Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strWorkPhone
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' Partial numbers are the typical use here. "555" becomes "%555%" and matches any work
        ''' phone containing those digits.
        ''' </summary>
        Friend Shared Function LikeParamWorkPhone(ByVal strWorkPhone As String) As SqlParameter
            Return New SqlParameter("@WorkPhone", SqlDbType.NVarChar) With {.Value = "%" & strWorkPhone.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        ''' <summary>
        ''' Nothing becomes DBNull so the column can be cleared, whereas "" stores an empty number.
        ''' </summary>
        Friend Shared Function ParamMobilePhone(ByVal strMobilePhone As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@MobilePhone"
                .SqlDbType = SqlDbType.NVarChar
                If strMobilePhone Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strMobilePhone
                End If
            End With
            Return prmParameter
        End Function

        Friend Shared Function LikeParamMobilePhone(ByVal strMobilePhone As String) As SqlParameter
            Return New SqlParameter("@MobilePhone", SqlDbType.NVarChar) With {.Value = "%" & strMobilePhone.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        ''' <summary>
        ''' The address text is passed unchanged. No format is checked here, so any string,
        ''' including "", reaches the database.
        ''' </summary>
        Friend Shared Function ParamEmail(ByVal strEmail As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@Email"
                .SqlDbType = SqlDbType.NVarChar
                If strEmail Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strEmail
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' Underscores are common in e-mail addresses. "j_smith" becomes "%j[_]smith%", while
        ''' unescaped it would also match "jxsmith", because "_" is a single-character wildcard.
        ''' </summary>
        Friend Shared Function LikeParamEmail(ByVal strEmail As String) As SqlParameter
            Return New SqlParameter("@Email", SqlDbType.NVarChar) With {.Value = "%" & strEmail.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        ''' <summary>
        ''' Same shape as the other string builders. A UserName of Nothing is stored as NULL.
        ''' </summary>
        Friend Shared Function ParamUserName(ByVal strUserName As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@UserName"
                .SqlDbType = SqlDbType.NVarChar
                If strUserName Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strUserName
                End If
            End With
            Return prmParameter
        End Function

        Friend Shared Function LikeParamUserName(ByVal strUserName As String) As SqlParameter
            Return New SqlParameter("@UserName", SqlDbType.NVarChar) With {.Value = "%" & strUserName.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        ''' <summary>
        ''' The string is assigned to the parameter exactly as given, with no transformation in this
        ''' method.
        ''' </summary>
        Friend Shared Function ParamPassword(ByVal strPassword As String) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@Password"
                .SqlDbType = SqlDbType.NVarChar
                If strPassword Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = strPassword
                End If
            End With
            Return prmParameter
        End Function

        Friend Shared Function LikeParamPassword(ByVal strPassword As String) As SqlParameter
            Return New SqlParameter("@Password", SqlDbType.NVarChar) With {.Value = "%" & strPassword.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
        End Function

        ''' <summary>
        ''' Boolean? allows three states. Nothing is sent as NULL, True as 1 and False as 0 in the
        ''' Bit column.
        ''' </summary>
        Friend Shared Function ParamMaster(ByVal blnMaster As Boolean?) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@Master"
                .SqlDbType = SqlDbType.Bit
                If blnMaster Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = blnMaster
                End If
            End With
            Return prmParameter
        End Function

        Friend Shared Function ParamLogged(ByVal blnLogged As Boolean?) As SqlParameter
            Dim prmParameter As New SqlParameter
            With prmParameter
                .ParameterName = "@Logged"
                .SqlDbType = SqlDbType.Bit
                If blnLogged Is Nothing Then
                    .Value = DBNull.Value
                Else
                    .Value = blnLogged
                End If
            End With
            Return prmParameter
        End Function

        ''' <summary>
        ''' The byte array is passed through unchanged. SqlDbType.Timestamp corresponds to SQL
        ''' Server rowversion data, an eight-byte value that the server itself generates.
        ''' </summary>
        Friend Shared Function ParamSSMA_TimeStamp(ByVal abytSSMA_TimeStamp() As Byte) As SqlParameter
            Return New SqlParameter("@SSMA_TimeStamp", SqlDbType.Timestamp) With {.Value = abytSSMA_TimeStamp}
        End Function

#End Region

#Region " Load Combo Boxes "

        ''' <summary>Loads Employees values for a combo box list.</summary>
        ''' <returns>Employees values as a DataTable.</returns>
        Friend Shared Function GetComboBoxList() As DataTable

            ' Runtime error if data retrieval fails
            Try

                ' Only three columns are fetched, so the returned untyped DataTable has just
                ' EmployeeID, FirstName and LastName, typed from the result set. All rows are
                ' returned, including EmployeeID 1, which GetEmployees leaves out.
                Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName] FROM [tblEmployees]"

                ' The nested Using blocks dispose the adapter, command and connection even when
                ' Open or Fill throws. The exception still reaches the Catch, which wraps it with
                ' the method name and keeps it as the inner exception.
                Using cnConnection As New SqlConnection(g_strConnectionString)
                    ' Because the connection is opened here, Fill leaves it open on return rather
                    ' than opening and closing it itself.
                    cnConnection.Open()
                    Using cmCommand As New SqlCommand(strSQL, cnConnection)
                        Using adpAdapter As New SqlDataAdapter(cmCommand)
                            ' Fill a table and return it
                            GetComboBoxList = New DataTable
                            ' The table starts with no columns, so Fill creates them from the
                            ' result schema. The row count that Fill returns is not used.
                            adpAdapter.Fill(GetComboBoxList)
                        End Using
                    End Using
                    cnConnection.Close()
                End Using

            Catch exError As Exception
                ' Runtime error
                Throw New ApplicationException("clsDbtblEmployees.GetComboBoxList: Error retrieving data from table ""tblEmployees"": " & exError.Message, exError)
            End Try

        End Function

#End Region

#Region " Get Employees "

        ''' <summary>Retrieves all records to the table.</summary>
        ''' <returns>Employees values as a clsDttblEmployees.</returns>
        Friend Shared Function GetEmployees() As clsDttblEmployees

            ' Runtime error if data retrieval fails
            Try

                ' The WHERE clause drops the record with EmployeeID 1, so that row never appears
                ' in the typed table. Email, UserName, Password, Logged and SSMA_TimeStamp are not
                ' selected, so those columns get no values from the database.
                Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Master] FROM [tblEmployees] WHERE [EmployeeID] <> 1"

                Using cnConnection As New SqlConnection(g_strConnectionString)
                    cnConnection.Open()
                    Using cmCommand As New SqlCommand(strSQL, cnConnection)
                        Using adpAdapter As New SqlDataAdapter(cmCommand)
                            ' Fill a table and return it
                            GetEmployees = New clsDttblEmployees
                            ' Result columns are matched to the typed table's columns by name
                            ' under the adapter's default mappings, so renaming a selected column
                            ' in the SQL breaks that match.
                            adpAdapter.Fill(GetEmployees)
                        End Using
                    End Using
                    cnConnection.Close()
                End Using

            Catch exError As Exception
                ' Runtime error
                Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & exError.Message, exError)
            End Try

        End Function

#End Region

#Region " Update "

        ''' <summary>Updates a record in the tblEmployees table.</summary>
        Friend Shared Sub Update(ByVal drRow As DataRow)

            ' Runtime error if the update fails
            Try

                ' Every column except EmployeeID and SSMA_TimeStamp is overwritten. The caller's
                ' row must therefore carry current values for all sixteen of them, including
                ' Email, UserName, Password and Logged, which GetEmployees does not load.
                Dim strSQL As String = "UPDATE [tblEmployees] SET [FirstName] = @FirstName, [LastName] = @LastName, [Address] = @Address, [Suburb] = @Suburb, [Post_Code] = @Post_Code, [State] = @State, [Country] = @Country, [DateOfBirth] = @DateOfBirth, [HomePhone] = @HomePhone, [WorkPhone] = @WorkPhone, [MobilePhone] = @MobilePhone, [Email] = @Email, [UserName] = @UserName, [Password] = @Password, [Master] = @Master, [Logged] = @Logged WHERE [EmployeeID] = @EmployeeID"

                Using cnConnection As New SqlConnection(g_strConnectionString)
                    cnConnection.Open()
                    Using cmCommand As New SqlCommand(strSQL, cnConnection)
                        ' Values are read from the row's current version. A row lacking any of
                        ' these column names throws here, before anything is sent to the server,
                        ' and the Catch wraps that error.
                        cmCommand.Parameters.Add("@EmployeeID", SqlDbType.Int).Value = drRow("EmployeeID")
                        cmCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = drRow("FirstName")
                        cmCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = drRow("LastName")
                        cmCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = drRow("Address")
                        cmCommand.Parameters.Add("@Suburb", SqlDbType.NVarChar).Value = drRow("Suburb")
                        cmCommand.Parameters.Add("@Post_Code", SqlDbType.NVarChar).Value = drRow("Post_Code")
                        cmCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = drRow("State")
                        cmCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = drRow("Country")
                        ' DBNull values already in the row pass straight through as SQL NULL, so
                        ' no Nothing-to-DBNull mapping like the Param builders' is needed here.
                        cmCommand.Parameters.Add("@DateOfBirth", SqlDbType.DateTime2).Value = drRow("DateOfBirth")
                        cmCommand.Parameters.Add("@HomePhone", SqlDbType.NVarChar).Value = drRow("HomePhone")
                        cmCommand.Parameters.Add("@WorkPhone", SqlDbType.NVarChar).Value = drRow("WorkPhone")
                        cmCommand.Parameters.Add("@MobilePhone", SqlDbType.NVarChar).Value = drRow("MobilePhone")
                        cmCommand.Parameters.Add("@Email", SqlDbType.NVarChar).Value = drRow("Email")
                        cmCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = drRow("UserName")
                        cmCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = drRow("Password")
                        cmCommand.Parameters.Add("@Master", SqlDbType.Bit).Value = drRow("Master")
                        cmCommand.Parameters.Add("@Logged", SqlDbType.Bit).Value = drRow("Logged")
                        ' The affected-row count is discarded. If no record has the given
                        ' EmployeeID, the statement changes nothing and the method returns
                        ' normally.
                        cmCommand.ExecuteNonQuery()
                    End Using
                    cnConnection.Close()
                End Using

            Catch exError As Exception
                ' Runtime error
                Throw New ApplicationException("clsDbtblEmployees.Update: Error updating record in table ""tblEmployees"": " & exError.Message, exError)
            End Try

        End Sub

#End Region

    Partial Friend Class clsDttblEmployees : Inherits TypedTableBase(Of clsDrtblEmployees)

#Region " Column variables "

        ''' <summary>
        ''' Each field backs the matching read-only column property below. It holds the DataColumn
        ''' object itself, so callers can index rows by column rather than by name.
        ''' </summary>
        Private m_dcEmployeeID As DataColumn
        Private m_dcFirstName As DataColumn
        Private m_dcLastName As DataColumn
        Private m_dcAddress As DataColumn
        Private m_dcSuburb As DataColumn
        Private m_dcPost_Code As DataColumn
        Private m_dcState As DataColumn
        Private m_dcCountry As DataColumn
        Private m_dcDateOfBirth As DataColumn
        Private m_dcHomePhone As DataColumn
        Private m_dcWorkPhone As DataColumn
        Private m_dcMobilePhone As DataColumn
        Private m_dcEmail As DataColumn
        Private m_dcUserName As DataColumn
        Private m_dcPassword As DataColumn
        Private m_dcMaster As DataColumn
        Private m_dcLogged As DataColumn
        Private m_dcSSMA_TimeStamp As DataColumn

#End Region

        ''' <summary>Initialises a new instance of the table.</summary>
        Public Sub New()
            MyBase.New()
            ' The table name is fixed here, whereas the copy constructor takes it from the source
            ' table.
            Me.TableName = "tblEmployees"
            ' InitClass runs between BeginInit and EndInit, which keeps the table in its
            ' initialising state while that setup is carried out.
            Me.BeginInit()
            InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>Initialises a new instance of the table to match an existing one.</summary>
        Friend Sub New(ByVal table As DataTable)
            ' Only table-level settings are copied from the source; its columns and rows are not.
            MyBase.New()
            Me.TableName = table.TableName
            ' Each comparison dereferences table.DataSet, so a source table that belongs to no
            ' DataSet throws a NullReferenceException. A setting equal to the DataSet's is left
            ' unset, so this table inherits it once it joins a DataSet.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names, for example "en-AU" against "en-US".
            ' The locale is copied only when those names differ.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Unlike the three settings above, Prefix and MinimumCapacity are copied whatever the
            ' DataSet holds.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>Initialises a new instance of the table from serialised data.</summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' The base constructor restores the table from the serialisation stream first, and
            ' InitVars then runs against that restored table.
            MyBase.New(info, context)
            InitVars()
        End Sub

#Region " Column properties "

        ''' <summary>Gets the EmployeeID column.</summary>
        Public ReadOnly Property EmployeeIDColumn() As DataColumn
            Get
                Return Me.m_dcEmployeeID
            End Get
        End Property

        ''' <summary>Gets the FirstName column.</summary>
        Public ReadOnly Property FirstNameColumn() As DataColumn
            Get
                Return Me.m_dcFirstName
            End Get
        End Property

        ''' <summary>Gets the LastName column.</summary>
        Public ReadOnly Property LastNameColumn() As DataColumn
            Get
                Return Me.m_dcLastName
            End Get
        End Property

        ''' <summary>Gets the Address column.</summary>
        Public ReadOnly Property AddressColumn() As DataColumn
            Get
                Return Me.m_dcAddress
            End Get
        End Property

        ''' <summary>Gets the Suburb column.</summary>
        Public ReadOnly Property SuburbColumn() As DataColumn
            Get
                Return Me.m_dcSuburb
            End Get
        End Property

        ''' <summary>Gets the Post_Code column.</summary>
        Public ReadOnly Property Post_CodeColumn() As DataColumn
            Get
                Return Me.m_dcPost_Code
            End Get
        End Property

        ''' <summary>Gets the State column.</summary>
        Public ReadOnly Property StateColumn() As DataColumn
            Get
                Return Me.m_dcState
            End Get
        End Property

        ''' <summary>Gets the Country column.</summary>
        Public ReadOnly Property CountryColumn() As DataColumn
            Get
                Return Me.m_dcCountry
            End Get
        End Property

        ''' <summary>Gets the DateOfBirth column.</summary>
        Public ReadOnly Property DateOfBirthColumn() As DataColumn
            Get
                Return Me.m_dcDateOfBirth
            End Get
        End Property

        ''' <summary>Gets the HomePhone column.</summary>
        Public ReadOnly Property HomePhoneColumn() As DataColumn
            Get
                Return Me.m_dcHomePhone
            End Get
        End Property

        ''' <summary>Gets the WorkPhone column.</summary>
        Public ReadOnly Property WorkPhoneColumn() As DataColumn
            Get
                Return Me.m_dcWorkPhone
            End Get
        End Property

        ''' <summary>Gets the MobilePhone column.</summary>
        Public ReadOnly Property MobilePhoneColumn() As DataColumn
            Get
                Return Me.m_dcMobilePhone
            End Get
        End Property

        ''' <summary>Gets the Email column.</summary>
        Public ReadOnly Property EmailColumn() As DataColumn
            Get
                Return Me.m_dcEmail
            End Get
        End Property

        ''' <summary>Gets the UserName column.</summary>
        Public ReadOnly Property UserNameColumn() As DataColumn
            Get
                Return Me.m_dcUserName
            End Get
        End Property

        ''' <summary>Gets the Password column.</summary>
        Public ReadOnly Property PasswordColumn() As DataColumn
            Get
                Return Me.m_dcPassword
            End Get
        End Property

        ''' <summary>Gets the Master column.</summary>
        Public ReadOnly Property MasterColumn() As DataColumn
            Get
                Return Me.m_dcMaster
            End Get
        End Property

        ''' <summary>Gets the Logged column.</summary>
        Public ReadOnly Property LoggedColumn() As DataColumn
            Get
                Return Me.m_dcLogged
            End Get
        End Property

        ''' <summary>Gets the SSMA_TimeStamp column.</summary>
        Public ReadOnly Property SSMA_TimeStampColumn() As DataColumn
            Get
                Return Me.m_dcSSMA_TimeStamp
            End Get
        End Property

#End Region

#Region " Rows "

        ''' <summary>Gets the number of records in the tblEmployees table.</summary>
        Public ReadOnly Property Count() As Integer
            Get
                ' Reads Rows.Count, so an empty table gives 0, including one that GetEmployees
                ' filled from a result with no rows.
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>Gets a specific record from the tblEmployees table.</summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblEmployees
            Get
                ' An index outside 0 to Count - 1 raises an exception from Rows. The cast assumes
                ' every row held by this table is a clsDrtblEmployees.
                Return CType(Me.Rows(index), clsDrtblEmployees)
            End Get
        End Property

#Region " Row events "

        Public Event tblEmployeesRowChanging As tblEmployeesRowChangeEventHandler
        Public Event tblEmployeesRowChanged As tblEmployeesRowChangeEventHandler
        Public Event tblEmployeesRowDeleting As tblEmployeesRowChangeEventHandler
        Public Event tblEmployeesRowDeleted As tblEmployeesRowChangeEventHandler

#End Region

        ''' <summary>Adds a "tblEmployees" record to the table.</summary>
        Public Sub AddtblEmployeesRow(ByVal row As clsDrtblEmployees)

            ' Rows.Add throws if the row already belongs to this or another table, so pass a row
            ' created from this table with NewRow.
            Me.Rows.Add(row)

        End Sub

        ''' <summary>Creates a "tblEmployees" record and adds it to the table.</summary>
        Public Function AddtblEmployeesRow(ByVal EmployeeID As Integer, ByVal FirstName As String, ByVal LastName As String, ByVal Address As String, ByVal Suburb As String, ByVal Post_Code As String, ByVal State As String, ByVal Country As String, ByVal DateOfBirth As Date, ByVal HomePhone As String, ByVal WorkPhone As String, ByVal MobilePhone As String, ByVal Email As String, ByVal UserName As String, ByVal Password As String, ByVal Master As Boolean, ByVal Logged As Boolean) As clsDrtblEmployees

            ' The cast relies on NewRow producing clsDrtblEmployees rows for this table. The row
            ' stays detached until Rows.Add.
            Dim row As clsDrtblEmployees = CType(Me.NewRow, clsDrtblEmployees)

            ' Values are positional, so the array order must match the table's column order: 18
            ' values for 18 columns, ending with an empty byte array for SSMA_TimeStamp.
            ' DateOfBirth, Master and Logged are non-nullable parameters, so this overload cannot
            ' store NULL in those columns.
            Dim columnValuesArray() As Object = New Object() {EmployeeID, FirstName, LastName, Address, Suburb, Post_Code, State, Country, DateOfBirth, HomePhone, WorkPhone, MobilePhone, Email, UserName, Password, Master, Logged, New Byte() {}}
            ' Assigning ItemArray checks each value against its column's type, so an out-of-order
            ' argument of the wrong type throws here. Two swapped string arguments would not be
            ' caught.
            row.ItemArray = columnValuesArray
            Me.Rows.Add(row)
            Return row

        End Function

#End Region

        ''' <summary>Creates an exact duplicate of a table, including its design.</summary>
        Public Overrides Function Clone() As DataTable

            ' DataTable.Clone builds the copy through CreateInstance, which is why the cast to
            ' clsDttblEmployees succeeds. The copy gets the structure but no rows.
            Dim cln As clsDttblEmployees = CType(MyBase.Clone, clsDttblEmployees)
            ' InitVars runs on the copy, not on Me, so its setup applies to the new table's own
            ' columns.
            cln.InitVars()
            Return cln

        End Function

        ''' <summary>Creates a new instance of the table.</summary>
        Protected Overrides Function CreateInstance() As DataTable

            ' Overriding CreateInstance makes framework methods that create an empty table of the
            ' same type, such as Clone, return this typed class instead of a plain DataTable.
            Return New clsDttblEmployees()

        End Function

    End Class
End Class
