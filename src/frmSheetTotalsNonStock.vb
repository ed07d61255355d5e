''' <summary>
''' Shows one sheet's non-stock bin totals (total weight and bin count) in a styled,
''' read-only-looking grid. Set SheetID before calling SetUltraGrid, which loads, binds and formats
''' the data in one pass.
''' </summary>
Public Class frmSheetTotalsNonStock

    Public Property DataSource As New DataTable
    Public Property SheetID As Integer
    Private Property CellColour As Color = Color.FromArgb(255, 255, 0)

    Public Sub SetUltraGrid()

        ' Reads SheetID, so an unset value queries sheet 0; the result replaces any earlier table.
        DataSource = clsDbtblDestination.GetTotalSheetWeightNonStock(SheetID)
        ugGrid.DataSource = DataSource

        ugGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        ugGrid.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)

        ugGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        ugGrid.DisplayLayout.Override.CellAppearance.BackColor = CellColour
        ugGrid.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugGrid.DisplayLayout.Override.ActiveRowAppearance.Reset()

        ' These column names must match the query's result columns, or the lookup fails.
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.Caption = "Total Kg"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"
        ' "#.##" rounds to two places at most, e.g. 12.345 shows as 12.35.
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Format = "#.##"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.##"

        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.VisiblePosition = 0
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1

    End Sub

End Class
