''' <summary>
''' Loads per-boat totals for one sheet from clsDbtblBoat.GetSheetBoatTotals using SheetID, binds
''' them to the grid, then sets the layout: vertical band view, column sizing, cell colour, header
''' captions, formats, column order and two hidden ID columns. SheetID must be set before
''' SetUltraGrid runs, because the query reads it.
''' </summary>
Public Class frmSheetBoatTotals

    ' Properties
    Public Property DataSource As DataTable = New DataTable

    Public Property SheetID() As Integer

    ' Properties - Private
    Private Property CellColour As Color = Color.FromArgb(255, 255, 0)

    Public Sub SetUltraGrid()

        ' Each call replaces DataSource with a fresh table, so the grid layout is set again after
        ' binding.
        DataSource = clsDbtblBoat.GetSheetBoatTotals(SheetID)
        ugGrid.DataSource = DataSource

        ugGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical

        ' Auto size columns
        ugGrid.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)

        ' After the one-off resize above, this style keeps the columns stretched to fill the grid
        ' width.
        ugGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

        ' Cell background colour
        ugGrid.DisplayLayout.Override.CellAppearance.BackColor = Me.CellColour

        ' Active cell and active row appearance disable
        ugGrid.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugGrid.DisplayLayout.Override.ActiveRowAppearance.Reset()

        ' Column Captions
        ugGrid.DisplayLayout.Bands(0).Columns("BoatName").Header.Caption = "Boat"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinDetailsBoatWeight").Header.Caption = "Kg"

        ' Number Format
        ugGrid.DisplayLayout.Bands(0).Columns("BoatName").Format = "#.#"
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.#"
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinDetailsBoatWeight").Format = "#.#"

        ' Set up column order
        ugGrid.DisplayLayout.Bands(0).Columns("BoatName").Header.VisiblePosition = 0
        ugGrid.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1
        ugGrid.DisplayLayout.Bands(0).Columns("SumOfBinDetailsBoatWeight").Header.VisiblePosition = 2

        ' Every column name used in this method must exist in the table the query returns.
        ugGrid.DisplayLayout.Bands(0).Columns("BinSheetID").Hidden = True
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsBoatID").Hidden = True

    End Sub

End Class
