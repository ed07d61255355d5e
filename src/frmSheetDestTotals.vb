''' <summary>
''' Shows per-destination bin totals for one sheet in an Infragistics grid. A caller sets SheetID
''' and then calls SetUltraGrid, which fetches the totals table, binds it to the grid, and applies
''' layout, cell colour, captions, number formats and column order.
''' </summary>
Public Class frmSheetDestTotals

#Region "Properties"

    ''' <summary>
    ''' Starts as an empty table; SetUltraGrid replaces it on each call. Assigning it directly does
    ''' not rebind the grid.
    ''' </summary>
    Private _DataSource As New DataTable
    Public Property DataSource() As DataTable
        Get
            Return _DataSource
        End Get
        Set(ByVal value As DataTable)
            _DataSource = value
        End Set
    End Property

    ''' <summary>
    ''' Read by SetUltraGrid to choose which sheet's totals to fetch, so it must be set before that
    ''' call. It defaults to 0.
    ''' </summary>
    Private _SheetID As Integer
    Public Property SheetID() As Integer
        Get
            Return _SheetID
        End Get
        Set(ByVal value As Integer)
            _SheetID = value
        End Set
    End Property

    ''' <summary>
    ''' Pure yellow, applied as the background of every grid cell.
    ''' </summary>
    Private _CellColour As Color = Color.FromArgb(255, 255, 0)
    Private Property CellColour() As Color
        Get
            Return _CellColour
        End Get
        Set(ByVal value As Color)
            _CellColour = value
        End Set
    End Property

#End Region

#Region "Methods"


    Public Sub SetUltraGrid()
        DataSource = clsDbtblBin.GetSheetDestTotals(SheetID)

        ugGrid.DataSource = DataSource

        ugGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Horizontal

        ugGrid.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)

        ugGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

        ugGrid.DisplayLayout.Override.CellAppearance.BackColor = CellColour

        ugGrid.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugGrid.DisplayLayout.Override.ActiveRowAppearance.Reset()


        ' These keys must match the column names in the table that GetSheetDestTotals returns.
        ugGrid.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.Caption = "Dest.ID"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.Caption = "Kg"
        ugGrid.DisplayLayout.Bands(0).Columns("AvgOfBinTotalWeight").Header.Caption = "Bin Avg"

        ' The "#.#" format keeps at most one decimal place, so 12.34 shows as 12.3.
        ugGrid.DisplayLayout.Bands(0).Columns("BinDestinationID").Format = "#.#"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.#"
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Format = "#.#"
        ugGrid.DisplayLayout.Bands(0).Columns("AvgOfBinTotalWeight").Format = "#.#"

        ' Fixes the display order regardless of the column order the query returns.
        ugGrid.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.VisiblePosition = 0
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.VisiblePosition = 2
        ugGrid.DisplayLayout.Bands(0).Columns("AvgOfBinTotalWeight").Header.VisiblePosition = 3

    End Sub

#End Region

End Class
