' Stand-in for the row part of Infragistics.Win.UltraWinGrid (Infragistics WinForms): RowsCollection,
' UltraGridRow, CellsCollection, UltraGridCell, SelectedObjects, SelectedRowsCollection and
' RowScrollRegion. A row stands for one item of the bound list (a DataRowView for a DataTable); its
' cells read and write that item, so edits reach the bound table.
Namespace Infragistics.Win.UltraWinGrid

    Public Class RowsCollection
        Implements IEnumerable(Of UltraGridRow)

        Private ReadOnly m_Grid As UltraGrid

        Friend Sub New(aGrid As UltraGrid)
            m_Grid = aGrid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_Grid.ListCount
            End Get
        End Property

        Default Public ReadOnly Property Item(intIndex As Integer) As UltraGridRow
            Get
                Return m_Grid.GetRow(intIndex)
            End Get
        End Property

        ' The row shown at this place in display order, or Nothing where no row is shown there.
        Public Function GetRowAtVisibleIndex(intIndex As Integer) As UltraGridRow
            If intIndex < 0 OrElse intIndex >= Count Then Return Nothing
            Return m_Grid.GetRow(intIndex)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Dim lstRows As New List(Of UltraGridRow)
            For intIndex As Integer = 0 To m_Grid.ListCount - 1
                lstRows.Add(m_Grid.GetRow(intIndex))
            Next
            Return lstRows.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraGridRow

        ' The grid showing the row (Nothing for an UltraCombo's selected row).
        Private ReadOnly m_Grid As UltraGrid
        Private ReadOnly m_Band As UltraGridBand
        Private ReadOnly m_ListObject As Object
        Private ReadOnly m_Index As Integer

        Friend Sub New(aGrid As UltraGrid, aBand As UltraGridBand, objListObject As Object, intIndex As Integer)
            m_Grid = aGrid
            m_Band = aBand
            m_ListObject = objListObject
            m_Index = intIndex
        End Sub

        Friend ReadOnly Property Grid As UltraGrid
            Get
                Return m_Grid
            End Get
        End Property

        Friend ReadOnly Property Band As UltraGridBand
            Get
                Return m_Band
            End Get
        End Property

        ' The bound item: a DataRowView when the source is a DataTable, DataView or DataSet.
        Public ReadOnly Property ListObject As Object
            Get
                Return m_ListObject
            End Get
        End Property

        ' The row's position in the bound list.
        Public ReadOnly Property Index As Integer
            Get
                If m_Grid IsNot Nothing Then Return m_Grid.IndexOf(m_ListObject)
                Return m_Index
            End Get
        End Property

        ' The row's position in display order (the grid shows every row of the list in list order).
        Public ReadOnly Property VisibleIndex As Integer
            Get
                Return Index
            End Get
        End Property

        ' True while the row is a new row not yet committed to the data source.
        Public ReadOnly Property IsAddRow As Boolean
            Get
                Return TypeOf m_ListObject Is DataRowView AndAlso CType(m_ListObject, DataRowView).IsNew
            End Get
        End Property

        Public ReadOnly Property Cells As CellsCollection
            Get
                Return New CellsCollection(Me)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                If m_Grid Is Nothing Then Return False
                Return m_Grid.IsRowSelected(m_ListObject)
            End Get
            Set(value As Boolean)
                If m_Grid IsNot Nothing Then m_Grid.SetRowSelected(m_ListObject, value)
            End Set
        End Property

        ' Setting True makes this the grid's active row.
        Public Property Activated As Boolean
            Get
                If m_Grid Is Nothing OrElse m_Grid.ActiveRow Is Nothing Then Return False
                Return m_Grid.ActiveRow.ListObject Is m_ListObject
            End Get
            Set(value As Boolean)
                If value AndAlso m_Grid IsNot Nothing Then m_Grid.ActiveRow = Me
            End Set
        End Property

        Friend Function GetValue(strKey As String) As Object
            Dim drvRow As DataRowView = TryCast(m_ListObject, DataRowView)
            If drvRow IsNot Nothing Then
                ' A key the table does not hold throws, as a column key does.
                Return drvRow(m_Band.Columns(strKey).Key)
            End If
            Dim pdProperty As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(m_ListObject).Find(strKey, True)
            If pdProperty Is Nothing Then Throw New ArgumentException("Key not found: '" & strKey & "'", "key")
            Return pdProperty.GetValue(m_ListObject)
        End Function

        ' Writes the value into the bound item. A DataRowView is put into edit mode first, so the
        ' change reaches the table when the row is committed (left, UpdateData), as a user edit does.
        Friend Sub SetValue(strKey As String, objValue As Object)
            Dim drvRow As DataRowView = TryCast(m_ListObject, DataRowView)
            If drvRow IsNot Nothing Then
                If Not drvRow.IsNew AndAlso Not drvRow.IsEdit Then drvRow.BeginEdit()
                drvRow(m_Band.Columns(strKey).Key) = If(objValue Is Nothing, DBNull.Value, objValue)
            Else
                Dim pdProperty As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(m_ListObject).Find(strKey, True)
                If pdProperty Is Nothing Then Throw New ArgumentException("Key not found: '" & strKey & "'", "key")
                pdProperty.SetValue(m_ListObject, objValue)
            End If
            If m_Grid IsNot Nothing Then m_Grid.RowValueChanged(m_ListObject)
        End Sub

    End Class

    Public Class CellsCollection

        Private ReadOnly m_Row As UltraGridRow

        Friend Sub New(aRow As UltraGridRow)
            m_Row = aRow
        End Sub

        Default Public ReadOnly Property Item(strKey As String) As UltraGridCell
            Get
                Return New UltraGridCell(m_Row, m_Row.Band.Columns(strKey))
            End Get
        End Property

        Default Public ReadOnly Property Item(intIndex As Integer) As UltraGridCell
            Get
                Return New UltraGridCell(m_Row, m_Row.Band.Columns(intIndex))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_Row.Band.Columns.Count
            End Get
        End Property
    End Class

    Public Class UltraGridCell

        Private ReadOnly m_Row As UltraGridRow
        Private ReadOnly m_Column As UltraGridColumn

        Friend Sub New(aRow As UltraGridRow, aColumn As UltraGridColumn)
            m_Row = aRow
            m_Column = aColumn
        End Sub

        Public ReadOnly Property Row As UltraGridRow
            Get
                Return m_Row
            End Get
        End Property

        Public ReadOnly Property Column As UltraGridColumn
            Get
                Return m_Column
            End Get
        End Property

        ' The bound value; DBNull where the item holds none (as every cell of a new row without a
        ' default).
        Public Property Value As Object
            Get
                Return m_Row.GetValue(m_Column.Key)
            End Get
            Set(value As Object)
                m_Row.SetValue(m_Column.Key, value)
            End Set
        End Property

        ' The text the cell shows, or the editor's pending text while the cell is being edited.
        Public ReadOnly Property Text As String
            Get
                If m_Row.Grid IsNot Nothing Then Return m_Row.Grid.GetCellText(Me)
                Return If(IsDBNull(Value) OrElse Value Is Nothing, "", Value.ToString())
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                If m_Row.Grid Is Nothing Then Return False
                Return m_Row.Grid.IsCellSelected(Me)
            End Get
            Set(value As Boolean)
                If m_Row.Grid IsNot Nothing Then m_Row.Grid.SetCellSelected(Me, value)
            End Set
        End Property

        ' Makes this the grid's active cell.
        Public Sub Activate()
            If m_Row.Grid IsNot Nothing Then m_Row.Grid.ActiveCell = Me
        End Sub

    End Class

    Public Class SelectedObjects

        Private ReadOnly m_Rows As SelectedRowsCollection

        Friend Sub New(aGrid As UltraGrid)
            m_Rows = New SelectedRowsCollection(aGrid)
        End Sub

        Public ReadOnly Property Rows As SelectedRowsCollection
            Get
                Return m_Rows
            End Get
        End Property
    End Class

    Public Class SelectedRowsCollection
        Implements IEnumerable(Of UltraGridRow)

        Private ReadOnly m_Grid As UltraGrid

        Friend Sub New(aGrid As UltraGrid)
            m_Grid = aGrid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_Grid.SelectedListObjects().Count
            End Get
        End Property

        Public Sub Clear()
            m_Grid.ClearSelectedRows()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Dim lstRows As New List(Of UltraGridRow)
            For Each objItem As Object In m_Grid.SelectedListObjects()
                lstRows.Add(New UltraGridRow(m_Grid, m_Grid.DisplayLayout.Bands(0), objItem, -1))
            Next
            Return lstRows.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class RowScrollRegion

        Private ReadOnly m_Grid As UltraGrid

        Friend Sub New(aGrid As UltraGrid)
            m_Grid = aGrid
        End Sub

        Public Sub Scroll(action As RowScrollAction)
            If action = RowScrollAction.LastRowInGrid Then m_Grid.ScrollToLastRow()
        End Sub
    End Class

End Namespace
