' Reads product rows from tblProduct into untyped DataTables and builds the typed table, row and
' event-argument classes that wrap those rows. The two read functions each open a connection, fill
' a new DataTable from a fixed SELECT, and turn any failure into an ApplicationException. The
' typed table either builds its four columns in InitClass or binds its cached column fields to
' existing columns by name in InitVars. Each typed row reads and writes its values through its
' owning table's column fields, so those fields must be set before any row property is used. Row
' change overrides re-raise each base notification as a typed event that carries the row and the
' action.
Imports System.Runtime.Serialization

Partial Friend NotInheritable Class clsDbtblProduct


#Region " Parameters "

#Region " Typed Parameters "

    ''' <summary>
    ''' Only the name, type and value are set, so the parameter keeps the SqlParameter default
    ''' direction of input.
    ''' </summary>
    Friend Shared Function ParamSSMA_TimeStamp(ByVal abytSSMA_TimeStamp As Byte()) As SqlClient.SqlParameter

        ' The timestamp goes as a binary value of type Timestamp, passed through unchanged.
        Return New SqlClient.SqlParameter() With {.ParameterName = "@SSMA_TimeStamp",
                                                  .SqlDbType = SqlDbType.Timestamp,
                                                  .Value = abytSSMA_TimeStamp}

    End Function

#End Region

#End Region

