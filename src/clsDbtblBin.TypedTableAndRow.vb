' Holds bin records in memory as a typed ADO.NET table (clsDttblBin) and matching typed rows
' (clsDrtblBin). InitClass builds the 24 columns in a fixed order, and InitVars rebinds the column
' fields by name on a table whose columns already exist. Each row caches its typed parent table
' and uses it to find the column behind every property. New rows come from NewRow through
' NewRowFromBuilder and are filled either field by field or by position in AddtblBinRow, then
' added to Rows. Adds, changes and deletes pass through the On-overrides, which fire the standard
' DataTable events and then the typed events when handlers are attached.
Partial Friend NotInheritable Class clsDbtblBin

    Partial Friend Class clsDttblBin
        Inherits TypedTableBase(Of clsDrtblBin)

        '---------------------------------------------------------------------
        '''<summary>
        ''' Adds a new row to this table.
        '''</summary>
        Public Sub AddtblBinRow(ByVal row As clsDrtblBin)
            ' Rows.Add attaches the row and fires the add events through OnRowChanging and
            ' OnRowChanged below. It throws if the row is Nothing, is already in a table, or was
            ' made by a different table, so pass a row obtained from NewtblBinRow on this same
            ' table.
            Rows.Add(row)
        End Sub

        '------------------------------------------------------------------------
        '''<summary>
        ''' Adds a new row to this table, constructing the row to hold the given 
        ''' values.
        '''</summary>
        Public Function AddtblBinRow(ByVal BinID As Integer, ByVal BinSheetID As Integer, ByVal BinDate As Date, ByVal BinTime As Date, ByVal BinDestinationID As Integer, ByVal BinBoatID As Integer, ByVal BinFishSpeciesID As Integer, ByVal BinProductID As Integer, ByVal BinTotalWeight As System.Single, ByVal BinTotalCount As Integer, ByVal BinTemperature As System.Single, ByVal BinAccurateWeight As System.Single, ByVal BinMix As Boolean, ByVal BinSplit As Boolean, ByVal BoxSerialNo As String, ByVal BinMark As Boolean, ByVal BinGradeMaxWeight As System.Single, ByVal BinGradeMinWeight As System.Single, ByVal BinGraderBay As Integer, ByVal BinPalletID As Integer, ByVal BinPalletIDPart As String, ByVal BinNote As String, ByVal BinNewWeight As String) As clsDrtblBin
            Dim rowtblBinRow As clsDrtblBin
            ' NewRow creates the row through the NewRowFromBuilder override, which always builds a
            ' clsDrtblBin, so this cast holds. The row stays detached and raises no table events
            ' until Rows.Add below.
            rowtblBinRow = CType(Me.NewRow, clsDrtblBin)
            ' Values are placed by position, so this array must follow the column order set in
            ' InitClass. BinID comes first, and SSMA_TimeStamp, the last column, gets an empty
            ' byte array here. Adding, removing or reordering a column means changing this list
            ' and the parameter list together.
            Dim columnValuesArray() As Object = New Object() {BinID, BinSheetID, BinDate, BinTime, BinDestinationID, BinBoatID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinTemperature, BinAccurateWeight, BinMix, BinSplit, BoxSerialNo, BinMark, BinGradeMaxWeight, BinGradeMinWeight, BinGraderBay, BinPalletID, BinPalletIDPart, BinNote, BinNewWeight, New Byte() {}}
            ' Assigning ItemArray stores every value in one step, converting each to its column's
            ' type. A value that will not convert makes this line throw before the row reaches the
            ' table. For example, BinTotalWeight lands at index 8, BinNote at 21 and the byte
            ' array at 23. The value-type parameters cannot carry DBNull, so to leave such a
            ' column empty, call its SetXxxNull on the returned row.
            rowtblBinRow.ItemArray = columnValuesArray
            ' The row is added only after all values are in place. The add events therefore see a
            ' complete row, and the non-null rules on BinID and SSMA_TimeStamp are met by the
            ' values just assigned.
            Me.Rows.Add(rowtblBinRow)
            ' The returned row is the one now held in Rows, so later edits to it change the
            ' table's contents directly.
            Return rowtblBinRow
        End Function

        '------------------------------------------------------------------
        '''<summary>
        ''' Creates and returns a strongly-typed copy of the current table.
        '''</summary>
        Public Overrides Function Clone() As DataTable
            ' MyBase.Clone creates the new table through the CreateInstance override, which is why
            ' the result casts to clsDttblBin. It copies the column schema but none of the rows.
            Dim cln As clsDttblBin = CType(MyBase.Clone, clsDttblBin)
            ' The copy has its own DataColumn objects, so its column fields are looked up again by
            ' name against the copy's Columns collection.
            cln.InitVars()
            Return cln
        End Function

        '-----------------------------------------------------------
        '''<summary>
        ''' Creates a new instance of the DataTable class.
        '''</summary>
        Protected Overrides Function CreateInstance() As DataTable
            ' Base DataTable operations that need a fresh table of the same kind, such as Clone
            ' above, call this method, so they get a typed table rather than a plain DataTable.
            Return New clsDttblBin()
        End Function

        '------------------------------------------------
        Friend Sub InitVars()
            ' Looks up every column field by name in the existing Columns collection, for a table
            ' whose schema is already built, such as a clone. A name that is not in the collection
            ' makes the indexer return Nothing, which leaves that field Nothing. The names here
            ' must match the ones InitClass gives the columns.
            Me.m_dcBinID = MyBase.Columns("BinID")
            Me.m_dcBinSheetID = MyBase.Columns("BinSheetID")
            Me.m_dcBinDate = MyBase.Columns("BinDate")
            Me.m_dcBinTime = MyBase.Columns("BinTime")
            Me.m_dcBinDestinationID = MyBase.Columns("BinDestinationID")
            Me.m_dcBinBoatID = MyBase.Columns("BinBoatID")
            Me.m_dcBinFishSpeciesID = MyBase.Columns("BinFishSpeciesID")
            Me.m_dcBinProductID = MyBase.Columns("BinProductID")
            Me.m_dcBinTotalWeight = MyBase.Columns("BinTotalWeight")
            Me.m_dcBinTotalCount = MyBase.Columns("BinTotalCount")
            Me.m_dcBinTemperature = MyBase.Columns("BinTemperature")
            Me.m_dcBinAccurateWeight = MyBase.Columns("BinAccurateWeight")
            Me.m_dcBinMix = MyBase.Columns("BinMix")
            Me.m_dcBinSplit = MyBase.Columns("BinSplit")
            Me.m_dcBoxSerialNo = MyBase.Columns("BoxSerialNo")
            Me.m_dcBinMark = MyBase.Columns("BinMark")
            Me.m_dcBinGradeMaxWeight = MyBase.Columns("BinGradeMaxWeight")
            Me.m_dcBinGradeMinWeight = MyBase.Columns("BinGradeMinWeight")
            Me.m_dcBinGraderBay = MyBase.Columns("BinGraderBay")
            Me.m_dcBinPalletID = MyBase.Columns("BinPalletID")
            Me.m_dcBinPalletIDPart = MyBase.Columns("BinPalletIDPart")
            Me.m_dcBinNote = MyBase.Columns("BinNote")
            Me.m_dcBinNewWeight = MyBase.Columns("BinNewWeight")
            Me.m_dcSSMA_TimeStamp = MyBase.Columns("SSMA_TimeStamp")
        End Sub

        ''' <summary>
        ''' Builds the schema from nothing. Each column is created, given its null rule and added,
        ''' and the order of the adds fixes each column's ordinal, which AddtblBinRow relies on when
        ''' it assigns ItemArray by position. Running this on a table that already holds these
        ''' columns fails on the duplicate names.
        ''' </summary>
        Private Sub InitClass()
            ' BinID is one of two columns that reject DBNull; the other is SSMA_TimeStamp at the
            ' end. A new row needs both set before it is added.
            Me.m_dcBinID = New DataColumn("BinID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcBinID)
            ' Every column from here through BinNewWeight allows DBNull. This is the state that
            ' the IsXxxNull and SetXxxNull pairs on the row test and write.
            Me.m_dcBinSheetID = New DataColumn("BinSheetID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinSheetID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinSheetID)
            ' BinDate and BinTime are both DateTime columns, so each stores a full date-and-time
            ' value. The row exposes both as Date.
            Me.m_dcBinDate = New DataColumn("BinDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinDate)
            Me.m_dcBinTime = New DataColumn("BinTime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinTime.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinTime)
            Me.m_dcBinDestinationID = New DataColumn("BinDestinationID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinDestinationID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinDestinationID)
            Me.m_dcBinBoatID = New DataColumn("BinBoatID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinBoatID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinBoatID)
            Me.m_dcBinFishSpeciesID = New DataColumn("BinFishSpeciesID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinFishSpeciesID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinFishSpeciesID)
            Me.m_dcBinProductID = New DataColumn("BinProductID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinProductID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinProductID)
            ' Weight and temperature columns are System.Single, which matches the Single
            ' parameters of AddtblBinRow and the Single row properties.
            Me.m_dcBinTotalWeight = New DataColumn("BinTotalWeight", GetType(System.Single), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinTotalWeight.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinTotalWeight)
            Me.m_dcBinTotalCount = New DataColumn("BinTotalCount", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinTotalCount.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinTotalCount)
            Me.m_dcBinTemperature = New DataColumn("BinTemperature", GetType(System.Single), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinTemperature.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinTemperature)
            Me.m_dcBinAccurateWeight = New DataColumn("BinAccurateWeight", GetType(System.Single), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinAccurateWeight.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinAccurateWeight)
            ' Boolean flag columns can also hold DBNull, so each has three possible states: True,
            ' False or null.
            Me.m_dcBinMix = New DataColumn("BinMix", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinMix.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinMix)
            Me.m_dcBinSplit = New DataColumn("BinSplit", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinSplit.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinSplit)
            ' The string columns store text as given. An empty string is a value here, distinct
            ' from DBNull.
            Me.m_dcBoxSerialNo = New DataColumn("BoxSerialNo", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcBoxSerialNo.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBoxSerialNo)
            Me.m_dcBinMark = New DataColumn("BinMark", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinMark.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinMark)
            Me.m_dcBinGradeMaxWeight = New DataColumn("BinGradeMaxWeight", GetType(System.Single), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinGradeMaxWeight.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinGradeMaxWeight)
            Me.m_dcBinGradeMinWeight = New DataColumn("BinGradeMinWeight", GetType(System.Single), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinGradeMinWeight.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinGradeMinWeight)
            Me.m_dcBinGraderBay = New DataColumn("BinGraderBay", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinGraderBay.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinGraderBay)
            Me.m_dcBinPalletID = New DataColumn("BinPalletID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinPalletID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinPalletID)
            Me.m_dcBinPalletIDPart = New DataColumn("BinPalletIDPart", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinPalletIDPart.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinPalletIDPart)
            Me.m_dcBinNote = New DataColumn("BinNote", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinNote.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinNote)
            ' BinNewWeight is a String column, unlike the Single weight columns above, so any
            ' arithmetic on it needs parsing first.
            Me.m_dcBinNewWeight = New DataColumn("BinNewWeight", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcBinNewWeight.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcBinNewWeight)
            ' SSMA_TimeStamp holds a byte array and rejects DBNull. AddtblBinRow satisfies that by
            ' supplying an empty array.
            Me.m_dcSSMA_TimeStamp = New DataColumn("SSMA_TimeStamp", GetType(System.Byte()), Nothing, System.Data.MappingType.Element)
            Me.m_dcSSMA_TimeStamp.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcSSMA_TimeStamp)
        End Sub

        '-------------------------------------------------------------------------------
        '''<summary>
        ''' Creates a new tblBinRow object.
        '''</summary>
        Public Function NewtblBinRow() As clsDrtblBin
            ' Returns a detached typed row. Every column starts as DBNull because InitClass sets
            ' no default values. Fill the row, including BinID and SSMA_TimeStamp, and then pass
            ' it to AddtblBinRow(row).
            Return CType(Me.NewRow, clsDrtblBin)
        End Function

        '---------------------------------------------------------------------
        '''<summary>
        ''' Creates a new tblBinRow object.
        '''</summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' The base table calls this whenever it makes a row, including from NewRow and when
            ' rows are loaded. As a result, every row in this table is a clsDrtblBin, and the
            ' casts in NewtblBinRow and the event overrides depend on that.
            Return New clsDrtblBin(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base table which class its rows are, so that any row arrays it builds are
            ' typed as clsDrtblBin.
            Return GetType(clsDrtblBin)
        End Function

        '----------------------------------------------------------------------------
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call runs first, so ordinary RowChanged handlers see the change before the
            ' typed ones do. The check on the event's hidden backing field means the args object
            ' is built only when a typed handler is attached.
            MyBase.OnRowChanged(e)
            If (Not (Me.tblBinRowChangedEvent) Is Nothing) Then
                RaiseEvent tblBinRowChanged(Me, New clsDttblBinRowChangeEventArgs(CType(e.Row, clsDrtblBin), e.Action))
            End If
        End Sub

        '----------------------------------------------------------------------------
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Runs before an add or change is applied. An exception thrown from any handler here,
            ' typed or plain, stops that add or change.
            MyBase.OnRowChanging(e)
            If (Not (Me.tblBinRowChangingEvent) Is Nothing) Then
                RaiseEvent tblBinRowChanging(Me, New clsDttblBinRowChangeEventArgs(CType(e.Row, clsDrtblBin), e.Action))
            End If
        End Sub

        '----------------------------------------------------------------------------
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Runs after the row is marked deleted or removed. The typed args pass on the same
            ' DataRowAction the base event received.
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblBinRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblBinRowDeleted(Me, New clsDttblBinRowChangeEventArgs(CType(e.Row, clsDrtblBin), e.Action))
            End If
        End Sub

        '----------------------------------------------------------------------------
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Runs before a delete is applied. As with OnRowChanging, the base handlers run first
            ' and the typed event is raised only when a handler is attached.
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblBinRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblBinRowDeleting(Me, New clsDttblBinRowChangeEventArgs(CType(e.Row, clsDrtblBin), e.Action))
            End If
        End Sub

        '------------------------------------------------------------------------------
        '''<summary>
        ''' Removes a tblBinRow from this table.
        '''</summary>
        Public Sub RemovetblBinRow(ByVal row As clsDrtblBin)
            ' Rows.Remove takes the row out of the collection altogether instead of marking it
            ' Deleted the way DataRow.Delete does. A later adapter update then has no row from
            ' which to issue a database delete. The Deleting and Deleted events still fire.
            Me.Rows.Remove(row)
        End Sub

        '------------------------------------------------------------------------------
        Public Delegate Sub tblBinRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblBinRowChangeEventArgs)


    End Class

    Partial Friend Class clsDrtblBin
        Inherits DataRow
        ''' <summary>
        ''' The typed parent table is cached once at construction. Every accessor below uses it to
        ''' find its column, so the row must belong to a clsDttblBin.
        ''' </summary>
        Private m_dttblBin As clsDttblBin

        ''----------------------------------------------------------------------------
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already set Me.Table through the base constructor. This cast throws
            ' InvalidCastException if the builder came from a table of any other type.
            Me.m_dttblBin = CType(Me.Table, clsDttblBin)
        End Sub

        ''----------------------------------------------------------------------------
        Public Property BinID() As Integer
            Get
                ' BinID rejects DBNull, so this getter has no null handling. If the value is
                ' missing anyway, the CType throws a plain InvalidCastException rather than a
                ' StrongTypingException.
                Return CType(Me(Me.m_dttblBin.BinIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                ' On a row that is attached and not inside BeginEdit, assigning an item raises
                ' RowChanging and RowChanged at once through the table's overrides.
                Me(Me.m_dttblBin.BinIDColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Property BinSheetID() As Integer
            Get
                Try
                    ' DBNull cannot convert to Integer, so reading a null column throws
                    ' InvalidCastException. The Catch below wraps it in a StrongTypingException
                    ' that keeps the original as its inner exception. Call IsBinSheetIDNull first
                    ' to avoid this.
                    Return CType(Me(Me.m_dttblBin.BinSheetIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinSheetID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' An Integer cannot carry DBNull, so this setter only ever stores a number. The
                ' only way to clear the column is SetBinSheetIDNull.
                Me(Me.m_dttblBin.BinSheetIDColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinSheetIDNull() As Boolean
            ' This is the check to make before reading BinSheetID. It returns True exactly when
            ' the getter would throw for DBNull.
            Return Me.IsNull(Me.m_dttblBin.BinSheetIDColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinSheetIDNull()
            ' Convert.DBNull is the same DBNull.Value instance, so IsBinSheetIDNull returns True
            ' right after this call.
            Me(Me.m_dttblBin.BinSheetIDColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinDate() As Date
            Get
                Try
                    ' Reads the stored DateTime unchanged. A DBNull value takes the
                    ' StrongTypingException path below.
                    Return CType(Me(Me.m_dttblBin.BinDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dttblBin.BinDateColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinDateNull() As Boolean
            ' Returns True for a row built by NewtblBinRow until BinDate is assigned, because the
            ' column has no default value.
            Return Me.IsNull(Me.m_dttblBin.BinDateColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinDateNull()
            Me(Me.m_dttblBin.BinDateColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinTime() As Date
            Get
                Try
                    ' BinTime is stored as a full DateTime like BinDate, so any split into date
                    ' and time parts is left to the caller.
                    Return CType(Me(Me.m_dttblBin.BinTimeColumn), Date)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinTime' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_dttblBin.BinTimeColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinTimeNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinTimeColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinTimeNull()
            Me(Me.m_dttblBin.BinTimeColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinDestinationID() As Integer
            Get
                Try
                    ' Uses the same Integer pattern as BinSheetID: a null column raises
                    ' StrongTypingException and never returns zero.
                    Return CType(Me(Me.m_dttblBin.BinDestinationIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinDestinationID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_dttblBin.BinDestinationIDColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinDestinationIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinDestinationIDColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinDestinationIDNull()
            Me(Me.m_dttblBin.BinDestinationIDColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinBoatID() As Integer
            Get
                Try
                    ' Follows the same null rule. A missing boat ID must be detected with
                    ' IsBinBoatIDNull, because zero is an ordinary stored value.
                    Return CType(Me(Me.m_dttblBin.BinBoatIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinBoatID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_dttblBin.BinBoatIDColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinBoatIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinBoatIDColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinBoatIDNull()
            Me(Me.m_dttblBin.BinBoatIDColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinFishSpeciesID() As Integer
            Get
                Try
                    ' Follows the same Integer pattern. Check IsBinFishSpeciesIDNull before
                    ' reading a row that may not have been filled.
                    Return CType(Me(Me.m_dttblBin.BinFishSpeciesIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinFishSpeciesID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_dttblBin.BinFishSpeciesIDColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinFishSpeciesIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinFishSpeciesIDColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinFishSpeciesIDNull()
            Me(Me.m_dttblBin.BinFishSpeciesIDColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinProductID() As Integer
            Get
                Try
                    ' Follows the same Integer pattern as the other ID columns above.
                    Return CType(Me(Me.m_dttblBin.BinProductIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinProductID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_dttblBin.BinProductIDColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinProductIDNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinProductIDColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinProductIDNull()
            Me(Me.m_dttblBin.BinProductIDColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinTotalWeight() As Single
            Get
                Try
                    ' The column stores a boxed Single, so CType unboxes it directly. A DBNull
                    ' value takes the same StrongTypingException path as the Integer columns.
                    Return CType(Me(Me.m_dttblBin.BinTotalWeightColumn), Single)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinTotalWeight' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Single)
                ' A Single cannot carry DBNull, so an unknown weight has to be written with
                ' SetBinTotalWeightNull rather than as zero.
                Me(Me.m_dttblBin.BinTotalWeightColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinTotalWeightNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinTotalWeightColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinTotalWeightNull()
            Me(Me.m_dttblBin.BinTotalWeightColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinTotalCount() As Integer
            Get
                Try
                    ' BinTotalCount follows the Integer pattern. A null count throws here rather
                    ' than reading as 0.
                    Return CType(Me(Me.m_dttblBin.BinTotalCountColumn), Integer)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinTotalCount' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_dttblBin.BinTotalCountColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinTotalCountNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinTotalCountColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinTotalCountNull()
            Me(Me.m_dttblBin.BinTotalCountColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinTemperature() As Single
            Get
                Try
                    ' BinTemperature uses the Single pattern. A reading of 0 is a real value and
                    ' is distinct from a null column.
                    Return CType(Me(Me.m_dttblBin.BinTemperatureColumn), Single)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinTemperature' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Single)
                Me(Me.m_dttblBin.BinTemperatureColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinTemperatureNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinTemperatureColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinTemperatureNull()
            Me(Me.m_dttblBin.BinTemperatureColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinAccurateWeight() As Single
            Get
                Try
                    ' BinAccurateWeight is kept as its own Single column beside BinTotalWeight.
                    ' Reading one never reads or changes the other.
                    Return CType(Me(Me.m_dttblBin.BinAccurateWeightColumn), Single)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinAccurateWeight' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Single)
                Me(Me.m_dttblBin.BinAccurateWeightColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinAccurateWeightNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinAccurateWeightColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinAccurateWeightNull()
            Me(Me.m_dttblBin.BinAccurateWeightColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinMix() As Boolean
            Get
                Try
                    ' A DBNull BinMix throws here instead of reading as False. A caller that
                    ' treats a missing flag as False must check IsBinMixNull first.
                    Return CType(Me(Me.m_dttblBin.BinMixColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinMix' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_dttblBin.BinMixColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinMixNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinMixColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinMixNull()
            Me(Me.m_dttblBin.BinMixColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinSplit() As Boolean
            Get
                Try
                    ' BinSplit uses the same three-state Boolean rule as BinMix.
                    Return CType(Me(Me.m_dttblBin.BinSplitColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinSplit' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_dttblBin.BinSplitColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinSplitNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinSplitColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinSplitNull()
            Me(Me.m_dttblBin.BinSplitColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BoxSerialNo() As String
            Get
                Try
                    ' In Visual Basic, CType cannot convert DBNull to String either, so a null
                    ' BoxSerialNo throws here rather than returning Nothing or an empty string.
                    Return CType(Me(Me.m_dttblBin.BoxSerialNoColumn), String)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BoxSerialNo' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                ' Writing an empty string stores a value, not DBNull. Use SetBoxSerialNoNull to
                ' clear the column.
                Me(Me.m_dttblBin.BoxSerialNoColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBoxSerialNoNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BoxSerialNoColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBoxSerialNoNull()
            Me(Me.m_dttblBin.BoxSerialNoColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinMark() As Boolean
            Get
                Try
                    ' BinMark follows the same three-state Boolean rule: a null column throws
                    ' instead of reading as False.
                    Return CType(Me(Me.m_dttblBin.BinMarkColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinMark' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_dttblBin.BinMarkColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinMarkNull() As Boolean
            Return Me.IsNull(Me.m_dttblBin.BinMarkColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinMarkNull()
            Me(Me.m_dttblBin.BinMarkColumn) = System.Convert.DBNull
        End Sub

        '----------------------------------------------------------------------------
        Public Property BinGradeMaxWeight() As Single
            Get
                Try
                    ' BinGradeMaxWeight uses the Single pattern. A null column throws
                    ' StrongTypingException here.
                    Return CType(Me(Me.m_dttblBin.BinGradeMaxWeightColumn), Single)
                Catch e As InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'BinGradeMaxWeight' in table 'dtDataTable' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set(ByVal Value As Single)
                ' Storing a Single marks the column as not null, so IsBinGradeMaxWeightNull
                ' returns False afterwards until SetBinGradeMaxWeightNull is called.
                Me(Me.m_dttblBin.BinGradeMaxWeightColumn) = Value
            End Set
        End Property

        '----------------------------------------------------------------------------
        Public Function IsBinGradeMaxWeightNull() As Boolean
            ' Returns True when the grade maximum has never been set or has been cleared. Check
            ' this before reading BinGradeMaxWeight.
            Return Me.IsNull(Me.m_dttblBin.BinGradeMaxWeightColumn)
        End Function

        '--------------------------------------------------------------------------
        Public Sub SetBinGradeMaxWeightNull()
            ' This is the only way to put DBNull back into BinGradeMaxWeight, since the property
            ' setter accepts only a Single.
            Me(Me.m_dttblBin.BinGradeMaxWeightColumn) = System.Convert.DBNull
        End Sub

    End Class

End Class
