''' <summary>
''' Loads the stock weight totals for SheetID through clsDbtblDestination.GetTotalSheetWeightStock
''' and binds them to ugGrid, keeping the table in DataSource. Set SheetID before calling
''' SetUltraGrid, since the query reads it then. The layout matches the all-totals form, with the
''' same captions and column order, but cells are painted green.
''' </summary>
Public Class frmSheetsTotalStock
    Property DataSource As New DataTable
    Property SheetID As Integer

    Private Property CellColour As Color = Color.FromArgb(0, 255, 0)

    Public Sub SetUltraGrid()

        DataSource = clsDbtblDestination.GetTotalSheetWeightStock(SheetID)
        ugGrid.DataSource = DataSource
        ugGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        ugGrid.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)
        ugGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        ugGrid.DisplayLayout.Override.CellAppearance.BackColor = CellColour
        ugGrid.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugGrid.DisplayLayout.Override.ActiveRowAppearance.Reset()
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.Caption = "Total Kg"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"
        ' With #.##, a weight of 7.004 rounds and shows as 7.
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Format = "#.##"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.##"
        ' These positions put the weight column first and the bin count second.
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.VisiblePosition = 0
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1
    End Sub
End Class
