Partial Friend NotInheritable Class clsDbtblSheets


#Region "<< GetWayPoints >>"



    ''' <summary>
    ''' Runs one join across tblSheets, tblBoat and tblBoatTripLine and returns the result as an
    ''' untyped DataTable. The strHaving text is appended verbatim after the final ON clause, so the
    ''' caller supplies any WHERE, HAVING or ORDER BY text. An empty string returns every joined
    ''' trip line.
    ''' </summary>
    Friend Shared Function GetWayPoints(strHaving As String) As DataTable

        ' Inner joins drop any trip line without a matching boat or sheet row. The Date column
        ' comes back as text in day/month/year form, not as a DateTime, so sorting on it in the
        ' DataTable is textual. The query ends with a space so strHaving can start directly with a
        ' keyword.
        Dim strSQL As String = "SELECT tblBoatTripLine.fldBoatTripSheetID, tblBoatTripLine.fldBoatTripBoatID, tblBoatTripLine.fldBoatTripLineNo, 
                    tblBoat.BoatName, [fldBoatTripLineLAT], [fldBoatTripLineLON], 
                    Format([SheetDate],'dd/MM/yyyy') AS [Date], tblBoatTripLine.fldBoatTripLineDepth , tblBoatTripLine.fldBoatTripLineBaskets
                    FROM tblSheets 
                    INNER JOIN (tblBoat 
                    INNER JOIN tblBoatTripLine 
                    ON tblBoat.BoatID = tblBoatTripLine.fldBoatTripBoatID) 
                    ON tblSheets.SheetID = tblBoatTripLine.fldBoatTripSheetID " & strHaving

        ' Any failure is rethrown as an ApplicationException that names this method and keeps the
        ' original as InnerException. That covers opening the connection, a syntax error coming
        ' from strHaving, or a Fill error.
        Try
            ' g_strConnectionString is shared by every query in this class, so each call opens and
            ' disposes its own connection.
            Using SqlCon As New SqlClient.SqlConnection(g_strConnectionString)
                SqlCon.Open()

                Using SqlCmd As New SqlClient.SqlCommand(strSQL, SqlCon)
                    'create a data adapater for the SqlCommand.
                    Using daFillDataTable As New SqlClient.SqlDataAdapter(SqlCmd)
                        'use the data adapater to populate to a datatable.
                        GetWayPoints = New DataTable
                        ' Fill builds the columns from the result schema. A query matching nothing
                        ' still returns a table with those columns and zero rows, never Nothing.
                        daFillDataTable.Fill(GetWayPoints)
                    End Using
                End Using

                ' The Using block disposes the connection even when Fill throws; this Close runs
                ' only on the normal path.
                SqlCon.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblSheets.GetWayPoints: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
        End Try

        Return GetWayPoints

    End Function


#End Region

