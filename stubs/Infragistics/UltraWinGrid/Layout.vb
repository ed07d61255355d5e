' Stand-in for the layout part of Infragistics.Win.UltraWinGrid (Infragistics WinForms): UltraGridLayout,
' UltraGridOverride, GroupByBox, the band and its columns, ColumnHeader and IValueList. The grid
' (UltraGrid.vb) builds one band of columns from its data source and shows the settings on its view.
Namespace Infragistics.Win.UltraWinGrid

    ' A list of values a column can show and edit through (an UltraCombo here).
    Public Interface IValueList
        ' The text shown for a stored value, or Nothing when the value is not in the list.
        Function GetText(objValue As Object) As String
        ' The stored value for a shown text; found is False when the text is not in the list.
        Function GetValue(strText As String, ByRef found As Boolean) As Object
    End Interface

    Public Class UltraGridLayout

        Private m_Override As New UltraGridOverride()
        Private m_GroupByBox As New GroupByBox()
        Private m_Appearance As Infragistics.Win.Appearance
        Private m_Bands As BandsCollection
        Private m_AutoFitStyle As AutoFitStyle = AutoFitStyle.None

        ' The grid whose view shows this layout (Nothing for an UltraCombo's layout).
        Friend ReadOnly Grid As UltraGrid

        Friend Sub New(aGrid As UltraGrid)
            Grid = aGrid
            m_Bands = New BandsCollection(Me)
            AddHandler m_Override.Changed, AddressOf Settings_Changed
        End Sub

        Friend Event Changed As EventHandler

        Private Sub Settings_Changed(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property Override As UltraGridOverride
            Get
                Return m_Override
            End Get
        End Property

        Public ReadOnly Property GroupByBox As GroupByBox
            Get
                Return m_GroupByBox
            End Get
        End Property

        Public ReadOnly Property Bands As BandsCollection
            Get
                Return m_Bands
            End Get
        End Property

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                If m_Appearance Is Nothing Then Me.Appearance = New Infragistics.Win.Appearance()
                Return m_Appearance
            End Get
            Set(value As Infragistics.Win.Appearance)
                If m_Appearance IsNot Nothing Then RemoveHandler m_Appearance.Changed, AddressOf Settings_Changed
                m_Appearance = value
                If m_Appearance IsNot Nothing Then AddHandler m_Appearance.Changed, AddressOf Settings_Changed
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property AutoFitStyle As AutoFitStyle
            Get
                Return m_AutoFitStyle
            End Get
            Set(value As AutoFitStyle)
                m_AutoFitStyle = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ' Stored only.
        Public Property ViewStyleBand As ViewStyleBand
        Public Property BorderStyle As Infragistics.Win.UIElementBorderStyle
        Public Property CaptionVisible As Infragistics.Win.DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property LoadStyle As LoadStyle

        Public Sub PerformAutoResizeColumns(blnSameSize As Boolean, autoSizeType As PerformAutoSizeType)
            For Each aBand As UltraGridBand In m_Bands
                aBand.PerformAutoResizeColumns(blnSameSize, autoSizeType)
            Next
        End Sub

    End Class

    Public Class UltraGridOverride

        Private m_Appearances As New Dictionary(Of String, Infragistics.Win.Appearance)
        Private m_AllowAddNew As AllowAddNew = AllowAddNew.Default
        Private m_AllowDelete As Infragistics.Win.DefaultableBoolean = Infragistics.Win.DefaultableBoolean.Default
        Private m_AllowUpdate As Infragistics.Win.DefaultableBoolean = Infragistics.Win.DefaultableBoolean.Default
        Private m_CellClickAction As CellClickAction = CellClickAction.Default
        Private m_HeaderClickAction As HeaderClickAction = HeaderClickAction.Default

        Friend Event Changed As EventHandler

        Private Sub OnChanged(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Private Function GetAppearance(strName As String) As Infragistics.Win.Appearance
            If Not m_Appearances.ContainsKey(strName) Then SetAppearance(strName, New Infragistics.Win.Appearance())
            Return m_Appearances(strName)
        End Function

        Private Sub SetAppearance(strName As String, value As Infragistics.Win.Appearance)
            If m_Appearances.ContainsKey(strName) AndAlso m_Appearances(strName) IsNot Nothing Then
                RemoveHandler m_Appearances(strName).Changed, AddressOf OnChanged
            End If
            m_Appearances(strName) = value
            If value IsNot Nothing Then AddHandler value.Changed, AddressOf OnChanged
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ' Honoured by the grid: back and fore colours of the cells.
        Public Property CellAppearance As Infragistics.Win.Appearance
            Get
                Return GetAppearance("Cell")
            End Get
            Set(value As Infragistics.Win.Appearance)
                SetAppearance("Cell", value)
            End Set
        End Property

        ' Honoured by the grid: colours of the active (current) row.
        Public Property ActiveRowAppearance As Infragistics.Win.Appearance
            Get
                Return GetAppearance("ActiveRow")
            End Get
            Set(value As Infragistics.Win.Appearance)
                SetAppearance("ActiveRow", value)
            End Set
        End Property

        Public Property ActiveCellAppearance As Infragistics.Win.Appearance
            Get
                Return GetAppearance("ActiveCell")
            End Get
            Set(value As Infragistics.Win.Appearance)
                SetAppearance("ActiveCell", value)
            End Set
        End Property

        ' Honoured by the grid: colours of the column headers.
        Public Property HeaderAppearance As Infragistics.Win.Appearance
            Get
                Return GetAppearance("Header")
            End Get
            Set(value As Infragistics.Win.Appearance)
                SetAppearance("Header", value)
            End Set
        End Property

        ' Stored only.
        Public Property RowAppearance As Infragistics.Win.Appearance
            Get
                Return GetAppearance("Row")
            End Get
            Set(value As Infragistics.Win.Appearance)
                SetAppearance("Row", value)
            End Set
        End Property

        Public Property CardAreaAppearance As Infragistics.Win.Appearance
            Get
                Return GetAppearance("CardArea")
            End Get
            Set(value As Infragistics.Win.Appearance)
                SetAppearance("CardArea", value)
            End Set
        End Property

        Public Property GroupByRowAppearance As Infragistics.Win.Appearance
            Get
                Return GetAppearance("GroupByRow")
            End Get
            Set(value As Infragistics.Win.Appearance)
                SetAppearance("GroupByRow", value)
            End Set
        End Property

        Public Property TemplateAddRowAppearance As Infragistics.Win.Appearance
            Get
                Return GetAppearance("TemplateAddRow")
            End Get
            Set(value As Infragistics.Win.Appearance)
                SetAppearance("TemplateAddRow", value)
            End Set
        End Property

        ' FixedAddRowOnTop and TemplateOnBottom give the grid an add row (the view's new row, at the
        ' bottom); Default gives none.
        Public Property AllowAddNew As AllowAddNew
            Get
                Return m_AllowAddNew
            End Get
            Set(value As AllowAddNew)
                m_AllowAddNew = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ' False stops the user deleting rows; Default and True allow it.
        Public Property AllowDelete As Infragistics.Win.DefaultableBoolean
            Get
                Return m_AllowDelete
            End Get
            Set(value As Infragistics.Win.DefaultableBoolean)
                m_AllowDelete = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ' False makes the grid read-only; Default and True allow edits.
        Public Property AllowUpdate As Infragistics.Win.DefaultableBoolean
            Get
                Return m_AllowUpdate
            End Get
            Set(value As Infragistics.Win.DefaultableBoolean)
                m_AllowUpdate = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ' RowSelect selects whole rows on click and does not start editing; the others edit on click.
        Public Property CellClickAction As CellClickAction
            Get
                Return m_CellClickAction
            End Get
            Set(value As CellClickAction)
                m_CellClickAction = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ' SortMulti and SortSingle sort by a header click.
        Public Property HeaderClickAction As HeaderClickAction
            Get
                Return m_HeaderClickAction
            End Get
            Set(value As HeaderClickAction)
                m_HeaderClickAction = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ' Stored only.
        Public Property BorderStyleCell As Infragistics.Win.UIElementBorderStyle
        Public Property BorderStyleRow As Infragistics.Win.UIElementBorderStyle
        Public Property CellPadding As Integer
        Public Property ColumnSizingArea As ColumnSizingArea
        Public Property HeaderStyle As Infragistics.Win.HeaderStyle
        Public Property RowSelectors As Infragistics.Win.DefaultableBoolean

    End Class

    ' Stored only (the grid shows no group-by box).
    Public Class GroupByBox
        Public Property Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Public Property BandLabelAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Public Property PromptAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Public Property BorderStyle As Infragistics.Win.UIElementBorderStyle
    End Class

    Public Class BandsCollection
        Implements IEnumerable(Of UltraGridBand)

        Private m_Bands As New List(Of UltraGridBand)

        Friend Sub New(aLayout As UltraGridLayout)
            ' All the program's data is single-band.
            m_Bands.Add(New UltraGridBand(aLayout))
        End Sub

        Default Public ReadOnly Property Item(intIndex As Integer) As UltraGridBand
            Get
                Return m_Bands(intIndex)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_Bands.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of UltraGridBand) Implements IEnumerable(Of UltraGridBand).GetEnumerator
            Return m_Bands.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Bands.GetEnumerator()
        End Function
    End Class

    Public Class UltraGridBand

        Private m_Columns As New ColumnsCollection()
        Friend ReadOnly Layout As UltraGridLayout
        ' The columns in display order; a column's VisiblePosition is its place here.
        Friend ReadOnly DisplayOrder As New List(Of UltraGridColumn)

        Friend Sub New(aLayout As UltraGridLayout)
            Layout = aLayout
        End Sub

        Public ReadOnly Property Columns As ColumnsCollection
            Get
                Return m_Columns
            End Get
        End Property

        ' Adds a row to the data source, fills it with the columns' DefaultCellValue, makes it the
        ' active row and returns it. It stays an add row until it is committed.
        Public Function AddNew() As UltraGridRow
            If Layout.Grid Is Nothing Then Return Nothing
            Return Layout.Grid.AddNewRow()
        End Function

        ' Fits the column widths to their contents.
        Public Sub PerformAutoResizeColumns(blnSameSize As Boolean, autoSizeType As PerformAutoSizeType)
            If Layout.Grid IsNot Nothing Then Layout.Grid.AutoResizeColumns()
        End Sub

    End Class

    Public Class ColumnsCollection
        Implements IEnumerable(Of UltraGridColumn)

        Private m_Columns As New List(Of UltraGridColumn)

        Friend Sub Clear()
            m_Columns.Clear()
        End Sub

        Friend Sub Add(aColumn As UltraGridColumn)
            m_Columns.Add(aColumn)
        End Sub

        ' Looks a column up by its key (the data column's name, in any case). A key the band does
        ' not hold throws.
        Default Public ReadOnly Property Item(strKey As String) As UltraGridColumn
            Get
                For Each aColumn As UltraGridColumn In m_Columns
                    If String.Equals(aColumn.Key, strKey, StringComparison.OrdinalIgnoreCase) Then Return aColumn
                Next
                Throw New ArgumentException("Key not found: '" & strKey & "'", "key")
            End Get
        End Property

        Default Public ReadOnly Property Item(intIndex As Integer) As UltraGridColumn
            Get
                Return m_Columns(intIndex)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_Columns.Count
            End Get
        End Property

        Friend Function Exists(strKey As String) As Boolean
            Return m_Columns.Exists(Function(c) String.Equals(c.Key, strKey, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetEnumerator() As IEnumerator(Of UltraGridColumn) Implements IEnumerable(Of UltraGridColumn).GetEnumerator
            Return m_Columns.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Columns.GetEnumerator()
        End Function
    End Class

    Public Class UltraGridColumn

        Private m_Hidden As Boolean
        Private m_Format As String
        Private m_CellActivation As Activation = Activation.AllowEdit
        Private m_ValueList As IValueList
        Private m_Style As ColumnStyle = ColumnStyle.Default
        Private m_Width As Integer
        Private m_Header As ColumnHeader

        Friend ReadOnly Band As UltraGridBand
        ' The view's column that shows this one (Nothing on an UltraCombo's layout).
        Friend ViewColumn As DataGridViewColumn

        Friend Sub New(aBand As UltraGridBand, strKey As String, aDataType As Type)
            Band = aBand
            Key = strKey
            DataType = aDataType
            m_Header = New ColumnHeader(Me, strKey)
        End Sub

        Public ReadOnly Property Key As String
        Friend ReadOnly Property DataType As Type

        Public ReadOnly Property Header As ColumnHeader
            Get
                Return m_Header
            End Get
        End Property

        Public Property Tag As Object

        ' The value a new row's cell takes when the row is added.
        Public Property DefaultCellValue As Object

        Public Property Hidden As Boolean
            Get
                Return m_Hidden
            End Get
            Set(value As Boolean)
                m_Hidden = value
                Update()
            End Set
        End Property

        ' A .NET format string for showing the value.
        Public Property Format As String
            Get
                Return m_Format
            End Get
            Set(value As String)
                m_Format = value
                Update()
            End Set
        End Property

        ' ActivateOnly and NoEdit make the cells read-only (they can still be made active).
        Public Property CellActivation As Activation
            Get
                Return m_CellActivation
            End Get
            Set(value As Activation)
                m_CellActivation = value
                Update()
            End Set
        End Property

        ' The cells store the list's value and show its text.
        Public Property ValueList As IValueList
            Get
                Return m_ValueList
            End Get
            Set(value As IValueList)
                m_ValueList = value
                Update()
            End Set
        End Property

        ' Time shows only the time part where no Format is given.
        Public Property Style As ColumnStyle
            Get
                Return m_Style
            End Get
            Set(value As ColumnStyle)
                m_Style = value
                Update()
            End Set
        End Property

        Public Property Width As Integer
            Get
                If ViewColumn IsNot Nothing Then Return ViewColumn.Width
                Return m_Width
            End Get
            Set(value As Integer)
                m_Width = value
                If ViewColumn IsNot Nothing Then ViewColumn.Width = value
            End Set
        End Property

        Friend Sub Update()
            If Band.Layout.Grid IsNot Nothing Then Band.Layout.Grid.ApplyColumn(Me)
        End Sub

    End Class

    Public Class ColumnHeader

        Private ReadOnly m_Column As UltraGridColumn
        Private m_Caption As String

        Friend Sub New(aColumn As UltraGridColumn, strCaption As String)
            m_Column = aColumn
            m_Caption = strCaption
        End Sub

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = value
                m_Column.Update()
            End Set
        End Property

        ' The column's place in display order. Setting it moves the column there and shifts the
        ' columns after it along by one.
        Public Property VisiblePosition As Integer
            Get
                Return m_Column.Band.DisplayOrder.IndexOf(m_Column)
            End Get
            Set(value As Integer)
                Dim lstOrder As List(Of UltraGridColumn) = m_Column.Band.DisplayOrder
                lstOrder.Remove(m_Column)
                lstOrder.Insert(Math.Max(0, Math.Min(value, lstOrder.Count)), m_Column)
                If m_Column.Band.Layout.Grid IsNot Nothing Then m_Column.Band.Layout.Grid.ApplyColumnOrder()
            End Set
        End Property

    End Class

End Namespace