#Region " Combo "

    ''' <summary>
    ''' Returns every row of tblProduct with three columns and no ORDER BY, so row order is whatever
    ''' the server sends. The result is assigned to the function name, so it is still returned after
    ''' the Using blocks dispose the adapter, command and connection.
    ''' </summary>
    Friend Shared Function GetComboBoxList() As DataTable

        Try

            Dim strSQL As String = "SELECT [ProductID], [ProductDescription], [ProductFrozen] FROM [tblProduct]"

            Using conComboBoxList As New SqlClient.SqlConnection(g_strConnectionString)
                ' Fill would open and close a closed connection itself; opening it here makes
                ' connection failures surface inside this Try, before the command is built.
                conComboBoxList.Open()
                Using cmdComboBoxList As New SqlClient.SqlCommand(strSQL, conComboBoxList)
                    Using drdComboBoxList As New SqlClient.SqlDataAdapter(cmdComboBoxList)
                        GetComboBoxList = New DataTable
                        drdComboBoxList.Fill(GetComboBoxList)
                    End Using
                End Using
                conComboBoxList.Close()
            End Using

        Catch e As Exception
            ' The original exception is kept as the inner exception, so callers can still reach
            ' the SQL error details.
            Throw New ApplicationException("clsDbtblProduct.GetComboBoxList: Error retrieving data from table ""tblProduct"": " & e.Message,
                                           e)
        End Try

    End Function

#End Region

#Region " Products "

    ''' <summary>
    ''' Same pattern as GetComboBoxList, but only ProductID and ProductDescription come back, so
    ''' code that reads a ProductFrozen column from this table will not find one.
    ''' </summary>
    Friend Shared Function GetProductCombo() As DataTable

        Try

            ' The literal spans two lines, so the line break and indentation become part of the
            ' SQL text, which the server treats as whitespace.
            Dim strSQL As String = "SELECT tblProduct.ProductID, tblProduct.ProductDescription
                        FROM tblProduct;"

            Using conComboBoxList As New SqlClient.SqlConnection(g_strConnectionString)
                conComboBoxList.Open()
                Using cmdComboBoxList As New SqlClient.SqlCommand(strSQL, conComboBoxList)
                    Using drdComboBoxList As New SqlClient.SqlDataAdapter(cmdComboBoxList)
                        GetProductCombo = New DataTable
                        drdComboBoxList.Fill(GetProductCombo)
                    End Using
                End Using
                conComboBoxList.Close()
            End Using

        Catch e As Exception
            Throw New ApplicationException("clsDbtblProduct.GetComboBoxList: Error retrieving data from table ""tblProduct"": " & e.Message,
                                           e)
        End Try

    End Function

#End Region

#Region " Typed DataTable "

    Friend Class clsDttblProduct
        Inherits TypedTableBase(Of clsDrtblProduct)

        ''' <summary>
        ''' InitClass sets these fields when it builds the columns, and InitVars sets them when the
        ''' columns already exist.
        ''' </summary>
        Private m_dcProductID As DataColumn
        Private m_dcProductDescription As DataColumn
        Private m_dcProductFrozen As DataColumn
        Private m_dcSSMA_TimeStamp As DataColumn

        ''' <summary>
        ''' BeginInit and EndInit bracket the column setup so the table is only treated as
        ''' initialized once all four columns are added.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "tblProduct"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Case sensitivity, locale and namespace are copied only where the source differs from its
        ''' DataSet, so the source table must belong to a DataSet. No columns are added here, and
        ''' the column fields stay unset.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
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

        ''' <summary>
        ''' The base constructor restores the columns from the serialized stream, and InitVars then
        ''' rebinds the cached fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property ProductIDColumn() As DataColumn
            Get
                Return Me.m_dcProductID
            End Get
        End Property

        Public ReadOnly Property ProductDescriptionColumn() As DataColumn
            Get
                Return Me.m_dcProductDescription
            End Get
        End Property

        Public ReadOnly Property ProductFrozenColumn() As DataColumn
            Get
                Return Me.m_dcProductFrozen
            End Get
        End Property

        Public ReadOnly Property SSMA_TimeStampColumn() As DataColumn
            Get
                Return Me.m_dcSSMA_TimeStamp
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted until changes are accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrtblProduct
            Get
                ' The cast holds because NewRowFromBuilder creates every row as clsDrtblProduct;
                ' an index outside 0 to Count - 1 throws.
                Return CType(Me.Rows(index), clsDrtblProduct)
            End Get
        End Property

        Public Event tblProductRowChanging As tblProductRowChangeEventHandler

        Public Event tblProductRowChanged As tblProductRowChangeEventHandler

        Public Event tblProductRowDeleting As tblProductRowChangeEventHandler

        Public Event tblProductRowDeleted As tblProductRowChangeEventHandler

        Public Overloads Sub AddtblProductRow(ByVal row As clsDrtblProduct)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The array order must match the column order set in InitClass. For example,
        ''' AddtblProductRow(5, "Peas", True) stores {5, "Peas", True, empty byte array}. The empty
        ''' array satisfies the non-null timestamp column. No unique constraint is declared on
        ''' ProductID, so a repeated ID is accepted.
        ''' </summary>
        Public Overloads Function AddtblProductRow(ByVal ProductID As Integer, ByVal ProductDescription As String, ByVal ProductFrozen As Boolean) As clsDrtblProduct
            Dim rowtblProductRow As clsDrtblProduct = CType(Me.NewRow, clsDrtblProduct)
            Dim columnValuesArray() As Object = New Object() {ProductID, ProductDescription, ProductFrozen, New Byte() {}}
            rowtblProductRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblProductRow)
            Return rowtblProductRow
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base Clone builds the copy through CreateInstance; InitVars then points the
            ' copy's cached fields at its own columns rather than leaving them unset.
            Dim cln As clsDttblProduct = CType(MyBase.Clone, clsDttblProduct)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblProduct()
        End Function

        Friend Sub InitVars()
            ' Lookups are by name, so a column with a missing or renamed name leaves its field
            ' Nothing, and the row properties that use it fail.
            Me.m_dcProductID = Me.Columns("ProductID")
            Me.m_dcProductDescription = Me.Columns("ProductDescription")
            Me.m_dcProductFrozen = Me.Columns("ProductFrozen")
            Me.m_dcSSMA_TimeStamp = Me.Columns("SSMA_TimeStamp")
        End Sub

        ''' <summary>
        ''' ProductID and SSMA_TimeStamp must hold values; ProductDescription and ProductFrozen may
        ''' be DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcProductID = New DataColumn("ProductID", GetType(Integer), Nothing, MappingType.Element)
            Me.m_dcProductID.AllowDBNull = False
            Me.Columns.Add(Me.m_dcProductID)
            Me.m_dcProductDescription = New DataColumn("ProductDescription", GetType(String), Nothing, MappingType.Element)
            Me.m_dcProductDescription.AllowDBNull = True
            Me.Columns.Add(Me.m_dcProductDescription)
            Me.m_dcProductFrozen = New DataColumn("ProductFrozen", GetType(Boolean), Nothing, MappingType.Element)
            Me.m_dcProductFrozen.AllowDBNull = True
            Me.Columns.Add(Me.m_dcProductFrozen)
            Me.m_dcSSMA_TimeStamp = New DataColumn("SSMA_TimeStamp", GetType(Byte()), Nothing, MappingType.Element)
            Me.m_dcSSMA_TimeStamp.AllowDBNull = False
            Me.Columns.Add(Me.m_dcSSMA_TimeStamp)
        End Sub

        Public Function NewtblProductRow() As clsDrtblProduct
            ' The row is created detached, with no default timestamp, so SSMA_TimeStamp must be
            ' set before the row is added to the table.
            Return CType(Me.NewRow, clsDrtblProduct)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrtblProduct(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtblProduct)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handlers run first, so plain RowChanged subscribers see each change before
            ' the typed event fires; the three overrides below follow the same order.
            MyBase.OnRowChanged(e)
            RaiseEvent tblProductRowChanged(Me, New clsDttblProductRowChangeEventArgs(CType(e.Row, clsDrtblProduct), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tblProductRowChanging(Me, New clsDttblProductRowChangeEventArgs(CType(e.Row, clsDrtblProduct), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tblProductRowDeleted(Me, New clsDttblProductRowChangeEventArgs(CType(e.Row, clsDrtblProduct), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tblProductRowDeleting(Me, New clsDttblProductRowChangeEventArgs(CType(e.Row, clsDrtblProduct), e.Action))
        End Sub

        Public Sub RemovetblProductRow(ByVal row As clsDrtblProduct)
            ' Remove takes the row out of the collection entirely, instead of marking it Deleted
            ' the way DataRow.Delete would.
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub tblProductRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblProductRowChangeEventArgs)

    End Class

#End Region

#Region " Typed DataRow "

    ''' <summary>
    ''' Each property reads or writes one column through the owning table's cached column fields.
    ''' </summary>
    Friend Class clsDrtblProduct
        Inherits DataRow

        Private m_dttblProduct As clsDttblProduct

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cast once here, because every property below reaches its column
            ' through it.
            Me.m_dttblProduct = CType(Me.Table, clsDttblProduct)
        End Sub

        Public Property ProductID() As Integer
            Get
                ' ProductID has no DBNull handling; the column disallows nulls, so CInt expects a
                ' value to be present.
                Return CInt(Me(Me.m_dttblProduct.ProductIDColumn))
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblProduct.ProductIDColumn) = value
            End Set
        End Property

        Public Property ProductDescription() As String
            Get
                ' Reading a DBNull makes CStr throw InvalidCastException, which is rethrown as
                ' StrongTypingException; call IsProductDescriptionNull first to avoid it.
                Try
                    Return CStr(Me(Me.m_dttblProduct.ProductDescriptionColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ProductDescription' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dttblProduct.ProductDescriptionColumn) = value
            End Set
        End Property

        Public Function IsProductDescriptionNull() As Boolean
            Return Me.IsNull(Me.m_dttblProduct.ProductDescriptionColumn)
        End Function

        Public Sub SetProductDescriptionNull()
            Me(Me.m_dttblProduct.ProductDescriptionColumn) = Convert.DBNull
        End Sub

        Public Property ProductFrozen() As Boolean
            Get
                Try
                    ' CBool on DBNull throws the same way, so check IsProductFrozenNull before
                    ' reading a nullable flag.
                    Return CBool(Me(Me.m_dttblProduct.ProductFrozenColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'ProductFrozen' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.m_dttblProduct.ProductFrozenColumn) = value
            End Set
        End Property

        Public Function IsProductFrozenNull() As Boolean
            Return Me.IsNull(Me.m_dttblProduct.ProductFrozenColumn)
        End Function

        Public Sub SetProductFrozenNull()
            Me(Me.m_dttblProduct.ProductFrozenColumn) = Convert.DBNull
        End Sub

        Public Property SSMA_TimeStamp() As Byte()
            Get
                ' The array itself is returned, so changing its elements changes the value stored
                ' in the row.
                Return CType(Me(Me.m_dttblProduct.SSMA_TimeStampColumn), Byte())
            End Get
            Set(ByVal value As Byte())
                Me(Me.m_dttblProduct.SSMA_TimeStampColumn) = value
            End Set
        End Property

    End Class

#End Region

#Region " Row Change Event Args "

    ''' <summary>
    ''' Carries the typed row and its DataRowAction to the four typed row events of clsDttblProduct.
    ''' </summary>
    Friend Class clsDttblProductRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrtblProduct
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrtblProduct, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblProduct
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

#End Region


End Class
