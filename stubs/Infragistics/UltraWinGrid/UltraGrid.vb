' Stand-in for Infragistics.Win.UltraWinGrid.UltraGrid (Infragistics WinForms): a data grid on a plain
' DataGridView. Binding DataSource builds one band of columns from the list and raises
' InitializeLayout; the columns' settings (Hidden, Caption, VisiblePosition, Format, CellActivation,
' ValueList) are shown on the view; rows and cells read and write the bound items; a changed row is
' committed to its DataTable when it is left, when the focus leaves the grid, by UpdateData or before
' AddNew, between BeforeRowUpdate and AfterRowUpdate, and boxes bound to the same list show it again.
' KeyDown, Enter and LostFocus come from the grid itself, also while a cell is being edited.
Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGrid
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event InitializeRow As EventHandler(Of InitializeRowEventArgs)
        Public Event AfterRowActivate As EventHandler
        Public Event AfterCellActivate As EventHandler
        Public Event BeforeRowUpdate As EventHandler(Of CancelableRowEventArgs)
        Public Event AfterRowUpdate As EventHandler(Of RowEventArgs)
        Public Event BeforeRowsDeleted As EventHandler(Of BeforeRowsDeletedEventArgs)
        Public Event AfterRowsDeleted As EventHandler
        Public Event CellChange As EventHandler(Of CellEventArgs)
        Public Event ClickCell As EventHandler(Of ClickCellEventArgs)

        ' The view: a DataGridView that hands every key, also those typed into its editor, to the grid
        ' first.
        Friend Class GridView
            Inherits DataGridView

            Private ReadOnly m_Owner As UltraGrid

            Friend Sub New(aOwner As UltraGrid)
                m_Owner = aOwner
            End Sub

            Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
                Const WM_KEYDOWN As Integer = &H100
                Const WM_SYSKEYDOWN As Integer = &H104
                If msg.Msg = WM_KEYDOWN OrElse msg.Msg = WM_SYSKEYDOWN Then
                    If m_Owner.RaiseKeyDown(keyData) Then Return True
                    ' Down from the last row (or in an empty grid) goes on to a new row where the layout
                    ' allows an add row.
                    If keyData = Keys.Down AndAlso m_Owner.AllowsAddRow() AndAlso m_Owner.DataSource IsNot Nothing AndAlso
                       ((Me.CurrentCell Is Nothing AndAlso m_Owner.ListCount = 0) OrElse (Me.CurrentCell IsNot Nothing AndAlso Me.CurrentCell.RowIndex = m_Owner.ListCount - 1)) Then
                        Me.EndEdit()
                        m_Owner.AddNewRow()
                        Return True
                    End If
                    ' Delete on the view (not in a cell's editor) deletes the selected rows as
                    ' DeleteSelectedRows does: Mono's view removes them from the list itself and raises
                    ' no UserDeletingRow or UserDeletedRow.
                    If keyData = Keys.Delete AndAlso msg.HWnd = Me.Handle AndAlso Me.AllowUserToDeleteRows AndAlso m_Owner.Selected.Rows.Count > 0 Then
                        m_Owner.DeleteSelectedRows()
                        Return True
                    End If
                End If
                Return MyBase.ProcessCmdKey(msg, keyData)
            End Function

            ' A row is committed (BeforeRowUpdate may keep it) before the view leaves it: Mono's view
            ' validates no row and its list commits the row as soon as the position moves.
            Protected Overrides Function SetCurrentCellAddressCore(columnIndex As Integer, rowIndex As Integer, setAnchorCellAddress As Boolean, validateCurrentCell As Boolean, throughMouseClick As Boolean) As Boolean
                If rowIndex <> Me.CurrentCellAddress.Y AndAlso Not m_Owner.LeaveRow(Me.CurrentCellAddress.Y) Then Return False
                Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
            End Function

            ' Keys typed into the editor go to the form's KeyPreview first, as keys typed into the
            ' view itself do (Mono's view keeps the editor's keys to itself).
            Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
                If Me.EditingControl IsNot Nothing AndAlso m.HWnd <> Me.Handle AndAlso m_Owner.PreviewKeyOnParent(m) Then Return True
                Return MyBase.ProcessKeyPreview(m)
            End Function

            ' Tab and Shift+Tab go to the next (previous) visible cell in display order: Mono's view
            ' steps onto a hidden column and from there to the first visible column by index.
            Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
                If e.KeyCode = Keys.Tab AndAlso Not e.Control AndAlso Me.CurrentCell IsNot Nothing Then Return m_Owner.MoveByTab(Me.CurrentCell.RowIndex, Me.CurrentCell.ColumnIndex, Not e.Shift)
                Return MyBase.ProcessDataGridViewKey(e)
            End Function

            ' Left for another control while a cell is edited, Mono's view closes the editor, which has
            ' the focus, before that control gets it, and the focus then goes nowhere (keys reach no
            ' control): once the click or key is done, the control the view was left for gets the focus.
            ' For Tab the form has made it active as the view is left; for a click, only afterwards.
            Protected Overrides Sub OnLeave(e As EventArgs)
                Dim ctlLeftFor As Control = If(Me.EditingControl IsNot Nothing AndAlso Me.EditingControl.Focused, ActiveControlOf(Me.FindForm()), Nothing)
                MyBase.OnLeave(e)
                If ctlLeftFor IsNot Nothing AndAlso Me.IsHandleCreated Then Me.BeginInvoke(New Action(Of Control)(AddressOf FocusActiveControl), ctlLeftFor)
            End Sub

            Private Sub FocusActiveControl(ctlLeftFor As Control)
                Dim frmForm As Form = Me.FindForm()
                If frmForm Is Nothing OrElse frmForm.IsDisposed OrElse frmForm.ContainsFocus Then Exit Sub
                If ctlLeftFor.IsDisposed OrElse ctlLeftFor Is m_Owner OrElse m_Owner.Contains(ctlLeftFor) Then ctlLeftFor = ActiveControlOf(frmForm)
                ctlLeftFor.Focus()
            End Sub

            Private Shared Function ActiveControlOf(ctlActive As Control) As Control
                Do While TypeOf ctlActive Is ContainerControl AndAlso CType(ctlActive, ContainerControl).ActiveControl IsNot Nothing
                    ctlActive = CType(ctlActive, ContainerControl).ActiveControl
                Loop
                Return ctlActive
            End Function
        End Class

        ' A text cell that takes a value-list column's shown text back as the list's value. A text
        ' not in the list raises the list's ItemNotInList and is refused.
        Friend Class GridTextCell
            Inherits DataGridViewTextBoxCell

            Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As System.ComponentModel.TypeConverter, valueTypeConverter As System.ComponentModel.TypeConverter) As Object
                Dim aColumn As UltraGridColumn = If(Me.OwningColumn Is Nothing, Nothing, TryCast(Me.OwningColumn.Tag, UltraGridColumn))
                ' An empty text is an empty (DBNull) value: Mono's view cannot parse it into a number,
                ' and an edit it cannot parse makes it commit the whole row, an empty new row too.
                If aColumn IsNot Nothing AndAlso aColumn.DataType IsNot GetType(String) AndAlso Convert.ToString(formattedValue) = "" Then Return DBNull.Value
                If aColumn Is Nothing OrElse aColumn.ValueList Is Nothing Then
                    Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
                End If
                Dim strText As String = Convert.ToString(formattedValue)
                If strText = "" Then Return DBNull.Value
                Dim blnFound As Boolean
                Dim objValue As Object = aColumn.ValueList.GetValue(strText, blnFound)
                If blnFound Then Return objValue
                If aColumn.Band.Layout.Grid IsNot Nothing Then aColumn.Band.Layout.Grid.RaiseItemNotInList(aColumn)
                Throw New FormatException("'" & strText & "' is not in the list.")
            End Function
        End Class

        Private WithEvents m_View As GridView
        Private ReadOnly m_Layout As UltraGridLayout
        Private ReadOnly m_Rows As RowsCollection
        Private ReadOnly m_Selected As SelectedObjects
        Private ReadOnly m_ScrollRegion As RowScrollRegion
        Private m_DataSource As Object
        Private m_List As IList
        ' Items changed in code or by the user and not yet committed (besides DataRowViews in edit).
        Private ReadOnly m_Dirty As New List(Of Object)
        ' Rows selected from code (the view cannot select rows while it selects cells).
        Private ReadOnly m_SelectedObjects As New List(Of Object)
        Private m_LastActiveObject As Object
        Private m_Binding As Boolean
        Private m_RaisingLostFocus As Boolean
        Private m_FocusInside As Boolean

        Public Sub New()
            m_Layout = New UltraGridLayout(Me)
            m_Rows = New RowsCollection(Me)
            m_Selected = New SelectedObjects(Me)
            m_ScrollRegion = New RowScrollRegion(Me)
            m_View = New GridView(Me)
            m_View.Dock = DockStyle.Fill
            m_View.AutoGenerateColumns = False
            m_View.AllowUserToAddRows = False
            m_View.AllowUserToResizeRows = False
            m_View.RowHeadersWidth = 24
            m_View.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            m_View.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Me.Controls.Add(m_View)
            AddHandler m_Layout.Changed, AddressOf Layout_Changed
            ApplyLayout()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            ApplyLayout()
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout
            Get
                Return m_Layout
            End Get
        End Property

        Public ReadOnly Property Rows As RowsCollection
            Get
                Return m_Rows
            End Get
        End Property

        Public ReadOnly Property Selected As SelectedObjects
            Get
                Return m_Selected
            End Get
        End Property

        Public ReadOnly Property ActiveRowScrollRegion As RowScrollRegion
            Get
                Return m_ScrollRegion
            End Get
        End Property

