Option Strict Off
Option Explicit On

Partial Friend NotInheritable Class clsDbtblRegistration
    
    Friend Class clsDttblRegistration
        Inherits Global.System.Data.TypedTableBase(Of clsDrtblRegistration)
        
        Private m_dcTitle As Global.System.Data.DataColumn
        
        Private m_dcFirstName As Global.System.Data.DataColumn
        
        Private m_dcLastName As Global.System.Data.DataColumn
        
        Private m_dcCompany As Global.System.Data.DataColumn
        
        Private m_dcAddress As Global.System.Data.DataColumn
        
        Private m_dcSuburb As Global.System.Data.DataColumn
        
        Private m_dcState As Global.System.Data.DataColumn
        
        Private m_dcCountry As Global.System.Data.DataColumn
        
        Private m_dcPostcode As Global.System.Data.DataColumn
        
        Private m_dcTel As Global.System.Data.DataColumn
        
        Private m_dcFax As Global.System.Data.DataColumn
        
        Private m_dcEmail As Global.System.Data.DataColumn
        
        Private m_dcNote As Global.System.Data.DataColumn
        
        Private m_dcTax As Global.System.Data.DataColumn
        
        Private m_dcPassword As Global.System.Data.DataColumn
        
        Private m_dcExpired As Global.System.Data.DataColumn
        
        Private m_dcSnapshotPassword As Global.System.Data.DataColumn
        
        Private m_dcSSMA_TimeStamp As Global.System.Data.DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "tblRegistration"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        Public ReadOnly Property TitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcTitle
            End Get
        End Property
        
        Public ReadOnly Property FirstNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcFirstName
            End Get
        End Property
        
        Public ReadOnly Property LastNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcLastName
            End Get
        End Property
        
        Public ReadOnly Property CompanyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcCompany
            End Get
        End Property
        
        Public ReadOnly Property AddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcAddress
            End Get
        End Property
        
        Public ReadOnly Property SuburbColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcSuburb
            End Get
        End Property
        
        Public ReadOnly Property StateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcState
            End Get
        End Property
        
        Public ReadOnly Property CountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcCountry
            End Get
        End Property
        
        Public ReadOnly Property PostcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcPostcode
            End Get
        End Property
        
        Public ReadOnly Property TelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcTel
            End Get
        End Property
        
        Public ReadOnly Property FaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcFax
            End Get
        End Property
        
        Public ReadOnly Property EmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcEmail
            End Get
        End Property
        
        Public ReadOnly Property NoteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcNote
            End Get
        End Property
        
        Public ReadOnly Property TaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcTax
            End Get
        End Property
        
        Public ReadOnly Property PasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcPassword
            End Get
        End Property
        
        Public ReadOnly Property ExpiredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcExpired
            End Get
        End Property
        
        Public ReadOnly Property SnapshotPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcSnapshotPassword
            End Get
        End Property
        
        Public ReadOnly Property SSMA_TimeStampColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcSSMA_TimeStamp
            End Get
        End Property
        
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrtblRegistration
            Get
                Return CType(Me.Rows(index),clsDrtblRegistration)
            End Get
        End Property
        
        Public Event tblRegistrationRowChanging As tblRegistrationRowChangeEventHandler
        
        Public Event tblRegistrationRowChanged As tblRegistrationRowChangeEventHandler
        
        Public Event tblRegistrationRowDeleting As tblRegistrationRowChangeEventHandler
        
        Public Event tblRegistrationRowDeleted As tblRegistrationRowChangeEventHandler
        
        Public Overloads Sub AddtblRegistrationRow(ByVal row As clsDrtblRegistration)
            Me.Rows.Add(row)
        End Sub
        
        Public Overloads Function AddtblRegistrationRow( _
                    ByVal Title As String,  _
                    ByVal FirstName As String,  _
                    ByVal LastName As String,  _
                    ByVal Company As String,  _
                    ByVal Address As String,  _
                    ByVal Suburb As String,  _
                    ByVal State As String,  _
                    ByVal Country As String,  _
                    ByVal Postcode As String,  _
                    ByVal Tel As String,  _
                    ByVal Fax As String,  _
                    ByVal Email As String,  _
                    ByVal Note As String,  _
                    ByVal Tax As Single,  _
                    ByVal Password As String,  _
                    ByVal Expired As Boolean,  _
                    ByVal SnapshotPassword As String) As clsDrtblRegistration
            Dim rowtblRegistrationRow As clsDrtblRegistration = CType(Me.NewRow,clsDrtblRegistration)
            Dim columnValuesArray() As Object = New Object() {Title, FirstName, LastName, Company, Address, Suburb, State, Country, Postcode, Tel, Fax, Email, Note, Tax, Password, Expired, SnapshotPassword}
            rowtblRegistrationRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblRegistrationRow)
            Return rowtblRegistrationRow
        End Function
        
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As clsDttblRegistration = CType(MyBase.Clone,clsDttblRegistration)
            cln.InitVars
            Return cln
        End Function
        
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New clsDttblRegistration()
        End Function
        
        Friend Sub InitVars()
            Me.m_dcTitle = MyBase.Columns("Title")
            Me.m_dcFirstName = MyBase.Columns("FirstName")
            Me.m_dcLastName = MyBase.Columns("LastName")
            Me.m_dcCompany = MyBase.Columns("Company")
            Me.m_dcAddress = MyBase.Columns("Address")
            Me.m_dcSuburb = MyBase.Columns("Suburb")
            Me.m_dcState = MyBase.Columns("State")
            Me.m_dcCountry = MyBase.Columns("Country")
            Me.m_dcPostcode = MyBase.Columns("Postcode")
            Me.m_dcTel = MyBase.Columns("Tel")
            Me.m_dcFax = MyBase.Columns("Fax")
            Me.m_dcEmail = MyBase.Columns("Email")
            Me.m_dcNote = MyBase.Columns("Note")
            Me.m_dcTax = MyBase.Columns("Tax")
            Me.m_dcPassword = MyBase.Columns("Password")
            Me.m_dcExpired = MyBase.Columns("Expired")
            Me.m_dcSnapshotPassword = MyBase.Columns("SnapshotPassword")
            Me.m_dcSSMA_TimeStamp = MyBase.Columns("SSMA_TimeStamp")
        End Sub
        
        Private Sub InitClass()
            Me.m_dcTitle = New Global.System.Data.DataColumn("Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcTitle.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcTitle)
            Me.m_dcFirstName = New Global.System.Data.DataColumn("FirstName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcFirstName.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcFirstName)
            Me.m_dcLastName = New Global.System.Data.DataColumn("LastName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcLastName.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcLastName)
            Me.m_dcCompany = New Global.System.Data.DataColumn("Company", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcCompany.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcCompany)
            Me.m_dcAddress = New Global.System.Data.DataColumn("Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcAddress.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcAddress)
            Me.m_dcSuburb = New Global.System.Data.DataColumn("Suburb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSuburb.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcSuburb)
            Me.m_dcState = New Global.System.Data.DataColumn("State", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcState.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcState)
            Me.m_dcCountry = New Global.System.Data.DataColumn("Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcCountry.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcCountry)
            Me.m_dcPostcode = New Global.System.Data.DataColumn("Postcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPostcode.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcPostcode)
            Me.m_dcTel = New Global.System.Data.DataColumn("Tel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcTel.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcTel)
            Me.m_dcFax = New Global.System.Data.DataColumn("Fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcFax.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcFax)
            Me.m_dcEmail = New Global.System.Data.DataColumn("Email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcEmail.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcEmail)
            Me.m_dcNote = New Global.System.Data.DataColumn("Note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcNote.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcNote)
            Me.m_dcTax = New Global.System.Data.DataColumn("Tax", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcTax.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcTax)
            Me.m_dcPassword = New Global.System.Data.DataColumn("Password", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPassword.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcPassword)
            Me.m_dcExpired = New Global.System.Data.DataColumn("Expired", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcExpired.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcExpired)
            Me.m_dcSnapshotPassword = New Global.System.Data.DataColumn("SnapshotPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSnapshotPassword.AllowDBNull = true
            MyBase.Columns.Add(Me.m_dcSnapshotPassword)
            Me.m_dcSSMA_TimeStamp = New Global.System.Data.DataColumn("SSMA_TimeStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcSSMA_TimeStamp.AllowDBNull = false
            MyBase.Columns.Add(Me.m_dcSSMA_TimeStamp)
        End Sub
        
        Public Function NewtblRegistrationRow() As clsDrtblRegistration
            Return CType(Me.NewRow,clsDrtblRegistration)
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New clsDrtblRegistration(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrtblRegistration)
        End Function
        
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblRegistrationRowChangedEvent) Is Nothing) Then
                RaiseEvent tblRegistrationRowChanged(Me, New clsDttblRegistrationRowChangeEventArgs(CType(e.Row,clsDrtblRegistration), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblRegistrationRowChangingEvent) Is Nothing) Then
                RaiseEvent tblRegistrationRowChanging(Me, New clsDttblRegistrationRowChangeEventArgs(CType(e.Row,clsDrtblRegistration), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblRegistrationRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblRegistrationRowDeleted(Me, New clsDttblRegistrationRowChangeEventArgs(CType(e.Row,clsDrtblRegistration), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblRegistrationRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblRegistrationRowDeleting(Me, New clsDttblRegistrationRowChangeEventArgs(CType(e.Row,clsDrtblRegistration), e.Action))
            End If
        End Sub
        
        Public Sub RemovetblRegistrationRow(ByVal row As clsDrtblRegistration)
            Me.Rows.Remove(row)
        End Sub
        
        Public Delegate Sub tblRegistrationRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblRegistrationRowChangeEventArgs)
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Friend Class clsDrtblRegistration
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.m_dttblRegistration = CType(Me.Table,clsDttblRegistration)
        End Sub
        
        Public Property Title() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Title' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.TitleColumn) = value
            End Set
        End Property
        
        Public Function IsTitleNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.TitleColumn)
        End Function
        
        Public Sub SetTitleNull()
            Me(Me.m_dttblRegistration.TitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FirstName() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.FirstNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirstName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.FirstNameColumn) = value
            End Set
        End Property
        
        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.FirstNameColumn)
        End Function
        
        Public Sub SetFirstNameNull()
            Me(Me.m_dttblRegistration.FirstNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property LastName() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.LastNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.LastNameColumn) = value
            End Set
        End Property
        
        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.LastNameColumn)
        End Function
        
        Public Sub SetLastNameNull()
            Me(Me.m_dttblRegistration.LastNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Company() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.CompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.CompanyColumn) = value
            End Set
        End Property
        
        Public Function IsCompanyNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.CompanyColumn)
        End Function
        
        Public Sub SetCompanyNull()
            Me(Me.m_dttblRegistration.CompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Address() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Address' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.AddressColumn) = value
            End Set
        End Property
        
        Public Function IsAddressNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.AddressColumn)
        End Function
        
        Public Sub SetAddressNull()
            Me(Me.m_dttblRegistration.AddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Suburb() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.SuburbColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Suburb' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.SuburbColumn) = value
            End Set
        End Property
        
        Public Function IsSuburbNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.SuburbColumn)
        End Function
        
        Public Sub SetSuburbNull()
            Me(Me.m_dttblRegistration.SuburbColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property State() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.StateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'State' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.StateColumn) = value
            End Set
        End Property
        
        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.StateColumn)
        End Function
        
        Public Sub SetStateNull()
            Me(Me.m_dttblRegistration.StateColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Country() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.CountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Country' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.CountryColumn) = value
            End Set
        End Property
        
        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.CountryColumn)
        End Function
        
        Public Sub SetCountryNull()
            Me(Me.m_dttblRegistration.CountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Postcode() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.PostcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Postcode' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.PostcodeColumn) = value
            End Set
        End Property
        
        Public Function IsPostcodeNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.PostcodeColumn)
        End Function
        
        Public Sub SetPostcodeNull()
            Me(Me.m_dttblRegistration.PostcodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Tel() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.TelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tel' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.TelColumn) = value
            End Set
        End Property
        
        Public Function IsTelNull() As Boolean
            Return Me.IsNull(Me.m_dttblRegistration.TelColumn)
        End Function
        
        Public Sub SetTelNull()
            Me(Me.m_dttblRegistration.TelColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property Fax() As String
            Get
                Try 
                    Return CType(Me(Me.m_dttblRegistration.FaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fax' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.m_dttblRegistration.FaxColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