#Region "<< GetLastSheet >>"

    ''' <summary>
    ''' Get the Last Sheet available.
    ''' </summary>
    ''' <returns>The last sheet available.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetLastSheet() As DataTable

        ' The last sheet is the one with the highest SheetID, not the latest SheetDate. An empty
        ' tblSheets yields a table with zero rows. The six columns match the typed clsDttblSheets
        ' layout.
        Dim strSQL As String = "SELECT TOP(1) [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], " &
            "[SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY [SheetID] DESC;"
        Try
            Using SqlCon As New SqlClient.SqlConnection(g_strConnectionString)
                SqlCon.Open()

                Using SqlCmd As New SqlClient.SqlCommand(strSQL, SqlCon)
                    'create a data adapater for the SqlCommand.
                    Using daFillDataTable As New SqlClient.SqlDataAdapter(SqlCmd)
                        'use the data adapater to populate to a datatable.
                        GetLastSheet = New DataTable
                        daFillDataTable.Fill(GetLastSheet)
                    End Using
                End Using

                SqlCon.Close()
            End Using

        Catch ex As Exception
            ' Same wrapping as the other queries: the method name is in the message and the
            ' original exception is kept as inner.
            Throw New ApplicationException("clsDbtblSheets.GetLastSheet: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
        End Try

        Return GetLastSheet

    End Function

    ''' <summary>
    ''' Get the first Sheet available.
    ''' </summary>
    ''' <returns>The first sheet available.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetFirstSheet() As DataTable

        ' Mirrors GetLastSheet with ascending order, so the lowest SheetID counts as the first
        ' sheet.
        Dim strSQL As String = "SELECT TOP(1) [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], " &
            "[SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY [SheetID] ASC;"

        Try
            Using SqlCon As New SqlClient.SqlConnection(g_strConnectionString)
                SqlCon.Open()

                Using SqlCmd As New SqlClient.SqlCommand(strSQL, SqlCon)
                    'create a data adapater for the SqlCommand.
                    Using daFillDataTable As New SqlClient.SqlDataAdapter(SqlCmd)
                        'use the data adapater to populate to a datatable.
                        GetFirstSheet = New DataTable
                        daFillDataTable.Fill(GetFirstSheet)
                    End Using
                End Using

                SqlCon.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblSheets.GetFirstSheet: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
        End Try

        Return GetFirstSheet

    End Function


    ''' <summary>
    ''' Get the Next Sheet available.
    ''' </summary>
    ''' <param name="intSheetID">The current sheet ID/SheetNo</param>
    ''' <returns>The next sheet available.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetNextSheet(intSheetID As Integer) As DataTable

        ' Holds the adjacent ID found by GetAdjacentSheetID. That is the sheet itself when no
        ' higher ID exists.
        Dim intNextSheet As Integer

        Try
            ' Gaps in the IDs are skipped because the lookup uses MIN over greater IDs rather than
            ' adding one. With IDs 3, 5 and 8, passing 5 gives 8. Passing 8 gives 8 again, so at
            ' the end the caller gets the same sheet back.
            intNextSheet = GetAdjacentSheetID(intSheetID, True)
            GetNextSheet = GetDataTable(intNextSheet)

            ' If no row came back for the chosen ID, the sheet for the original ID is loaded
            ' instead. When that ID has no row either, the returned table is still empty.
            If GetNextSheet.Rows.Count = 0 Then
                GetNextSheet = GetDataTable(intSheetID)
            End If

            Return GetNextSheet

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblSheets.GetNextSheet: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Get the Previous Sheet available.
    ''' </summary>
    ''' <param name="intSheetID">The current sheet ID/SheetNo</param>
    ''' <returns>The previous sheets available.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetPreviousSheet(intSheetID As Integer) As DataTable

        ' Despite its name, this holds the next lower SheetID, or intSheetID itself when nothing
        ' lower exists.
        Dim intNextSheet As Integer

        Try
            ' With IDs 3, 5 and 8, passing 5 gives 3. Passing 3 gives 3, so at the start the same
            ' sheet is returned.
            intNextSheet = GetAdjacentSheetID(intSheetID, False)
            GetPreviousSheet = GetDataTable(intNextSheet)

            ' Same fallback as GetNextSheet: an empty result reloads the original ID.
            If GetPreviousSheet.Rows.Count = 0 Then
                GetPreviousSheet = GetDataTable(intSheetID)
            End If

            Return GetPreviousSheet

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblSheets.GetPreviousSheet: Error retrieving data from table ""tblSheets"": " & ex.Message, ex)
        End Try


    End Function

    ''' <summary>
    ''' Finds the nearest existing SheetID above or below intSheetID, using a parameterised scalar
    ''' query. It has no Try block, so errors reach GetNextSheet or GetPreviousSheet, which wrap
    ''' them.
    ''' </summary>
    Private Shared Function GetAdjacentSheetID(intSheetID As Integer, blnNext As Boolean) As Integer
        ' MIN over the greater IDs gives the next sheet and MAX over the lesser IDs gives the
        ' previous one. An aggregate over no rows still returns one row holding NULL.
        Dim strSQL As String = If(blnNext,
            "SELECT MIN([SheetID]) FROM [tblSheets] WHERE [SheetID] > @SheetID;",
            "SELECT MAX([SheetID]) FROM [tblSheets] WHERE [SheetID] < @SheetID;")
        Using SqlCon As New SqlClient.SqlConnection(g_strConnectionString)
            SqlCon.Open()
            Using SqlCmd As New SqlClient.SqlCommand(strSQL, SqlCon)
                SqlCmd.Parameters.AddWithValue("@SheetID", intSheetID)
                Dim objResult As Object = SqlCmd.ExecuteScalar()
                ' The NULL from an empty aggregate arrives as DBNull. The Nothing test covers a
                ' missing row. Either way the caller gets its own ID back, which means there is no
                ' move.
                If objResult Is Nothing OrElse IsDBNull(objResult) Then Return intSheetID
                ' SheetID is an integer column, so the conversion does not lose anything.
                Return CInt(objResult)
            End Using
        End Using
    End Function


#End Region

#Region "<< Typed DataTable >>"

    ''' <summary>
    ''' Strongly typed table for tblSheets. Column fields are created by InitClass for a new table,
    ''' or rebound by name through InitVars after cloning or deserialising. Row changes are
    ''' re-raised as typed events whose arguments carry clsDrtblSheets rows.
    ''' </summary>
    Friend Class clsDttblSheets
        Inherits TypedTableBase(Of clsDrtblSheets)

        ''' <summary>
        ''' These fields are read by every typed row property, so they must be set before any row
        ''' accessor runs.
        ''' </summary>
        Private m_dcSheetID As DataColumn
        Private m_dcSheetDate As DataColumn
        Private m_dcSheetEmployeeID As DataColumn
        Private m_dcSheetSnapshot As DataColumn
        Private m_dcSheetDailyStaff As DataColumn
        Private m_dcSSMA_TimeStamp As DataColumn

        ''' <summary>
        ''' Each event is raised in the matching On... override, after the base DataTable event has
        ''' fired.
        ''' </summary>
        Public Event tblSheetsRowChanging As tblSheetsRowChangeEventHandler
        Public Event tblSheetsRowChanged As tblSheetsRowChangeEventHandler
        Public Event tblSheetsRowDeleting As tblSheetsRowChangeEventHandler
        Public Event tblSheetsRowDeleted As tblSheetsRowChangeEventHandler

        Public Delegate Sub tblSheetsRowChangeEventHandler(sender As Object, e As clsDttblSheetsRowChangeEventArgs)

        ''' <summary>
        ''' BeginInit and EndInit bracket the column creation, so the table is fully built before it
        ''' is used.
        ''' </summary>
        Public Sub New()
            Me.TableName = "tblSheets"
            Me.BeginInit()
            InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings, not columns, and leaves the column fields unset until
        ''' InitVars is called. It reads table.DataSet, so passing a table that has no DataSet
        ''' raises a NullReferenceException.
        ''' </summary>
        Friend Sub New(table As DataTable)
            Me.TableName = table.TableName
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Serialization constructor: the base restores the columns, then InitVars binds the fields
        ''' to them by name.
        ''' </summary>
        Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            InitVars()
        End Sub

        Public ReadOnly Property SheetIDColumn As DataColumn
            Get
                Return m_dcSheetID
            End Get
        End Property

        Public ReadOnly Property SheetDateColumn As DataColumn
            Get
                Return m_dcSheetDate
            End Get
        End Property

        Public ReadOnly Property SheetEmployeeIDColumn As DataColumn
            Get
                Return m_dcSheetEmployeeID
            End Get
        End Property

        Public ReadOnly Property SheetSnapshotColumn As DataColumn
            Get
                Return m_dcSheetSnapshot
            End Get
        End Property

        Public ReadOnly Property SheetDailyStaffColumn As DataColumn
            Get
                Return m_dcSheetDailyStaff
            End Get
        End Property

        Public ReadOnly Property SSMA_TimeStampColumn As DataColumn
            Get
                Return m_dcSSMA_TimeStamp
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast succeeds because NewRowFromBuilder makes every row a clsDrtblSheets. An
        ''' out-of-range index throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Integer) As clsDrtblSheets
            Get
                Return CType(Me.Rows(index), clsDrtblSheets)
            End Get
        End Property

        Public Sub AddtblSheetsRow(row As clsDrtblSheets)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The values are assigned positionally, so the array order must match the column order in
        ''' InitClass. SSMA_TimeStamp gets an empty byte array because that column rejects DBNull.
        ''' Adding the row fires the change events.
        ''' </summary>
        Public Function AddtblSheetsRow(SheetID As Integer, SheetDate As DateTime, SheetEmployeeID As Integer, SheetSnapshot As Boolean, SheetDailyStaff As Integer) As clsDrtblSheets
            Dim rowtblSheets As clsDrtblSheets = CType(Me.NewRow(), clsDrtblSheets)
            Dim columnValuesArray() As Object = New Object() {SheetID, SheetDate, SheetEmployeeID, SheetSnapshot, SheetDailyStaff, New Byte() {}}
            rowtblSheets.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblSheets)
            Return rowtblSheets
        End Function

        ''' <summary>
        ''' MyBase.Clone creates the copy through CreateInstance. InitVars then points the copy's
        ''' fields at its own columns rather than leaving them unset.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDttblSheets = CType(MyBase.Clone(), clsDttblSheets)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base class calls this whenever it needs a new table of the same type, for example
        ''' while cloning.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblSheets()
        End Function

        ''' <summary>
        ''' Columns.Item(name) returns Nothing for a missing name, so a table lacking any of these
        ''' columns leaves that field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            m_dcSheetID = Me.Columns("SheetID")
            m_dcSheetDate = Me.Columns("SheetDate")
            m_dcSheetEmployeeID = Me.Columns("SheetEmployeeID")
            m_dcSheetSnapshot = Me.Columns("SheetSnapshot")
            m_dcSheetDailyStaff = Me.Columns("SheetDailyStaff")
            m_dcSSMA_TimeStamp = Me.Columns("SSMA_TimeStamp")
        End Sub

        ''' <summary>
        ''' The insertion order here fixes the ItemArray order used by AddtblSheetsRow. Only SheetID
        ''' and SSMA_TimeStamp reject DBNull; the other four have Is...Null and Set...Null helpers
        ''' on the row.
        ''' </summary>
        Private Sub InitClass()
            m_dcSheetID = New DataColumn("SheetID", GetType(Integer), Nothing, MappingType.Element)
            m_dcSheetID.AllowDBNull = False
            Me.Columns.Add(m_dcSheetID)
            m_dcSheetDate = New DataColumn("SheetDate", GetType(DateTime), Nothing, MappingType.Element)
            m_dcSheetDate.AllowDBNull = True
            Me.Columns.Add(m_dcSheetDate)
            m_dcSheetEmployeeID = New DataColumn("SheetEmployeeID", GetType(Integer), Nothing, MappingType.Element)
            m_dcSheetEmployeeID.AllowDBNull = True
            Me.Columns.Add(m_dcSheetEmployeeID)
            m_dcSheetSnapshot = New DataColumn("SheetSnapshot", GetType(Boolean), Nothing, MappingType.Element)
            m_dcSheetSnapshot.AllowDBNull = True
            Me.Columns.Add(m_dcSheetSnapshot)
            m_dcSheetDailyStaff = New DataColumn("SheetDailyStaff", GetType(Integer), Nothing, MappingType.Element)
            m_dcSheetDailyStaff.AllowDBNull = True
            Me.Columns.Add(m_dcSheetDailyStaff)
            m_dcSSMA_TimeStamp = New DataColumn("SSMA_TimeStamp", GetType(Byte()), Nothing, MappingType.Element)
            m_dcSSMA_TimeStamp.AllowDBNull = False
            Me.Columns.Add(m_dcSSMA_TimeStamp)
        End Sub

        ''' <summary>
        ''' The new row is detached until it is passed to AddtblSheetsRow or Rows.Add.
        ''' </summary>
        Public Function NewtblSheetsRow() As clsDrtblSheets
            Return CType(Me.NewRow(), clsDrtblSheets)
        End Function

        ''' <summary>
        ''' DataTable calls this for every new row, which is what makes every cast to clsDrtblSheets
        ''' in this class valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New clsDrtblSheets(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(clsDrtblSheets)
        End Function

        ''' <summary>
        ''' The base handler runs first, so ordinary RowChanged subscribers see the change before
        ''' the typed event fires.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tblSheetsRowChanged(Me, New clsDttblSheetsRowChangeEventArgs(CType(e.Row, clsDrtblSheets), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tblSheetsRowChanging(Me, New clsDttblSheetsRowChangeEventArgs(CType(e.Row, clsDrtblSheets), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tblSheetsRowDeleted(Me, New clsDttblSheetsRowChangeEventArgs(CType(e.Row, clsDrtblSheets), e.Action))
        End Sub

        ''' <summary>
        ''' Deleting fires before the row state becomes Deleted; typed subscribers still receive the
        ''' live row.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tblSheetsRowDeleting(Me, New clsDttblSheetsRowChangeEventArgs(CType(e.Row, clsDrtblSheets), e.Action))
        End Sub

        Public Sub RemovetblSheetsRow(row As clsDrtblSheets)
            Me.Rows.Remove(row)
        End Sub

    End Class

#End Region

#Region "<< Typed DataRow >>"

    ''' <summary>
    ''' Typed row. Each property reads or writes through the column fields of the owning
    ''' clsDttblSheets, which is captured once at construction.
    ''' </summary>
    Friend Class clsDrtblSheets
        Inherits DataRow

        Private m_dttblSheets As clsDttblSheets

        Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
            ' Table is already set by the builder, so the owning typed table is available for
            ' every accessor.
            m_dttblSheets = CType(Me.Table, clsDttblSheets)
        End Sub

        Public Property SheetID As Integer
            Get
                ' SheetID rejects DBNull, so a direct conversion is enough here.
                Return CInt(Me(m_dttblSheets.SheetIDColumn))
            End Get
            Set(value As Integer)
                Me(m_dttblSheets.SheetIDColumn) = value
            End Set
        End Property

        Public Property SheetDate As DateTime
            Get
                ' CDate on a DBNull value throws InvalidCastException, which is turned into
                ' StrongTypingException. Call IsSheetDateNull before reading.
                Try
                    Return CDate(Me(m_dttblSheets.SheetDateColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SheetDate' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As DateTime)
                Me(m_dttblSheets.SheetDateColumn) = value
            End Set
        End Property

        Public Function IsSheetDateNull() As Boolean
            Return Me.IsNull(m_dttblSheets.SheetDateColumn)
        End Function

        Public Sub SetSheetDateNull()
            ' Allowed because SheetDate has AllowDBNull set to True.
            Me(m_dttblSheets.SheetDateColumn) = Convert.DBNull
        End Sub

        Public Property SheetEmployeeID As Integer
            Get
                Try
                    ' Same pattern as SheetDate: a DBNull value surfaces as StrongTypingException;
                    ' IsSheetEmployeeIDNull avoids it.
                    Return CInt(Me(m_dttblSheets.SheetEmployeeIDColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SheetEmployeeID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Integer)
                Me(m_dttblSheets.SheetEmployeeIDColumn) = value
            End Set
        End Property

        Public Function IsSheetEmployeeIDNull() As Boolean
            Return Me.IsNull(m_dttblSheets.SheetEmployeeIDColumn)
        End Function

        Public Sub SetSheetEmployeeIDNull()
            Me(m_dttblSheets.SheetEmployeeIDColumn) = Convert.DBNull
        End Sub

        Public Property SheetSnapshot As Boolean
            Get
                Try
                    ' CBool on DBNull fails the same way; check IsSheetSnapshotNull first.
                    Return CBool(Me(m_dttblSheets.SheetSnapshotColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SheetSnapshot' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Boolean)
                Me(m_dttblSheets.SheetSnapshotColumn) = value
            End Set
        End Property

        Public Function IsSheetSnapshotNull() As Boolean
            Return Me.IsNull(m_dttblSheets.SheetSnapshotColumn)
        End Function

        Public Sub SetSheetSnapshotNull()
            Me(m_dttblSheets.SheetSnapshotColumn) = Convert.DBNull
        End Sub

        Public Property SheetDailyStaff As Integer
            Get
                Try
                    ' A null SheetDailyStaff raises StrongTypingException; use
                    ' IsSheetDailyStaffNull before reading.
                    Return CInt(Me(m_dttblSheets.SheetDailyStaffColumn))
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SheetDailyStaff' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(value As Integer)
                Me(m_dttblSheets.SheetDailyStaffColumn) = value
            End Set
        End Property

        Public Function IsSheetDailyStaffNull() As Boolean
            Return Me.IsNull(m_dttblSheets.SheetDailyStaffColumn)
        End Function

        Public Sub SetSheetDailyStaffNull()
            Me(m_dttblSheets.SheetDailyStaffColumn) = Convert.DBNull
        End Sub

        Public Property SSMA_TimeStamp As Byte()
            Get
                ' SSMA_TimeStamp rejects DBNull, so this getter has no Try block; new rows get an
                ' empty array from AddtblSheetsRow.
                Return CType(Me(m_dttblSheets.SSMA_TimeStampColumn), Byte())
            End Get
            Set(value As Byte())
                Me(m_dttblSheets.SSMA_TimeStampColumn) = value
            End Set
        End Property

    End Class

#End Region

#Region "<< Row Change EventArgs >>"

    ''' <summary>
    ''' Carries the typed row and the DataRowAction for the four table events. Both are fixed at
    ''' construction and read-only afterwards.
    ''' </summary>
    Friend Class clsDttblSheetsRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrtblSheets
        Private eventAction As DataRowAction

        Public Sub New(row As clsDrtblSheets, action As DataRowAction)
            MyBase.New()
            eventRow = row
            eventAction = action
        End Sub

        Public ReadOnly Property Row As clsDrtblSheets
            Get
                Return eventRow
            End Get
        End Property

        Public ReadOnly Property Action As DataRowAction
            Get
                Return eventAction
            End Get
        End Property

    End Class

#End Region

End Class