#Region "Binding"

        ' A DataTable, DataView, DataSet (its first table), BindingSource or any bindable list.
        ' Each assignment rebuilds the columns and raises InitializeLayout, then InitializeRow for
        ' every row.
        Public Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(value As Object)
                m_DataSource = value
                Bind()
            End Set
        End Property

        Private Sub Bind()
            Dim objSource As Object = m_DataSource
            Dim strMember As String = ""
            Dim aBand As UltraGridBand = m_Layout.Bands(0)

            m_Binding = True
            Try
                m_Dirty.Clear()
                m_SelectedObjects.Clear()
                m_LastActiveObject = Nothing
                m_View.DataSource = Nothing
                m_View.Columns.Clear()
                aBand.Columns.Clear()
                aBand.DisplayOrder.Clear()
                m_List = Nothing
                If objSource Is Nothing Then Exit Sub

                ' A DataSet shows its first table.
                If TypeOf objSource Is DataSet AndAlso CType(objSource, DataSet).Tables.Count > 0 Then
                    objSource = CType(objSource, DataSet).Tables(0)
                End If
                m_List = ResolveList(objSource)

                For Each pdProperty As System.ComponentModel.PropertyDescriptor In ItemProperties(m_List)
                    ' Child relations of a DataSet are not shown (all data here is single-band); a Byte()
                    ' value (a rowversion) is a column.
                    If GetType(IList).IsAssignableFrom(pdProperty.PropertyType) AndAlso pdProperty.PropertyType IsNot GetType(Byte()) Then Continue For
                    Dim aColumn As New UltraGridColumn(aBand, pdProperty.Name, pdProperty.PropertyType)
                    Dim dgvColumn As DataGridViewColumn
                    If pdProperty.PropertyType Is GetType(Boolean) Then
                        dgvColumn = New DataGridViewCheckBoxColumn()
                    Else
                        dgvColumn = New DataGridViewTextBoxColumn()
                        dgvColumn.CellTemplate = New GridTextCell()
                    End If
                    dgvColumn.Tag = aColumn
                    dgvColumn.Name = pdProperty.Name
                    dgvColumn.DataPropertyName = pdProperty.Name
                    ' The header shows the property's DisplayName (its name unless an attribute gives one).
                    aColumn.Header.Caption = pdProperty.DisplayName
                    dgvColumn.HeaderText = pdProperty.DisplayName
                    aColumn.ViewColumn = dgvColumn
                    aBand.Columns.Add(aColumn)
                    aBand.DisplayOrder.Add(aColumn)
                    m_View.Columns.Add(dgvColumn)
                Next

                m_View.DataSource = objSource
                m_View.DataMember = strMember
            Finally
                m_Binding = False
            End Try

            ApplyLayout()
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(m_Layout))
            ApplyLayout()
            ' The view may have put its current cell in a column the layout has hidden.
            If m_View.CurrentCell IsNot Nothing AndAlso Not m_View.Columns(m_View.CurrentCell.ColumnIndex).Visible AndAlso FirstVisibleColumnIndex() >= 0 Then
                m_Binding = True
                Try
                    m_View.CurrentCell = m_View.Rows(m_View.CurrentCell.RowIndex).Cells(FirstVisibleColumnIndex())
                Catch ex As InvalidOperationException
                Finally
                    m_Binding = False
                End Try
            End If
            For intIndex As Integer = 0 To ListCount - 1
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(GetRow(intIndex)))
            Next
            m_LastActiveObject = CurrentListObject()
        End Sub

        ' The list a source stands for: a DataTable's DefaultView, a BindingSource or list itself.
        Friend Shared Function ResolveList(objSource As Object) As IList
            If TypeOf objSource Is System.ComponentModel.IListSource Then Return CType(objSource, System.ComponentModel.IListSource).GetList()
            Return TryCast(objSource, IList)
        End Function

        ' The properties (columns) of the list's items.
        Friend Shared Function ItemProperties(lstItems As IList) As System.ComponentModel.PropertyDescriptorCollection
            If TypeOf lstItems Is System.ComponentModel.ITypedList Then Return CType(lstItems, System.ComponentModel.ITypedList).GetItemProperties(Nothing)
            If lstItems Is Nothing Then Return New System.ComponentModel.PropertyDescriptorCollection(Nothing)
            Dim piItem As Reflection.PropertyInfo = lstItems.GetType().GetProperty("Item", New Type() {GetType(Integer)})
            If piItem IsNot Nothing AndAlso piItem.PropertyType IsNot GetType(Object) Then Return System.ComponentModel.TypeDescriptor.GetProperties(piItem.PropertyType)
            If lstItems.Count > 0 Then Return System.ComponentModel.TypeDescriptor.GetProperties(lstItems(0))
            Return New System.ComponentModel.PropertyDescriptorCollection(Nothing)
        End Function

        Friend ReadOnly Property ListCount As Integer
            Get
                If m_List Is Nothing Then Return 0
                Return m_List.Count
            End Get
        End Property

        Friend Function GetRow(intIndex As Integer) As UltraGridRow
            Return New UltraGridRow(Me, m_Layout.Bands(0), m_List(intIndex), intIndex)
        End Function

        Friend Function IndexOf(objItem As Object) As Integer
            If m_List Is Nothing Then Return -1
            Return m_List.IndexOf(objItem)
        End Function

        Private Function RowFor(objItem As Object) As UltraGridRow
            If objItem Is Nothing Then Return Nothing
            Return New UltraGridRow(Me, m_Layout.Bands(0), objItem, -1)
        End Function

        Private Function CurrentListObject() As Object
            If m_View.CurrentCell Is Nothing Then Return Nothing
            Dim intIndex As Integer = m_View.CurrentCell.RowIndex
            If intIndex < 0 OrElse intIndex >= ListCount Then Return Nothing
            Return m_List(intIndex)
        End Function

