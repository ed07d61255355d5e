''' <summary>
''' Loads the weight totals for SheetID through clsDbtblDestination.GetTotalSheetWeightAll, keeps
''' the table in DataSource and binds it to ugGrid. SheetID must be set before SetUltraGrid is
''' called, because the query reads it then. The grid shows fields down the page in vertical view,
''' stretches columns to fill its width and paints cells cyan.
''' </summary>
Public Class frmSheetsTotalAll
    Property DataSource As New DataTable
    Property SheetID As Integer

    Private Property CellColour As Color = Color.FromArgb(0, 255, 255)

    Public Sub SetUltraGrid()

        DataSource = clsDbtblDestination.GetTotalSheetWeightAll(SheetID)
        ugGrid.DataSource = DataSource
        ugGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        ugGrid.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)
        ugGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        ugGrid.DisplayLayout.Override.CellAppearance.BackColor = CellColour
        ugGrid.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugGrid.DisplayLayout.Override.ActiveRowAppearance.Reset()
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.Caption = "Total Kg"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"
        ' The #.## format rounds to at most two decimals, so 12.345 shows as 12.35.
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Format = "#.##"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.##"
        ' These positions put the weight column first and the bin count second.
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.VisiblePosition = 0
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1
    End Sub

End Class
