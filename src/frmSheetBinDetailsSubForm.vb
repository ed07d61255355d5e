' Loads the detail rows for one bin into the ugGrid Infragistics grid and turns the boat and
' species columns into dropdowns. SetUltraGrid reads BinNo and fetches that bin's rows plus the
' boat and species lists. It then binds them to the grid and captions and orders six columns by
' name. BinNo must be set before the call, and each call replaces the two dropdown controls kept
' from the call before it.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Public Class frmSheetBinDetailsSubForm

    Public Property DataSource As New DataTable
    Public Property Boats As New DataTable
    Public Property FishSpecies As New DataTable
    Public Property BinNo As Integer
    Private Property CellColour As Color = SystemColors.Window
    ''' <summary>
    ''' Holds the dropdowns attached by the last SetUltraGrid call so the next call can dispose
    ''' them; it starts empty, so the first call disposes nothing.
    ''' </summary>
    Private _Combos As New List(Of UltraCombo)

    Public Sub SetUltraGrid()

        'combobox dropdown columns
        Dim dropDownColumnBoats As New UltraCombo
        Dim dropDownColumnFishSpecies As New UltraCombo
        'datasource
        DataSource = clsDbtblBinDetails.GetSheetBinDetailsSubform(BinNo)
        Boats = clsDbtblBoat.GetComboBoxList
        FishSpecies = clsDbtblFishSpecies.GetComboBoxList

        'set up dropdown columns for boat and fish species combos
        With dropDownColumnBoats
            .DataSource = Boats
            ' Display and value are the same ID column, so a cell shows the stored ID itself.
            .DisplayMember = "BoatID"
            .ValueMember = "BoatID"
        End With

        With dropDownColumnFishSpecies
            .DataSource = FishSpecies
            .DisplayMember = "FishSpeciesID"
            .ValueMember = "FishSpeciesID"
        End With

        'set grid datasource
        ugGrid.DataSource = DataSource

        'now set viewstyleband
        ugGrid.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical

        'set column widths
        With ugGrid.DisplayLayout.Bands(0)
            .PerformAutoResizeColumns(False, PerformAutoSizeType.None)
        End With

        ' Columns are then stretched to fill the grid's width.
        ugGrid.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns

        ugGrid.DisplayLayout.Override.CellAppearance.BackColor = CellColour

        ugGrid.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugGrid.DisplayLayout.Override.ActiveRowAppearance.Reset()

        ' These keys must match the column names of the table that GetSheetBinDetailsSubform
        ' returns.
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsID").Header.Caption = "BinDetailsID"
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsBoatID").Header.Caption = "Boat"
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsFishSpeciesID").Header.Caption = "Species"
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsBoatWeight").Header.Caption = "Weight"
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsBoatCount").Header.Caption = "Count"
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsDate").Header.Caption = "Date"

        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsID").Header.VisiblePosition = 0
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsBoatID").Header.VisiblePosition = 1
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsFishSpeciesID").Header.VisiblePosition = 2
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsBoatWeight").Header.VisiblePosition = 3
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsBoatCount").Header.VisiblePosition = 4
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsDate").Header.VisiblePosition = 5

        'add dropdowns to columns
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsBoatID").ValueList = dropDownColumnBoats
        ugGrid.DisplayLayout.Bands(0).Columns("BinDetailsFishSpeciesID").ValueList = dropDownColumnFishSpecies

        ' The old combos are disposed only after the new ones are attached, so the columns never
        ' point at a disposed dropdown.
        For Each OldCombo As UltraCombo In _Combos
            OldCombo.Dispose()
        Next
        _Combos.Clear()
        _Combos.AddRange({dropDownColumnBoats, dropDownColumnFishSpecies})
    End Sub

End Class