#End Region

#Region "Layout"

        Private Sub Layout_Changed(sender As Object, e As EventArgs)
            ApplyLayout()
        End Sub

        ' Shows the layout's behaviour settings and cheap appearance settings on the view.
        Private Sub ApplyLayout()
            Dim aOverride As UltraGridOverride = m_Layout.Override
            m_View.AllowUserToDeleteRows = aOverride.AllowDelete <> Infragistics.Win.DefaultableBoolean.False
            m_View.ReadOnly = aOverride.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            m_View.RowHeadersVisible = aOverride.RowSelectors <> Infragistics.Win.DefaultableBoolean.False
            If aOverride.CellClickAction = CellClickAction.RowSelect Then
                m_View.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                m_View.EditMode = DataGridViewEditMode.EditProgrammatically
            Else
                m_View.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                m_View.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            End If
            m_View.AutoSizeColumnsMode = If(m_Layout.AutoFitStyle = AutoFitStyle.ResizeAllColumns, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)

            Dim aCell As Infragistics.Win.Appearance = aOverride.CellAppearance
            m_View.DefaultCellStyle.BackColor = If(aCell.BackColor.IsEmpty, SystemColors.Window, aCell.BackColor)
            m_View.DefaultCellStyle.ForeColor = If(aCell.ForeColor.IsEmpty, SystemColors.WindowText, aCell.ForeColor)
            Dim aHeader As Infragistics.Win.Appearance = aOverride.HeaderAppearance
            If Not aHeader.BackColor.IsEmpty Then m_View.ColumnHeadersDefaultCellStyle.BackColor = aHeader.BackColor
            If Not aHeader.ForeColor.IsEmpty Then m_View.ColumnHeadersDefaultCellStyle.ForeColor = aHeader.ForeColor
            If Not m_Layout.Appearance.BackColor.IsEmpty Then m_View.BackgroundColor = m_Layout.Appearance.BackColor

            For Each aColumn As UltraGridColumn In m_Layout.Bands(0).Columns
                ApplyColumn(aColumn)
            Next
            ApplyColumnOrder()
        End Sub

        ' The view's own new row does not work with rows added through the list under Mono, so the
        ' add row is reached by Down from the last row (GridView.ProcessCmdKey) or by AddNew.
        Friend Function AllowsAddRow() As Boolean
            Dim aAllow As AllowAddNew = m_Layout.Override.AllowAddNew
            Return aAllow = AllowAddNew.FixedAddRowOnTop OrElse aAllow = AllowAddNew.TemplateOnBottom OrElse aAllow = AllowAddNew.Yes
        End Function

        Friend Sub ApplyColumn(aColumn As UltraGridColumn)
            Dim dgvColumn As DataGridViewColumn = aColumn.ViewColumn
            If dgvColumn Is Nothing OrElse dgvColumn.DataGridView Is Nothing Then Exit Sub
            Try
                dgvColumn.HeaderText = aColumn.Header.Caption
                dgvColumn.Visible = Not aColumn.Hidden
                ' Each column is told as well: Mono does not fill columns it has once sized to
                ' their contents.
                dgvColumn.AutoSizeMode = If(m_Layout.AutoFitStyle = AutoFitStyle.ResizeAllColumns, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
                dgvColumn.ReadOnly = aColumn.CellActivation <> Activation.AllowEdit
                If Not String.IsNullOrEmpty(aColumn.Format) Then
                    dgvColumn.DefaultCellStyle.Format = aColumn.Format
                ElseIf aColumn.Style = ColumnStyle.Time Then
                    dgvColumn.DefaultCellStyle.Format = "T"
                Else
                    dgvColumn.DefaultCellStyle.Format = ""
                End If
                Dim blnSort As Boolean = m_Layout.Override.HeaderClickAction = HeaderClickAction.SortMulti OrElse m_Layout.Override.HeaderClickAction = HeaderClickAction.SortSingle
                If TypeOf dgvColumn Is DataGridViewTextBoxColumn Then
                    dgvColumn.SortMode = If(blnSort, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                End If
            Catch ex As InvalidOperationException
                ' The view refuses to hide its current cell's column while that cell is being edited.
            End Try
        End Sub

        ' Each column in turn is put after all the others: Mono's view numbers its columns again after
        ' each DisplayIndex set, and puts a column set to a taken place after the column there when
        ' that column's Index is lower, so a column set straight to its place can land elsewhere.
        Friend Sub ApplyColumnOrder()
            Dim lstOrder As List(Of UltraGridColumn) = m_Layout.Bands(0).DisplayOrder
            For intPosition As Integer = 0 To lstOrder.Count - 1
                Dim dgvColumn As DataGridViewColumn = lstOrder(intPosition).ViewColumn
                If dgvColumn IsNot Nothing AndAlso dgvColumn.DataGridView IsNot Nothing AndAlso intPosition < m_View.Columns.Count Then
                    dgvColumn.DisplayIndex = m_View.Columns.Count
                End If
            Next
        End Sub

        Friend Sub AutoResizeColumns()
            If m_View.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None Then
                m_View.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            End If
        End Sub

        Friend Sub ScrollToLastRow()
            Try
                If m_View.Rows.Count > 0 Then m_View.FirstDisplayedScrollingRowIndex = m_View.Rows.Count - 1
            Catch ex As InvalidOperationException
            End Try
        End Sub

#End Region

#Region "Active row and cell, selection"

        Public Property ActiveRow As UltraGridRow
            Get
                Return RowFor(CurrentListObject())
            End Get
            Set(value As UltraGridRow)
                If value Is Nothing Then
                    SetCurrentCell(Nothing)
                    Exit Property
                End If
                Dim intIndex As Integer = IndexOf(value.ListObject)
                If intIndex < 0 OrElse intIndex >= m_View.Rows.Count Then Exit Property
                Dim intColumn As Integer = -1
                If m_View.CurrentCell IsNot Nothing Then intColumn = m_View.CurrentCell.ColumnIndex
                If intColumn < 0 OrElse Not m_View.Columns(intColumn).Visible Then intColumn = FirstVisibleColumnIndex()
                If intColumn < 0 Then Exit Property
                SetCurrentCell(m_View.Rows(intIndex).Cells(intColumn))
            End Set
        End Property

        Public Property ActiveCell As UltraGridCell
            Get
                Dim objItem As Object = CurrentListObject()
                If objItem Is Nothing Then Return Nothing
                Return New UltraGridCell(RowFor(objItem), ColumnFor(m_View.Columns(m_View.CurrentCell.ColumnIndex)))
            End Get
            Set(value As UltraGridCell)
                If value Is Nothing Then
                    SetCurrentCell(Nothing)
                Else
                    Dim dgvCell As DataGridViewCell = ViewCell(value)
                    If dgvCell IsNot Nothing AndAlso dgvCell.Visible Then SetCurrentCell(dgvCell)
                End If
            End Set
        End Property

        Private Function ColumnFor(dgvColumn As DataGridViewColumn) As UltraGridColumn
            For Each aColumn As UltraGridColumn In m_Layout.Bands(0).Columns
                If aColumn.ViewColumn Is dgvColumn Then Return aColumn
            Next
            Return Nothing
        End Function

        Private Function ViewCell(aCell As UltraGridCell) As DataGridViewCell
            Dim intIndex As Integer = IndexOf(aCell.Row.ListObject)
            If intIndex < 0 OrElse intIndex >= m_View.Rows.Count OrElse aCell.Column.ViewColumn Is Nothing Then Return Nothing
            Return m_View.Rows(intIndex).Cells(aCell.Column.ViewColumn.Index)
        End Function

        Private Function FirstVisibleColumnIndex() As Integer
            Dim dgvFirst As DataGridViewColumn = Nothing
            For Each dgvColumn As DataGridViewColumn In m_View.Columns
                If dgvColumn.Visible AndAlso (dgvFirst Is Nothing OrElse dgvColumn.DisplayIndex < dgvFirst.DisplayIndex) Then dgvFirst = dgvColumn
            Next
            If dgvFirst Is Nothing Then Return -1
            Return dgvFirst.Index
        End Function

        ' Moves the view's current cell; a row the BeforeRowUpdate handler keeps leaves it where it is.
        Private Sub SetCurrentCell(dgvCell As DataGridViewCell)
            ' Leaving a row commits it first (Mono's view does not validate a row left from code).
            Dim objItem As Object = CurrentListObject()
            If objItem IsNot Nothing AndAlso (dgvCell Is Nothing OrElse dgvCell.RowIndex <> m_View.CurrentCell.RowIndex) Then
                Try
                    If m_View.IsCurrentCellInEditMode Then m_View.EndEdit()
                Catch ex As Exception
                End Try
                Dim intRow As Integer = If(dgvCell Is Nothing, -1, dgvCell.RowIndex)
                Dim intColumn As Integer = If(dgvCell Is Nothing, -1, dgvCell.ColumnIndex)
                If Not CommitRow(objItem) Then Exit Sub
                ' A committed new row rebuilds the view (SyncView): the cell is taken again from it.
                If intRow >= 0 AndAlso dgvCell.DataGridView IsNot m_View AndAlso intRow < m_View.Rows.Count Then dgvCell = m_View.Rows(intRow).Cells(intColumn)
            End If
            Try
                m_View.CurrentCell = dgvCell
            Catch ex As InvalidOperationException
            End Try
            CheckActiveRowChanged()
        End Sub

        Friend Function IsRowSelected(objItem As Object) As Boolean
            Return SelectedListObjects().Contains(objItem)
        End Function

        Friend Sub SetRowSelected(objItem As Object, blnSelected As Boolean)
            m_SelectedObjects.Remove(objItem)
            If blnSelected Then m_SelectedObjects.Add(objItem)
            Dim intIndex As Integer = IndexOf(objItem)
            If intIndex >= 0 AndAlso intIndex < m_View.Rows.Count AndAlso m_View.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                m_View.Rows(intIndex).Selected = blnSelected
            End If
        End Sub

        Friend Function SelectedListObjects() As List(Of Object)
            Dim lstItems As New List(Of Object)
            For Each objItem As Object In m_SelectedObjects
                If IndexOf(objItem) >= 0 AndAlso Not lstItems.Contains(objItem) Then lstItems.Add(objItem)
            Next
            For Each dgvRow As DataGridViewRow In m_View.SelectedRows
                If dgvRow.Index >= 0 AndAlso dgvRow.Index < ListCount AndAlso Not lstItems.Contains(m_List(dgvRow.Index)) Then lstItems.Add(m_List(dgvRow.Index))
            Next
            Return lstItems
        End Function

        Friend Sub ClearSelectedRows()
            m_SelectedObjects.Clear()
            m_View.ClearSelection()
        End Sub

        Friend Function IsCellSelected(aCell As UltraGridCell) As Boolean
            Dim dgvCell As DataGridViewCell = ViewCell(aCell)
            Return dgvCell IsNot Nothing AndAlso dgvCell.Selected
        End Function

        Friend Sub SetCellSelected(aCell As UltraGridCell, blnSelected As Boolean)
            Dim dgvCell As DataGridViewCell = ViewCell(aCell)
            If dgvCell IsNot Nothing AndAlso dgvCell.Visible Then dgvCell.Selected = blnSelected
        End Sub

        ' The cell's shown text; while the cell is being edited, the editor's pending text.
        Friend Function GetCellText(aCell As UltraGridCell) As String
            Dim dgvCell As DataGridViewCell = ViewCell(aCell)
            If dgvCell IsNot Nothing Then
                If dgvCell Is m_View.CurrentCell AndAlso m_View.IsCurrentCellInEditMode Then
                    Return Convert.ToString(dgvCell.EditedFormattedValue)
                End If
                Return Convert.ToString(dgvCell.FormattedValue)
            End If
            Dim objValue As Object = aCell.Value
            Return If(IsDBNull(objValue) OrElse objValue Is Nothing, "", objValue.ToString())
        End Function

        Private Sub CheckActiveRowChanged()
            Dim objItem As Object = CurrentListObject()
            If objItem IsNot m_LastActiveObject Then
                m_LastActiveObject = objItem
                ' Raised when a row becomes active, never for none (as while the view rebinds).
                If Not m_Binding AndAlso objItem IsNot Nothing Then RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub m_View_CurrentCellChanged(sender As Object, e As EventArgs) Handles m_View.CurrentCellChanged
            If m_Binding Then Exit Sub
            CheckActiveRowChanged()
            If m_View.CurrentCell IsNot Nothing Then RaiseEvent AfterCellActivate(Me, EventArgs.Empty)
        End Sub

#End Region

#Region "Editing and committing"

        ' Called when a row's value is written in code: the row now has a pending change.
        Friend Sub RowValueChanged(objItem As Object)
            If Not m_Dirty.Contains(objItem) Then m_Dirty.Add(objItem)
            Dim intIndex As Integer = IndexOf(objItem)
            If intIndex >= 0 AndAlso intIndex < m_View.Rows.Count Then m_View.InvalidateRow(intIndex)
        End Sub

        Private Function IsDirty(objItem As Object) As Boolean
            If objItem Is Nothing Then Return False
            Dim drvRow As DataRowView = TryCast(objItem, DataRowView)
            If drvRow IsNot Nothing Then
                If drvRow.Row.RowState = DataRowState.Detached AndAlso Not drvRow.IsNew Then Return False
                Return drvRow.IsNew OrElse drvRow.Row.HasVersion(DataRowVersion.Proposed)
            End If
            Return m_Dirty.Contains(objItem)
        End Function

        ' A new row that holds only empty values and its columns' DefaultCellValue.
        Private Function IsUntouchedNewRow(objItem As Object) As Boolean
            Dim drvRow As DataRowView = TryCast(objItem, DataRowView)
            If drvRow Is Nothing OrElse Not drvRow.IsNew Then Return False
            For Each aColumn As UltraGridColumn In m_Layout.Bands(0).Columns
                Dim objValue As Object = drvRow(aColumn.Key)
                If Not IsDBNull(objValue) AndAlso Not objValue.Equals(aColumn.DefaultCellValue) Then Return False
            Next
            Return True
        End Function

        ' Commits one row: BeforeRowUpdate (which may cancel), the data source update, AfterRowUpdate.
        ' Returns False when the row was kept back.
        Private Function CommitRow(objItem As Object, Optional blnFromView As Boolean = False) As Boolean
            If Not IsDirty(objItem) Then
                m_Dirty.Remove(objItem)
                Return True
            End If
            ' A new row left with nothing typed into it is dropped, as the add row is.
            If IsUntouchedNewRow(objItem) Then
                m_Dirty.Remove(objItem)
                m_ListChanging = True
                Try
                    CType(objItem, DataRowView).CancelEdit()
                Finally
                    m_ListChanging = False
                End Try
                Return True
            End If
            Dim aRow As UltraGridRow = RowFor(objItem)
            Dim eBefore As New CancelableRowEventArgs(aRow)
            RaiseEvent BeforeRowUpdate(Me, eBefore)
            If eBefore.Cancel Then Return False
            m_Dirty.Remove(objItem)
            If TypeOf objItem Is System.ComponentModel.IEditableObject Then CType(objItem, System.ComponentModel.IEditableObject).EndEdit()
            RefreshBindings(objItem)
            ' While the view is moving between rows it is rebuilt once it has finished.
            If Not blnFromView Then
                SyncView()
            ElseIf m_View.IsHandleCreated Then
                m_View.BeginInvoke(New MethodInvoker(AddressOf SyncView))
            End If
            RaiseEvent AfterRowUpdate(Me, New RowEventArgs(aRow))
            Return True
        End Function

        ' Boxes bound to the same list (the form's CurrencyManager) show the committed row again:
        ' Mono's CurrencyManager did not hand the change on to its bindings (on any row but the
        ' first), so they kept the old values and wrote them back over the edit when left.
        Private Sub RefreshBindings(objItem As Object)
            If m_View.BindingContext Is Nothing OrElse m_View.DataSource Is Nothing Then Exit Sub
            Dim cmManager As CurrencyManager = TryCast(m_View.BindingContext(m_View.DataSource, m_View.DataMember), CurrencyManager)
            If cmManager Is Nothing OrElse cmManager.Position < 0 OrElse cmManager.Position >= cmManager.Count OrElse cmManager.Current IsNot objItem Then Exit Sub
            For Each bdBinding As Binding In cmManager.Bindings
                bdBinding.ReadValue()
            Next
        End Sub

        ' Mono's view shows a committed new row twice; it is rebuilt from the list when its row
        ' count no longer matches, keeping the current cell.
        Private Sub SyncView()
            If m_List Is Nothing OrElse m_View.Rows.Count = ListCount Then Exit Sub
            Dim intRow As Integer = -1
            Dim intColumn As Integer = -1
            If m_View.CurrentCell IsNot Nothing Then
                intRow = m_View.CurrentCell.RowIndex
                intColumn = m_View.CurrentCell.ColumnIndex
            End If
            Dim blnBinding As Boolean = m_Binding
            m_Binding = True
            Try
                Dim objSource As Object = m_View.DataSource
                m_View.DataSource = Nothing
                m_View.DataSource = objSource
                If intRow >= 0 AndAlso intRow < m_View.Rows.Count AndAlso intColumn >= 0 AndAlso m_View.Columns(intColumn).Visible Then
                    m_View.CurrentCell = m_View.Rows(intRow).Cells(intColumn)
                End If
            Catch ex As InvalidOperationException
            Finally
                m_Binding = blnBinding
            End Try
            ApplyLayout()
        End Sub

        ' Commits the cell being edited and every changed row to the data source.
        Public Sub UpdateData()
            Try
                If m_View.IsCurrentCellInEditMode Then m_View.EndEdit()
            Catch ex As Exception
            End Try
            If m_List Is Nothing Then Exit Sub
            Dim lstItems As New List(Of Object)(m_Dirty)
            For intIndex As Integer = 0 To m_List.Count - 1
                If Not lstItems.Contains(m_List(intIndex)) Then lstItems.Add(m_List(intIndex))
            Next
            For Each objItem As Object In lstItems
                CommitRow(objItem)
            Next
        End Sub

        ' Commits the row the view is leaving; False when BeforeRowUpdate keeps it.
        Friend Function LeaveRow(intRow As Integer) As Boolean
            ' Nothing is committed while the grid is being closed.
            If Me.Disposing OrElse Me.IsDisposed OrElse m_View.Disposing Then Return True
            If m_Binding OrElse m_ListChanging OrElse m_LeavingRow OrElse intRow < 0 OrElse intRow >= ListCount Then Return True
            m_LeavingRow = True
            Try
                Try
                    If m_View.IsCurrentCellInEditMode Then m_View.EndEdit()
                Catch ex As Exception
                End Try
                Return CommitRow(m_List(intRow))
            Catch ex As Exception
                ' A row its table refuses (a constraint) stays the current row with its edits.
                Return False
            Finally
                m_LeavingRow = False
            End Try
        End Function

        Private m_ListChanging As Boolean
        Private m_LeavingRow As Boolean

        ' Adds a row (see UltraGridBand.AddNew).
        Friend Function AddNewRow() As UltraGridRow
            If m_List Is Nothing Then Return Nothing
            UpdateData()
            Dim objItem As Object
            Dim cmManager As CurrencyManager = Nothing
            If m_View.BindingContext IsNot Nothing AndAlso m_View.DataSource IsNot Nothing Then
                cmManager = TryCast(m_View.BindingContext(m_View.DataSource, m_View.DataMember), CurrencyManager)
            End If
            m_ListChanging = True
            Try
                If cmManager IsNot Nothing AndAlso cmManager.List Is m_List Then
                    cmManager.AddNew()
                    objItem = m_List(m_List.Count - 1)
                Else
                    objItem = CType(m_List, System.ComponentModel.IBindingList).AddNew()
                End If
            Finally
                m_ListChanging = False
            End Try
            Dim aRow As UltraGridRow = InitializeNewRow(objItem)
            Me.ActiveRow = aRow
            Return aRow
        End Function

        ' Fills a new item's empty cells with the columns' DefaultCellValue and raises InitializeRow.
        Private Function InitializeNewRow(objItem As Object) As UltraGridRow
            Dim aRow As UltraGridRow = RowFor(objItem)
            For Each aColumn As UltraGridColumn In m_Layout.Bands(0).Columns
                If aColumn.DefaultCellValue IsNot Nothing AndAlso IsDBNull(aRow.GetValue(aColumn.Key)) Then
                    aRow.SetValue(aColumn.Key, aColumn.DefaultCellValue)
                End If
            Next
            If Not m_Dirty.Contains(objItem) Then m_Dirty.Add(objItem)
            RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(aRow))
            m_View.Invalidate()
            Return aRow
        End Function

        ' Deletes the selected rows from the data source between BeforeRowsDeleted and AfterRowsDeleted.
        Public Sub DeleteSelectedRows()
            Dim lstItems As List(Of Object) = SelectedListObjects()
            If lstItems.Count = 0 Then Exit Sub
            Dim aRows As New List(Of UltraGridRow)
            For Each objItem As Object In lstItems
                aRows.Add(RowFor(objItem))
            Next
            Dim eBefore As New BeforeRowsDeletedEventArgs(aRows.ToArray())
            RaiseEvent BeforeRowsDeleted(Me, eBefore)
            If eBefore.Cancel Then Exit Sub
            m_ListChanging = True
            Try
                For Each objItem As Object In lstItems
                    m_Dirty.Remove(objItem)
                    m_SelectedObjects.Remove(objItem)
                    If TypeOf objItem Is DataRowView Then
                        CType(objItem, DataRowView).Delete()
                    ElseIf m_List.Contains(objItem) Then
                        m_List.Remove(objItem)
                    End If
                Next
            Finally
                m_ListChanging = False
            End Try
            SyncView()
            RaiseEvent AfterRowsDeleted(Me, EventArgs.Empty)
            CheckActiveRowChanged()
        End Sub

        Private Sub m_View_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles m_View.RowValidating
            If m_Binding OrElse e.RowIndex < 0 OrElse e.RowIndex >= ListCount Then Exit Sub
            Dim objItem As Object = m_List(e.RowIndex)
            If Not CommitRow(objItem, True) Then e.Cancel = True
        End Sub

        ' The view writes an edited value into its item; an item put into edit mode first keeps the
        ' value pending until the row is committed, as the whole row is committed at once.
        Private Sub m_View_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles m_View.CellBeginEdit
            If m_Binding OrElse e.RowIndex < 0 OrElse e.RowIndex >= ListCount Then Exit Sub
            Dim drvRow As DataRowView = TryCast(m_List(e.RowIndex), DataRowView)
            If drvRow IsNot Nothing AndAlso Not drvRow.IsNew AndAlso Not drvRow.IsEdit Then drvRow.BeginEdit()
        End Sub

        Private Sub m_View_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles m_View.CellValueChanged
            If m_Binding OrElse e.RowIndex < 0 OrElse e.RowIndex >= ListCount Then Exit Sub
            If Not m_Dirty.Contains(m_List(e.RowIndex)) Then m_Dirty.Add(m_List(e.RowIndex))
        End Sub

        ' Each tick or untick of a check box (a click on it or the space key) raises CellChange, the
        ' cell's Text giving the new tick: Mono's view raises no CurrentCellDirtyStateChanged.
        Private Sub m_View_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles m_View.CellContentClick
            If e.RowIndex < 0 OrElse e.RowIndex >= ListCount OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim dgvCell As DataGridViewCell = m_View.Rows(e.RowIndex).Cells(e.ColumnIndex)
            If TypeOf dgvCell Is DataGridViewCheckBoxCell AndAlso dgvCell.IsInEditMode Then
                RaiseEvent CellChange(Me, New CellEventArgs(New UltraGridCell(GetRow(e.RowIndex), ColumnFor(m_View.Columns(e.ColumnIndex)))))
            End If
        End Sub

        Private Sub m_View_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles m_View.CellClick
            If e.RowIndex < 0 OrElse e.RowIndex >= ListCount OrElse e.ColumnIndex < 0 Then Exit Sub
            RaiseEvent ClickCell(Me, New ClickCellEventArgs(New UltraGridCell(GetRow(e.RowIndex), ColumnFor(m_View.Columns(e.ColumnIndex)))))
        End Sub

        ' A value list shows its text for the stored value, and takes a text back as its value.
        Private Sub m_View_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles m_View.CellFormatting
            If e.ColumnIndex < 0 Then Exit Sub
            Dim aColumn As UltraGridColumn = ColumnFor(m_View.Columns(e.ColumnIndex))
            If aColumn Is Nothing OrElse aColumn.ValueList Is Nothing OrElse e.Value Is Nothing OrElse IsDBNull(e.Value) Then Exit Sub
            Dim strText As String = aColumn.ValueList.GetText(e.Value)
            If strText IsNot Nothing Then
                e.Value = strText
                e.FormattingApplied = True
            End If
        End Sub

        ' A value the view cannot show or parse is left as it is instead of raising a dialog.
        Private Sub m_View_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles m_View.DataError
            e.ThrowException = False
            ' A value-list text not in the list keeps the cell in edit mode when RetainFocus asked so.
            If m_RetainFocus Then
                e.Cancel = True
                m_RetainFocus = False
            End If
        End Sub

        Private m_RetainFocus As Boolean

        ' Raises ItemNotInList of the column's value list for a text not in it.
        Friend Sub RaiseItemNotInList(aColumn As UltraGridColumn)
            Dim ucList As UltraCombo = TryCast(aColumn.ValueList, UltraCombo)
            If ucList Is Nothing Then Exit Sub
            Dim eNotInList As New Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs()
            ucList.RaiseItemNotInList(eNotInList)
            m_RetainFocus = eNotInList.RetainFocus
        End Sub

        Private Sub m_View_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles m_View.EditingControlShowing
            ' The form's ActiveControl is then the editor; its name carries the grid's name.
            e.Control.Name = Me.Name
            ' A value-list cell's editor drops down the list's texts as the user types.
            Dim txtEditor As TextBox = TryCast(e.Control, TextBox)
            If txtEditor Is Nothing OrElse m_View.CurrentCell Is Nothing Then Exit Sub
            Dim aColumn As UltraGridColumn = ColumnFor(m_View.Columns(m_View.CurrentCell.ColumnIndex))
            Dim ucList As UltraCombo = If(aColumn Is Nothing, Nothing, TryCast(aColumn.ValueList, UltraCombo))
            Try
                If ucList IsNot Nothing Then
                    Dim acsTexts As New AutoCompleteStringCollection()
                    acsTexts.AddRange(ucList.ItemTexts())
                    txtEditor.AutoCompleteCustomSource = acsTexts
                    txtEditor.AutoCompleteSource = AutoCompleteSource.CustomSource
                    txtEditor.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                Else
                    txtEditor.AutoCompleteMode = AutoCompleteMode.None
                End If
            Catch ex As NotImplementedException
            End Try
        End Sub

