' Holds a strongly typed employee table, its typed row and its row-change event arguments, all
' nested in one outer class. The table builds its 18 columns in InitClass, or binds its column
' fields by name in InitVars, and those fields are what every row property reads and writes.
' NewRowFromBuilder makes every row the table creates a clsDrtblEmployees, which is why the row
' casts in NewtblEmployeesRow and in the four event overrides succeed. Each nullable row value
' comes with a typed getter and setter plus an IsXNull check and a SetXNull helper, and callers
' must check IsXNull before reading. Each base row event is passed on as a typed event that
' carries a clsDttblEmployeesRowChangeEventArgs.
Partial Friend NotInheritable Class clsDbtblEmployees

#Region "Typed datatable"

    Partial Friend Class clsDttblEmployees
        Inherits Global.System.Data.TypedTableBase(Of clsDrtblEmployees)

        ''' <summary>
        ''' Binds each column field to a column that is already in the Columns collection, looking
        ''' it up by name instead of creating it. The names must match the ones InitClass gives. An
        ''' unmatched name returns Nothing from the collection indexer, so the field would stay
        ''' Nothing and any row property that uses it would fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcEmployeeID = MyBase.Columns("EmployeeID")
            Me.m_dcFirstName = MyBase.Columns("FirstName")
            Me.m_dcLastName = MyBase.Columns("LastName")
            Me.m_dcAddress = MyBase.Columns("Address")
            Me.m_dcSuburb = MyBase.Columns("Suburb")
            Me.m_dcPost_Code = MyBase.Columns("Post_Code")
            Me.m_dcState = MyBase.Columns("State")
            Me.m_dcCountry = MyBase.Columns("Country")
            Me.m_dcDateOfBirth = MyBase.Columns("DateOfBirth")
            Me.m_dcHomePhone = MyBase.Columns("HomePhone")
            Me.m_dcWorkPhone = MyBase.Columns("WorkPhone")
            Me.m_dcMobilePhone = MyBase.Columns("MobilePhone")
            Me.m_dcEmail = MyBase.Columns("Email")
            Me.m_dcUserName = MyBase.Columns("UserName")
            Me.m_dcPassword = MyBase.Columns("Password")
            Me.m_dcMaster = MyBase.Columns("Master")
            Me.m_dcLogged = MyBase.Columns("Logged")
            Me.m_dcSSMA_TimeStamp = MyBase.Columns("SSMA_TimeStamp")
        End Sub

        ''' <summary>
        ''' Creates the schema from scratch. Columns are added in this order, so EmployeeID is
        ''' ordinal 0 and SSMA_TimeStamp is ordinal 17, 18 columns in all. The Nothing expression
        ''' makes each column a stored value rather than a computed one. MappingType.Element writes
        ''' each column as a child element when the table is serialized to XML.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcEmployeeID = New Global.System.Data.DataColumn("EmployeeID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            ' EmployeeID is one of only two columns that reject DBNull. Adding a row to Rows
            ' without assigning it fails, because the column has no default value.
            Me.m_dcEmployeeID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcEmployeeID)
            Me.m_dcFirstName = New Global.System.Data.DataColumn("FirstName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcFirstName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFirstName)
            Me.m_dcLastName = New Global.System.Data.DataColumn("LastName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcLastName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcLastName)
            Me.m_dcAddress = New Global.System.Data.DataColumn("Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcAddress.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcAddress)
            Me.m_dcSuburb = New Global.System.Data.DataColumn("Suburb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSuburb.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcSuburb)
            Me.m_dcPost_Code = New Global.System.Data.DataColumn("Post_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPost_Code.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPost_Code)
            Me.m_dcState = New Global.System.Data.DataColumn("State", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcState.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcState)
            Me.m_dcCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcCountry.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCountry)
            ' DateOfBirth is the only Date column. Its row getter therefore has to turn DBNull
            ' into an exception, because Date cannot hold a null.
            Me.m_dcDateOfBirth = New Global.System.Data.DataColumn("DateOfBirth", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcDateOfBirth.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcDateOfBirth)
            Me.m_dcHomePhone = New Global.System.Data.DataColumn("HomePhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcHomePhone.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcHomePhone)
            Me.m_dcWorkPhone = New Global.System.Data.DataColumn("WorkPhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcWorkPhone.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWorkPhone)
            Me.m_dcMobilePhone = New Global.System.Data.DataColumn("MobilePhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcMobilePhone.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcMobilePhone)
            Me.m_dcEmail = New Global.System.Data.DataColumn("Email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcEmail.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcEmail)
            Me.m_dcUserName = New Global.System.Data.DataColumn("UserName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcUserName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcUserName)
            Me.m_dcPassword = New Global.System.Data.DataColumn("Password", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPassword.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPassword)
            ' Master and Logged are Boolean columns that still allow DBNull. This gives them three
            ' states: True, False and unset. The unset state can only be detected with
            ' IsMasterNull or IsLoggedNull.
            Me.m_dcMaster = New Global.System.Data.DataColumn("Master", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcMaster.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcMaster)
            Me.m_dcLogged = New Global.System.Data.DataColumn("Logged", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcLogged.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcLogged)
            Me.m_dcSSMA_TimeStamp = New Global.System.Data.DataColumn("SSMA_TimeStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            ' SSMA_TimeStamp also rejects DBNull. Together with EmployeeID, these are the only
            ' non-nullable columns, so a new row needs both set before it can be added.
            Me.m_dcSSMA_TimeStamp.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcSSMA_TimeStamp)
        End Sub

        ''' <summary>
        ''' NewRow routes through NewRowFromBuilder, so the cast always gets a clsDrtblEmployees.
        ''' The row is detached and holds default values until the caller adds it to Rows.
        ''' </summary>
        Public Function NewtblEmployeesRow() As clsDrtblEmployees
            Return CType(Me.NewRow,clsDrtblEmployees)
        End Function

        ''' <summary>
        ''' The DataTable calls this factory for every row it materialises, whether the row comes
        ''' from NewRow, a load or a merge. This is what guarantees the typed casts in the event
        ''' overrides and in NewtblEmployeesRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New clsDrtblEmployees(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to use when it allocates row arrays, so arrays it
        ''' hands out hold clsDrtblEmployees instances. This must stay in step with
        ''' NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrtblEmployees)
        End Function

        ''' <summary>
        ''' Base handlers run first, then the typed event fires. For example, after an edit to
        ''' FirstName is committed, RowChanged subscribers see the change before
        ''' tblEmployeesRowChanged subscribers do. Both see the same Action value.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tblEmployeesRowChanged(Me, New clsDttblEmployeesRowChangeEventArgs(CType(e.Row,clsDrtblEmployees), e.Action))
        End Sub

        ''' <summary>
        ''' Fires before the change is applied. The base call comes first, so an exception thrown by
        ''' a base RowChanging handler stops the typed event from being raised.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tblEmployeesRowChanging(Me, New clsDttblEmployeesRowChangeEventArgs(CType(e.Row,clsDrtblEmployees), e.Action))
        End Sub

        ''' <summary>
        ''' The row is already marked deleted when this fires. Reading its current column values
        ''' through the typed properties at this point raises an exception from DataRow.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tblEmployeesRowDeleted(Me, New clsDttblEmployeesRowChangeEventArgs(CType(e.Row,clsDrtblEmployees), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before deletion, while the row's current values are still readable. This is where
        ''' subscribers can inspect the row that is about to go.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tblEmployeesRowDeleting(Me, New clsDttblEmployeesRowChangeEventArgs(CType(e.Row,clsDrtblEmployees), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely, the same as Delete followed by
        ''' AcceptChanges. This leaves no Deleted row behind for a data adapter to turn into a
        ''' database delete. Use Delete on the row when the removal must be sent back.
        ''' </summary>
        Public Sub RemovetblEmployeesRow(ByVal row As clsDrtblEmployees)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Signature shared by the four typed row events. The sender is the table and the arguments
        ''' wrap the typed row and the DataRowAction.
        ''' </summary>
        Public Delegate Sub tblEmployeesRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblEmployeesRowChangeEventArgs)
        
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Friend Class clsDrtblEmployees
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Cached typed reference to the owning table. Every property uses it to reach the column
        ''' objects, so no property has to cast Me.Table on each access.
        ''' </summary>
        Private m_dttblEmployees As clsDttblEmployees

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table. This cast succeeds because
            ' NewRowFromBuilder is the only path shown that constructs these rows.
            Me.m_dttblEmployees = CType(Me.Table, clsDttblEmployees)
        End Sub

        Public Property EmployeeID() As Integer
            Get
                ' There is no Try here because the column rejects DBNull once the row is in the
                ' table. On a detached new row whose ID was never set, though, the cast of DBNull
                ' raises a plain InvalidCastException.
                Return CType(Me(Me.m_dttblEmployees.EmployeeIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblEmployees.EmployeeIDColumn) = value
            End Set
        End Property

        Public Property FirstName() As String
            Get
                ' Reading a DBNull cell makes the String cast throw InvalidCastException. That
                ' error is rethrown as StrongTypingException with the original kept as the inner
                ' exception. Every nullable getter below follows this same pattern, so callers
                ' should test IsFirstNameNull first.
                Try
                    Return CType(Me(Me.m_dttblEmployees.FirstNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirstName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigns through the DataRow indexer, which raises RowChanging and RowChanged,
                ' unless the row is inside BeginEdit, in which case the events wait until EndEdit.
                Me(Me.m_dttblEmployees.FirstNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True only for DBNull. An empty string counts as a stored value and returns
        ''' False.
        ''' </summary>
        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            ' Stores Convert.DBNull, which is the same value as DBNull.Value. After this call the
            ' FirstName getter throws until a new value is assigned.
            Me(Me.m_dttblEmployees.FirstNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.LastNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.m_dttblEmployees.LastNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Address() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.AddressColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Address' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.AddressColumn) = value
            End Set
        End Property

        Public Function IsAddressNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.AddressColumn)
        End Function

        Public Sub SetAddressNull()
            Me(Me.m_dttblEmployees.AddressColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Suburb() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.SuburbColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Suburb' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.SuburbColumn) = value
            End Set
        End Property

        Public Function IsSuburbNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.SuburbColumn)
        End Function

        Public Sub SetSuburbNull()
            Me(Me.m_dttblEmployees.SuburbColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Post_Code() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.Post_CodeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Post_Code' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.Post_CodeColumn) = value
            End Set
        End Property

        Public Function IsPost_CodeNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.Post_CodeColumn)
        End Function

        Public Sub SetPost_CodeNull()
            Me(Me.m_dttblEmployees.Post_CodeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property State() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.StateColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'State' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.StateColumn) = value
            End Set
        End Property

        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.StateColumn)
        End Function

        Public Sub SetStateNull()
            Me(Me.m_dttblEmployees.StateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Country() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.CountryColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Country' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.CountryColumn) = value
            End Set
        End Property

        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.CountryColumn)
        End Function

        Public Sub SetCountryNull()
            Me(Me.m_dttblEmployees.CountryColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property DateOfBirth() As Date
            Get
                Try
                    ' Date is a value type, so a DBNull cell cannot be cast to it. For example, a
                    ' row loaded with no birth date makes this line throw, and the error surfaces
                    ' as StrongTypingException. Callers need IsDateOfBirthNull to tell a missing
                    ' date apart from a real one.
                    Return CType(Me(Me.m_dttblEmployees.DateOfBirthColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateOfBirth' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.m_dttblEmployees.DateOfBirthColumn) = value
            End Set
        End Property

        Public Function IsDateOfBirthNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.DateOfBirthColumn)
        End Function

        Public Sub SetDateOfBirthNull()
            Me(Me.m_dttblEmployees.DateOfBirthColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property HomePhone() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.HomePhoneColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HomePhone' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.HomePhoneColumn) = value
            End Set
        End Property

        Public Function IsHomePhoneNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.HomePhoneColumn)
        End Function

        Public Sub SetHomePhoneNull()
            Me(Me.m_dttblEmployees.HomePhoneColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property WorkPhone() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.WorkPhoneColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WorkPhone' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.WorkPhoneColumn) = value
            End Set
        End Property

        Public Function IsWorkPhoneNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.WorkPhoneColumn)
        End Function

        Public Sub SetWorkPhoneNull()
            Me(Me.m_dttblEmployees.WorkPhoneColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property MobilePhone() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.MobilePhoneColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MobilePhone' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.MobilePhoneColumn) = value
            End Set
        End Property

        Public Function IsMobilePhoneNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.MobilePhoneColumn)
        End Function

        Public Sub SetMobilePhoneNull()
            Me(Me.m_dttblEmployees.MobilePhoneColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Email() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.EmailColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Email' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.EmailColumn) = value
            End Set
        End Property

        Public Function IsEmailNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.EmailColumn)
        End Function

        Public Sub SetEmailNull()
            Me(Me.m_dttblEmployees.EmailColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property UserName() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.UserNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.UserNameColumn) = value
            End Set
        End Property

        Public Function IsUserNameNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.UserNameColumn)
        End Function

        Public Sub SetUserNameNull()
            Me(Me.m_dttblEmployees.UserNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Password() As String
            Get
                Try
                    Return CType(Me(Me.m_dttblEmployees.PasswordColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Password' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblEmployees.PasswordColumn) = value
            End Set
        End Property

        Public Function IsPasswordNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.PasswordColumn)
        End Function

        Public Sub SetPasswordNull()
            Me(Me.m_dttblEmployees.PasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Master() As Boolean
            Get
                Try
                    ' Reading an unset flag throws rather than returning False. A row whose Master
                    ' cell is DBNull has IsMasterNull = True, and this getter raises
                    ' StrongTypingException, so treat the null case explicitly.
                    Return CType(Me(Me.m_dttblEmployees.MasterColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Master' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dttblEmployees.MasterColumn) = value
            End Set
        End Property

        Public Function IsMasterNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.MasterColumn)
        End Function

        Public Sub SetMasterNull()
            Me(Me.m_dttblEmployees.MasterColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Logged() As Boolean
            Get
                Try
                    ' Works the same way as Master. A DBNull Logged value is neither True nor
                    ' False here and surfaces as StrongTypingException.
                    Return CType(Me(Me.m_dttblEmployees.LoggedColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Logged' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dttblEmployees.LoggedColumn) = value
            End Set
        End Property

        Public Function IsLoggedNull() As Boolean
            Return Me.IsNull(Me.m_dttblEmployees.LoggedColumn)
        End Function

        Public Sub SetLoggedNull()
            Me(Me.m_dttblEmployees.LoggedColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Unlike the other columns, this one has no IsNull or SetNull helper, because the column
        ''' rejects DBNull.
        ''' </summary>
        Public Property SSMA_TimeStamp() As Byte()
            Get
                ' There is no Try wrapper, so a DBNull here, which is only possible on a detached
                ' row, escapes as a raw InvalidCastException and not as StrongTypingException.
                Return CType(Me(Me.m_dttblEmployees.SSMA_TimeStampColumn), Byte())
            End Get
            Set(ByVal value As Byte())
                Me(Me.m_dttblEmployees.SSMA_TimeStampColumn) = value
            End Set
        End Property

    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDttblEmployeesRowChangeEventArgs
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' The row and the action are captured once in the constructor and exposed only through
        ''' read-only properties, so handlers cannot redirect an event to another row.
        ''' </summary>
        Private eventRow As clsDrtblEmployees

        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' Built by the table's four event overrides from the base event's row, cast to the typed
        ''' row, and its DataRowAction. The Action value is what tells handlers whether the event
        ''' was an add, a change, a delete or a commit.
        ''' </summary>
        Public Sub New(ByVal row As clsDrtblEmployees, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' This is the same row instance that belongs to the table, not a snapshot. During a
        ''' Deleted event its current values cannot be read.
        ''' </summary>
        Public ReadOnly Property Row() As clsDrtblEmployees
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Passed through unchanged from the base DataRowChangeEventArgs. For example, a row added
        ''' to Rows arrives with DataRowAction.Add.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

#End Region

End Class
