' Deletes and inserts rows of the SQL Server table tblPalletSetup through SqlClient, and defines a
' typed DataTable, DataRow and event-argument trio that mirror its four columns. The ParamArray
' Delete overloads turn each parameter's name into an equality condition, so the Param* factories
' must name parameters exactly after columns. The Delete overloads run on a connection (and
' optionally a transaction) supplied and already opened by the caller, while InsertPalletSetup
' opens and closes its own connection from mdlDeclaration.g_strConnectionString. In the typed
' table, InitClass builds the columns for a new instance, InitVars rebinds the cached column
' fields after cloning or deserialization, and rows read and write values through those cached
' fields.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPalletSetup

    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstConditions As New List(Of String)
            strSQL = "DELETE FROM [tblPalletSetup]"
            For Each spParam In aspParams
                ' Without the leading '@' the generated column name and placeholder would not form
                ' a valid condition. Trim removes '@' from both ends, so a name such as "@Col@"
                ' still yields column [Col].
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This exception is raised inside the Try, so the Catch below wraps it again
                    ' with the Delete prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With an empty parameter array no WHERE clause is added and every row in the table is
            ' deleted.
            If lstConditions.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects are attached as given, so the type and value set
                ' by the Param* factories are what the server receives.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Global.System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Delete: Error deleting data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the rows matching one species and destination pair inside the caller's transaction.
    ''' The transaction must belong to scConnection for the command to execute. AddWithValue infers
    ''' an integer parameter type from the Integer arguments.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intPalletSetupSpecies As Integer, ByVal intPalletSetupDestination As Integer)
        Try
            Dim strSQL As String = "DELETE FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Global.System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Delete: Error deleting data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same clause-building rules as the overload without a transaction, including deleting every
    ''' row when no parameters are passed, but the command is enlisted in stTransaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstConditions As New List(Of String)
            strSQL = "DELETE FROM [tblPalletSetup]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstConditions.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Global.System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Delete: Error deleting data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The parameter name matches the column name exactly, which the ParamArray Delete overloads
    ''' rely on to build their conditions.
    ''' </summary>
    Friend Shared Function ParamPalletSetupID(ByVal intPalletSetupID As Integer) As SqlParameter
        Return New SqlParameter() With {.ParameterName = "@PalletSetupID", .SqlDbType = SqlDbType.Int, .Value = intPalletSetupID}
    End Function

    Friend Shared Function ParamPalletSetupSpecies(ByVal intPalletSetupSpecies As Integer) As SqlParameter
        Return New SqlParameter() With {.ParameterName = "@PalletSetupSpecies", .SqlDbType = SqlDbType.Int, .Value = intPalletSetupSpecies}
    End Function

    Friend Shared Function ParamPalletSetupDestination(ByVal intPalletSetupDestination As Integer) As SqlParameter
        Return New SqlParameter() With {.ParameterName = "@PalletSetupDestination", .SqlDbType = SqlDbType.Int, .Value = intPalletSetupDestination}
    End Function

    Friend Shared Function ParamPalletSetupBins(ByVal intPalletSetupBins As Nullable(Of Integer)) As SqlParameter
        Dim spParam As New SqlParameter()
        spParam.ParameterName = "@PalletSetupBins"
        spParam.SqlDbType = SqlDbType.Int
        If Not intPalletSetupBins.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intPalletSetupBins
        End If
        Return spParam
    End Function

    ''' <summary>
    ''' PalletSetupID is not in the column list, so its value is left to the database. The insert
    ''' runs on its own connection, outside any caller transaction.
    ''' </summary>
    Friend Shared Sub InsertPalletSetup(ByVal intPalletSetupSpecies As Integer, ByVal intPalletSetupDestination As Integer, ByVal intPalletSetupBins As Nullable(Of Integer))
        Try
            Dim strSQL As String = "INSERT INTO [tblPalletSetup] ([PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins]) VALUES (@PalletSetupSpecies, @PalletSetupDestination, @PalletSetupBins)"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PalletSetupSpecies", SqlDbType.Int).Value = intPalletSetupSpecies
                    scCommand.Parameters.Add("@PalletSetupDestination", SqlDbType.Int).Value = intPalletSetupDestination
                    ' A missing bin count is stored as SQL NULL, which the PalletSetupBins column
                    ' of the typed table also allows.
                    If Not intPalletSetupBins.HasValue Then
                        scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PalletSetupBins", SqlDbType.Int).Value = intPalletSetupBins
                    End If
                    scCommand.ExecuteNonQuery()
                End Using
                ' The Using block disposes the connection even when the command throws before this
                ' Close is reached.
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Insert: Error inserting record to table ""tblPalletSetup"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Typed DataTable whose rows are clsDrtblPalletSetup. The four column fields below are set by
    ''' InitClass for a new table and by InitVars for clones and deserialized tables, and row
    ''' properties depend on them being set.
    ''' </summary>
    Friend Class clsDttblPalletSetup
        Inherits Global.System.Data.TypedTableBase(Of clsDrtblPalletSetup)

        Private m_dcPalletSetupID As Global.System.Data.DataColumn
        Private m_dcPalletSetupSpecies As Global.System.Data.DataColumn
        Private m_dcPalletSetupDestination As Global.System.Data.DataColumn
        Private m_dcPalletSetupBins As Global.System.Data.DataColumn

        ''' <summary>
        ''' InitClass runs between BeginInit and EndInit, so the table is in initialization mode
        ''' while the columns are added.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "tblPalletSetup"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from an existing table but adds no columns. CaseSensitive,
        ''' Locale and Namespace are copied only when they differ from the owning DataSet's values,
        ''' and the table must belong to a DataSet because its DataSet properties are read.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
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
        ''' The base constructor restores the serialized columns, and InitVars then points the
        ''' cached fields at them by name.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property PalletSetupIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcPalletSetupID
            End Get
        End Property

        Public ReadOnly Property PalletSetupSpeciesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcPalletSetupSpecies
            End Get
        End Property

        Public ReadOnly Property PalletSetupDestinationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcPalletSetupDestination
            End Get
        End Property

        Public ReadOnly Property PalletSetupBinsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.m_dcPalletSetupBins
            End Get
        End Property

        ''' <summary>
        ''' Returns the number of rows in Rows, including rows marked deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position to the typed row and throws if the index is outside
        ''' Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblPalletSetup
            Get
                Return CType(Me.Rows(index), clsDrtblPalletSetup)
            End Get
        End Property

        Public Event tblPalletSetupRowChanging As tblPalletSetupRowChangeEventHandler

        Public Event tblPalletSetupRowChanged As tblPalletSetupRowChangeEventHandler

        Public Event tblPalletSetupRowDeleting As tblPalletSetupRowChangeEventHandler

        Public Event tblPalletSetupRowDeleted As tblPalletSetupRowChangeEventHandler

        ''' <summary>
        ''' Rows.Add checks the AllowDBNull rules and raises the row-changing and row-changed
        ''' events.
        ''' </summary>
        Public Overloads Sub AddtblPalletSetupRow(ByVal row As clsDrtblPalletSetup)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values are assigned through ItemArray in column order: ID, species, destination, bins.
        ''' Bins cannot be left null here, so callers needing a NULL bin count should create a row
        ''' with NewtblPalletSetupRow and call SetPalletSetupBinsNull.
        ''' </summary>
        Public Overloads Function AddtblPalletSetupRow(ByVal PalletSetupID As Integer, ByVal PalletSetupSpecies As Integer, ByVal PalletSetupDestination As Integer, ByVal PalletSetupBins As Integer) As clsDrtblPalletSetup
            Dim rowtblPalletSetupRow As clsDrtblPalletSetup = CType(Me.NewRow, clsDrtblPalletSetup)
            Dim columnValuesArray() As Object = New Object() {PalletSetupID, PalletSetupSpecies, PalletSetupDestination, PalletSetupBins}
            rowtblPalletSetupRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblPalletSetupRow)
            Return rowtblPalletSetupRow
        End Function

        ''' <summary>
        ''' The base Clone creates the new table through CreateInstance and copies the schema.
        ''' InitVars then rebinds the clone's cached fields to the clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As clsDttblPalletSetup = CType(MyBase.Clone, clsDttblPalletSetup)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New clsDttblPalletSetup()
        End Function

        ''' <summary>
        ''' The DataColumnCollection string indexer returns Nothing for an absent name, which leaves
        ''' that field unset, and row properties using it then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcPalletSetupID = MyBase.Columns("PalletSetupID")
            Me.m_dcPalletSetupSpecies = MyBase.Columns("PalletSetupSpecies")
            Me.m_dcPalletSetupDestination = MyBase.Columns("PalletSetupDestination")
            Me.m_dcPalletSetupBins = MyBase.Columns("PalletSetupBins")
        End Sub

        ''' <summary>
        ''' The first three columns reject DBNull and only PalletSetupBins accepts it. The order of
        ''' the Add calls defines the positions used by ItemArray.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcPalletSetupID = New Global.System.Data.DataColumn("PalletSetupID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletSetupID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcPalletSetupID)
            Me.m_dcPalletSetupSpecies = New Global.System.Data.DataColumn("PalletSetupSpecies", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletSetupSpecies.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcPalletSetupSpecies)
            Me.m_dcPalletSetupDestination = New Global.System.Data.DataColumn("PalletSetupDestination", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletSetupDestination.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcPalletSetupDestination)
            Me.m_dcPalletSetupBins = New Global.System.Data.DataColumn("PalletSetupBins", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.m_dcPalletSetupBins.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPalletSetupBins)
        End Sub

        Public Function NewtblPalletSetupRow() As clsDrtblPalletSetup
            Return CType(Me.NewRow, clsDrtblPalletSetup)
        End Function

        ''' <summary>
        ''' NewRow and the row-loading paths of DataTable create rows through this override, which
        ''' is why rows can be cast to clsDrtblPalletSetup throughout this file.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New clsDrtblPalletSetup(builder)
        End Function

        ''' <summary>
        ''' Tells the base DataTable which row type to use when it allocates typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(clsDrtblPalletSetup)
        End Function

        ''' <summary>
        ''' The base handler runs first, then the typed event is raised with the same row cast to
        ''' clsDrtblPalletSetup and the same action. The three overrides below follow the same
        ''' pattern.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tblPalletSetupRowChanged(Me, New clsDttblPalletSetupRowChangeEventArgs(CType(e.Row, clsDrtblPalletSetup), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tblPalletSetupRowChanging(Me, New clsDttblPalletSetupRowChangeEventArgs(CType(e.Row, clsDrtblPalletSetup), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tblPalletSetupRowDeleted(Me, New clsDttblPalletSetupRowChangeEventArgs(CType(e.Row, clsDrtblPalletSetup), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tblPalletSetupRowDeleting(Me, New clsDttblPalletSetupRowChangeEventArgs(CType(e.Row, clsDrtblPalletSetup), e.Action))
        End Sub

        Public Sub RemovetblPalletSetupRow(ByVal row As clsDrtblPalletSetup)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Handler signature shared by the four typed row events of this table.
        ''' </summary>
        Public Delegate Sub tblPalletSetupRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblPalletSetupRowChangeEventArgs)

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Friend Class clsDrtblPalletSetup
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Owning table captured at construction, so that the property accessors can reach its
        ''' cached column fields.
        ''' </summary>
        Private m_dttblPalletSetup As clsDttblPalletSetup

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.m_dttblPalletSetup = CType(Me.Table, clsDttblPalletSetup)
        End Sub

        ''' <summary>
        ''' Reading a column of a row that has been removed or deleted throws from the base DataRow
        ''' indexer.
        ''' </summary>
        Public Property PalletSetupID() As Integer
            Get
                Return CType(Me(Me.m_dttblPalletSetup.PalletSetupIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblPalletSetup.PalletSetupIDColumn) = value
            End Set
        End Property

        Public Property PalletSetupSpecies() As Integer
            Get
                Return CType(Me(Me.m_dttblPalletSetup.PalletSetupSpeciesColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblPalletSetup.PalletSetupSpeciesColumn) = value
            End Set
        End Property

        Public Property PalletSetupDestination() As Integer
            Get
                Return CType(Me(Me.m_dttblPalletSetup.PalletSetupDestinationColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblPalletSetup.PalletSetupDestinationColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A DBNull value fails the cast to Integer, and the getter rethrows that failure as
        ''' StrongTypingException. Callers should test IsPalletSetupBinsNull before reading this
        ''' property.
        ''' </summary>
        Public Property PalletSetupBins() As Integer
            Get
                Try
                    Return CType(Me(Me.m_dttblPalletSetup.PalletSetupBinsColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PalletSetupBins' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dttblPalletSetup.PalletSetupBinsColumn) = value
            End Set
        End Property

        Public Function IsPalletSetupBinsNull() As Boolean
            Return Me.IsNull(Me.m_dttblPalletSetup.PalletSetupBinsColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in the bin column, which InitClass allows for this column only.
        ''' </summary>
        Public Sub SetPalletSetupBinsNull()
            Me(Me.m_dttblPalletSetup.PalletSetupBinsColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDttblPalletSetupRowChangeEventArgs
        Inherits Global.System.EventArgs

        Private eventRow As clsDrtblPalletSetup

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As clsDrtblPalletSetup, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrtblPalletSetup
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class
End Class