#End Region

#Region "Actions"

        Public Function PerformAction(action As UltraGridAction, Optional blnShift As Boolean = False, Optional blnControl As Boolean = False) As Boolean
            Dim intRow As Integer = -1
            Dim intColumn As Integer = -1
            If m_View.CurrentCell IsNot Nothing Then
                intRow = m_View.CurrentCell.RowIndex
                intColumn = m_View.CurrentCell.ColumnIndex
            End If
            If intColumn < 0 Then intColumn = FirstVisibleColumnIndex()

            Select Case action
                Case UltraGridAction.FirstRowInGrid, UltraGridAction.FirstRowInBand
                    Return MoveTo(0, intColumn)
                Case UltraGridAction.LastRowInGrid, UltraGridAction.LastRowInBand
                    Return MoveTo(ListCount - 1, intColumn)
                Case UltraGridAction.AboveRow, UltraGridAction.AboveCell
                    If intRow <= 0 Then Return False
                    Return MoveTo(intRow - 1, intColumn)
                Case UltraGridAction.BelowRow, UltraGridAction.BelowCell
                    ' Below the last row is the add row, where the layout allows one (as Down does).
                    If intRow + 1 = ListCount AndAlso AllowsAddRow() Then Return AddNewRow() IsNot Nothing
                    If intRow < 0 OrElse intRow + 1 >= ListCount Then Return False
                    Return MoveTo(intRow + 1, intColumn)
                Case UltraGridAction.NextCellByTabAcrossBands
                    Return MoveByTab(intRow, intColumn, True)
                Case UltraGridAction.PrevCellByTabAcrossBands
                    Return MoveByTab(intRow, intColumn, False)
                Case UltraGridAction.EnterEditMode
                    If m_View.CurrentCell Is Nothing OrElse m_View.CurrentCell.ReadOnly Then Return False
                    Try
                        Return m_View.BeginEdit(True)
                    Catch ex As InvalidOperationException
                        Return False
                    End Try
                Case UltraGridAction.ExitEditMode
                    If Not m_View.IsCurrentCellInEditMode Then Return False
                    Try
                        Return m_View.EndEdit()
                    Catch ex As Exception
                        Return False
                    End Try
                Case UltraGridAction.AddNewRow
                    Return AddNewRow() IsNot Nothing
            End Select
            Return False
        End Function

        Private Function MoveTo(intRow As Integer, intColumn As Integer) As Boolean
            If intRow < 0 OrElse intRow >= ListCount OrElse intColumn < 0 Then Return False
            SetCurrentCell(m_View.Rows(intRow).Cells(intColumn))
            Return m_View.CurrentCell IsNot Nothing AndAlso m_View.CurrentCell.RowIndex = intRow
        End Function

        ' The next (or previous) visible cell in display order, going on to the next (previous) row.
        Private Function MoveByTab(intRow As Integer, intColumn As Integer, blnForward As Boolean) As Boolean
            If intRow < 0 OrElse intColumn < 0 Then Return MoveTo(0, FirstVisibleColumnIndex())
            Dim lstColumns As New List(Of DataGridViewColumn)
            For Each dgvColumn As DataGridViewColumn In m_View.Columns
                If dgvColumn.Visible Then lstColumns.Add(dgvColumn)
            Next
            lstColumns.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            Dim intPosition As Integer = lstColumns.IndexOf(m_View.Columns(intColumn))
            If blnForward Then
                If intPosition + 1 < lstColumns.Count Then Return MoveTo(intRow, lstColumns(intPosition + 1).Index)
                If intRow + 1 < ListCount Then Return MoveTo(intRow + 1, lstColumns(0).Index)
            Else
                If intPosition > 0 Then Return MoveTo(intRow, lstColumns(intPosition - 1).Index)
                If intRow > 0 Then Return MoveTo(intRow - 1, lstColumns(lstColumns.Count - 1).Index)
            End If
            Return False
        End Function

#End Region

#Region "Keys and focus"

        ' Raises KeyDown from the grid for a key pressed in the view or its editor; True when a
        ' handler set Handled, so the view does not act on the key as well.
        Friend Function RaiseKeyDown(keyData As Keys) As Boolean
            Dim e As New KeyEventArgs(keyData)
            OnKeyDown(e)
            Return e.Handled
        End Function

        Friend Function PreviewKeyOnParent(ByRef m As Message) As Boolean
            Return MyBase.ProcessKeyPreview(m)
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If Not m_RaisingLostFocus Then m_View.Focus()
        End Sub

        ' LostFocus is raised when the focus leaves the grid and its editor, not when it moves
        ' between them.
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            If m_RaisingLostFocus Then MyBase.OnLostFocus(e)
        End Sub

        ' Enter is raised once when the focus comes into the grid; Mono raises it again each time
        ' the focus moves between the view and its editor.
        Protected Overrides Sub OnEnter(e As EventArgs)
            If m_FocusInside Then Exit Sub
            m_FocusInside = True
            MyBase.OnEnter(e)
        End Sub

        ' The active row is committed as the focus leaves the grid (the grid's default update
        ' mode, on row change or lost focus).
        Protected Overrides Sub OnLeave(e As EventArgs)
            m_FocusInside = False
            If m_View.CurrentCell IsNot Nothing Then LeaveRow(m_View.CurrentCell.RowIndex)
            MyBase.OnLeave(e)
            m_RaisingLostFocus = True
            Try
                OnLostFocus(e)
            Finally
                m_RaisingLostFocus = False
            End Try
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            m_View.Name = Me.Name
        End Sub

#End Region

    End Class

End Namespace
