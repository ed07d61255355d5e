' Partial frmSheets code that sets up the sheet's totals, bin and bin-detail grids and writes grid
' edits back to the database. Edits flow from the grids into the bound tables m_dtBinListing and
' m_dtSheetBinDetailsSubForm, whose RowChanged and RowDeleted handlers pass each non-commit change
' to SaveBinRow or SaveBinDetailsRow. Those run the matching insert, delete or update and then
' call AcceptChanges, which raises a Commit event that the handlers ignore. Saving a detail row
' also rewrites its parent bin row's boat, species and totals through BinDetailChanges, and those
' writes in turn reach SaveBinRow. BinNo is the shared link: it selects the parent bin and becomes
' the ID of new detail rows.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid


Partial Public Class frmSheets
    Inherits System.Windows.Forms.Form


#Region "Buttons"


#End Region

#Region "Sheet Grids"

#Region "Totals"

    ''' <summary>
    ''' Totals grid: stacked single band, columns stretched to the grid width, with a fixed back
    ''' colour. Any failure, such as a column name missing from the bound data, shows a message box
    ''' and leaves the remaining layout steps undone.
    ''' </summary>
    Private Sub ugSheetsTotalAll_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles ugSheetsTotalAll.InitializeLayout
        Try
            '   Layout style
            ugSheetsTotalAll.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical
            ugSheetsTotalAll.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns


            ugSheetsTotalAll.DisplayLayout.Override.CellAppearance.BackColor = CellColourSheetTotalAll
            ' Reset clears any active cell and row appearance on the override, so this handler
            ' sets only the CellAppearance colour.
            ugSheetsTotalAll.DisplayLayout.Override.ActiveCellAppearance.Reset()
            ugSheetsTotalAll.DisplayLayout.Override.ActiveRowAppearance.Reset()

            '   Set Headers for columns
            ugSheetsTotalAll.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.Caption = "Total Kg"
            ugSheetsTotalAll.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"


            ' With "#.##", 12.345 shows as 12.35, 12.5 as 12.5, and a zero value shows as an empty
            ' cell.
            ugSheetsTotalAll.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Format = "#.##"
            ugSheetsTotalAll.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.##"

            ugSheetsTotalAll.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.VisiblePosition = 0
            ugSheetsTotalAll.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1

            ' The first argument leaves hidden columns alone, and widths are fitted to the rows
            ' now on screen.
            ugSheetsTotalAll.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

#End Region

#Region "Subform Rows"

    ''' <summary>
    ''' Detail grid layout: captions, default values for new rows, display order and the two lookup
    ''' lists. The defaults are read from DefaultBoatID and DefaultFishSpeciesID when this layout
    ''' runs.
    ''' </summary>
    Private Sub ugSheetBinDetailsSubForm_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles ugSheetBinDetailsSubForm.InitializeLayout
        Try
            '   Layout style
            ugSheetBinDetailsSubForm.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical

            '   Set Headers for columns
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsID").Header.Caption = "BinDetailsID"
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatID").Header.Caption = "Boat"
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsFishSpeciesID").Header.Caption = "Species"
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatWeight").Header.Caption = "Weight"
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatCount").Header.Caption = "Count"
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsDate").Header.Caption = "Date"

            '   Dropdowns With Defaults
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatID").DefaultCellValue = DefaultBoatID
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsFishSpeciesID").DefaultCellValue = DefaultFishSpeciesID
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatWeight").DefaultCellValue = 0.0
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatCount").DefaultCellValue = 0

            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatWeight").Format = "#.##"
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatCount").Format = "#.##"

            ' Dates show day first, e.g. 3 March 2024 as 03/03/2024.
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsDate").Format = "dd/MM/yyyy"


            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatID").Header.VisiblePosition = 0
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsFishSpeciesID").Header.VisiblePosition = 1
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatWeight").Header.VisiblePosition = 2
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatCount").Header.VisiblePosition = 3
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsDate").Header.VisiblePosition = 4

            '   Drop downs
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsBoatID").ValueList = m_ucBinDetailsBoatIDCombo
            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsFishSpeciesID").ValueList = m_ucBinDetailsFishSpeciesIDCombo

            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).Columns("BinDetailsID").Hidden = False

            ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Fires for each row, but only the add row is filled. Each cell is set only while it is still
    ''' DBNull, so a value already in the add row is kept.
    ''' </summary>
    Private Sub ugSheetBinDetailsSubForm_InitializeRow(sender As Object, e As InitializeRowEventArgs) Handles ugSheetBinDetailsSubForm.InitializeRow
        '   Populate cells on new row
        If e.Row.IsAddRow Then
            If TypeOf e.Row.Cells("BinDetailsDate").Value Is System.DBNull Then
                e.Row.Cells("BinDetailsDate").Value = Date.Now
            End If
            If TypeOf e.Row.Cells("BinDetailsID").Value Is System.DBNull Then
                ' The detail row takes the current bin's number as its BinDetailsID, which ties it
                ' to the bin that BinDetailChanges later finds with the same BinNo.
                e.Row.Cells("BinDetailsID").Value = BinNo
            End If
        End If
    End Sub

    ''' <summary>
    ''' Boat totals grid: same pattern as the totals grid, with its own colour. The two ID columns
    ''' stay bound but hidden, so only the boat name, bin count and weight show.
    ''' </summary>
    Private Sub ugSheetBoatTotals_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles ugSheetBoatTotals.InitializeLayout
        Try
            '   Layout style
            ugSheetBoatTotals.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical
            ugSheetBoatTotals.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns

            ugSheetBoatTotals.DisplayLayout.Override.CellAppearance.BackColor = CellColourSheetBoatTotals
            ugSheetBoatTotals.DisplayLayout.Override.ActiveCellAppearance.Reset()
            ugSheetBoatTotals.DisplayLayout.Override.ActiveRowAppearance.Reset()

            '   Set Headers for columns
            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("BoatName").Header.Caption = "Boat"
            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"
            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("SumOfBinDetailsBoatWeight").Header.Caption = "Kg"

            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("BoatName").Format = "#.#"
            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.#"
            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("SumOfBinDetailsBoatWeight").Format = "#.#"

            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("BoatName").Header.VisiblePosition = 0
            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1
            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("SumOfBinDetailsBoatWeight").Header.VisiblePosition = 2

            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("BinSheetID").Hidden = True
            ugSheetBoatTotals.DisplayLayout.Bands(0).Columns("BinDetailsBoatID").Hidden = True

            ugSheetBoatTotals.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

#End Region

#Region "Summary Sub"

    ''' <summary>
    ''' Destination totals grid: count, sum and average of bin weight per destination, each shown
    ''' with one decimal place.
    ''' </summary>
    Private Sub ugSheetDestTotals_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles ugSheetDestTotals.InitializeLayout
        Try
            '   Layout style
            ugSheetDestTotals.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical
            ugSheetDestTotals.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns


            ugSheetDestTotals.DisplayLayout.Override.CellAppearance.BackColor = CellColourSheetDestTotal
            ugSheetDestTotals.DisplayLayout.Override.ActiveCellAppearance.Reset()
            ugSheetDestTotals.DisplayLayout.Override.ActiveRowAppearance.Reset()

            '   Set Headers for columns
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.Caption = "Dest.ID"
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.Caption = "Kg"
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("AvgOfBinTotalWeight").Header.Caption = "Bin Avg"

            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("BinDestinationID").Format = "#.#"
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.#"
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Format = "#.#"
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("AvgOfBinTotalWeight").Format = "#.#"

            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.VisiblePosition = 0
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.VisiblePosition = 2
            ugSheetDestTotals.DisplayLayout.Bands(0).Columns("AvgOfBinTotalWeight").Header.VisiblePosition = 3


            ugSheetDestTotals.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' SelectBinRow runs first on the newly active row, then SetBinTotals recalculates, so the
    ''' totals follow the selection.
    ''' </summary>
    Private Sub ugSheetBinSubForm_AfterRowActivate(sender As Object, e As EventArgs) Handles ugSheetBinSubForm.AfterRowActivate
        SelectBinRow(ugSheetBinSubForm.ActiveRow)
        SetBinTotals()
    End Sub

    ''' <summary>
    ''' Key handling for the bin grid, which passes the detail grid as a second target to the shared
    ''' arrow-key routine. Any error shows a message box rather than reaching the grid.
    ''' </summary>
    Private Sub ugSheetBinSubForm_KeyDown(sender As Object, e As KeyEventArgs) Handles ugSheetBinSubForm.KeyDown
        Try
            Dim tugGrid As UltraGrid = CType(sender, UltraGrid)
            ArrowKeysUltraGridHandle(tugGrid, e, ugSheetBinDetailsSubForm, 19)
            sender = tugGrid
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The detail grid uses the same routine with Nothing and -1 in place of a second grid.
    ''' </summary>
    Private Sub ugSheetBinDetailsSubForm_KeyDown(sender As Object, e As KeyEventArgs) Handles ugSheetBinDetailsSubForm.KeyDown
        Try
            Dim tugGrid As UltraGrid = CType(sender, UltraGrid)
            ArrowKeysUltraGridHandle(tugGrid, e, Nothing, -1)
            sender = tugGrid
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub ugSheetBinSubForm_AfterCellActivate(sender As Object, e As EventArgs) Handles ugSheetBinSubForm.AfterCellActivate
        SelectBinRowColumn()
    End Sub


    ''' <summary>
    ''' Writes one bin row to the database according to its RowState and then accepts it. A Detached
    ''' or Unchanged row matches no case and is not written. A failing call skips AcceptChanges, so
    ''' the row keeps its pending state, and the exception passes to the caller after the flag is
    ''' cleared.
    ''' </summary>
    Private Sub SaveBinRow(drRow As DataRow)
        ' This Static flag belongs to this form instance. While a save is running, a nested call
        ' skips the database work but still resizes the columns.
        Static isSavingBin As Boolean = False
        If Not isSavingBin Then
            isSavingBin = True
            Try

                Select Case drRow.RowState
                    Case DataRowState.Added
                        clsDbtblBin.InsertAutoKeys(drRow)
                        drRow.AcceptChanges()
                    Case DataRowState.Deleted
                        ' A deleted row's current values can't be read, so the key comes from the
                        ' Original version.
                        clsDbtblBin.DeleteBin(CInt(drRow("BinID", DataRowVersion.Original)))
                        drRow.AcceptChanges()
                    Case DataRowState.Modified
                        clsDbtblBin.Update(drRow)
                        drRow.AcceptChanges()

                End Select
            Finally
                isSavingBin = False
            End Try
        End If
        ' Runs whether or not the save ran, so the bin grid is refitted after every call.
        ugSheetBinSubForm.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)
    End Sub

    ''' <summary>
    ''' Copies a detail row's boat, species and totals onto its parent bin, found by BinNo. For
    ''' example, BinNo 12 gives the filter "BinID = 12". When no bin matches, nothing changes.
    ''' rowVersion selects which version of the detail's values is read and defaults to Default.
    ''' </summary>
    Private Sub BinDetailChanges(drRow As DataRow, Optional rowVersion As DataRowVersion = DataRowVersion.Default)
        Dim drBinRow As DataRow() = m_dtBinListing.Select("BinID = " & BinNo)
        If drBinRow.Length > 0 Then
            Dim drBinRowUse As DataRow = drBinRow(0)
            If drBinRowUse IsNot Nothing Then
                '   Set default
                If Not IsNull(drRow("BinDetailsBoatID", rowVersion)) And Not IsDBNull(drRow("BinDetailsBoatID", rowVersion)) Then
                    If (m_dtBoats.Select("BoatID = " & drRow("BinDetailsBoatID", rowVersion))).Count > 0 Then
                        DefaultBoatID = CInt(drRow("BinDetailsBoatID", rowVersion))
                        drBinRowUse("BinBoatID") = DefaultBoatID
                    End If
                End If

                ' The species ID gets the same check against m_dtFishSpecies before it becomes the
                ' default and the bin's species.
                If Not IsNull(drRow("BinDetailsFishSpeciesID", rowVersion)) And Not IsDBNull(drRow("BinDetailsFishSpeciesID", rowVersion)) Then
                    If (m_dtFishSpecies.Select("FishSpeciesID = " & drRow("BinDetailsFishSpeciesID", rowVersion))).Count > 0 Then
                        DefaultFishSpeciesID = CInt(drRow("BinDetailsFishSpeciesID", rowVersion))
                        drBinRowUse("BinFishSpeciesID") = DefaultFishSpeciesID
                    End If
                End If
                '   Update total on bin
                SetBinTotals()
                drBinRowUse("BinTotalCount") = txtTotalBinCount.Text
                drBinRowUse("BinTotalWeight") = txtTotalBinWeight.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves one detail row and, for an insert or a change, brings its parent bin up to date
    ''' through BinDetailChanges. A deletion does not touch the bin here; the RowDeleted handler
    ''' calls SetBinTotals afterwards.
    ''' </summary>
    Private Sub SaveBinDetailsRow(drRow As DataRow)
        ' This flag works like the one in SaveBinRow and is separate from it, so bin saves
        ' triggered from BinDetailChanges still run while it is set.
        Static isSavingBinDetail As Boolean = False
        If Not isSavingBinDetail Then
            isSavingBinDetail = True
            Try

                Select Case drRow.RowState
                    Case DataRowState.Added
                        Console.WriteLine("Adding BinDetails ID: " & drRow("BinDetailsID"))
                        clsDbtblBinDetails.InsertManualKeys(drRow)
                        BinDetailChanges(drRow)
                    Case DataRowState.Deleted
                        ' The delete call identifies a detail by ID, boat and species together,
                        ' all read from the Original version.
                        clsDbtblBinDetails.DeleteBinDetail(CInt(drRow("BinDetailsID", DataRowVersion.Original)),
                                                           CInt(drRow("BinDetailsBoatID", DataRowVersion.Original)),
                                                           CInt(drRow("BinDetailsFishSpeciesID", DataRowVersion.Original)))
                    Case DataRowState.Modified
                        ' A change of boat or species becomes a delete of the original triple plus
                        ' an insert, and only other edits go through Update. For example, if boat
                        ' 3 with species 5 becomes boat 4 with species 5, then (ID, 3, 5) is
                        ' deleted and the row is inserted with boat 4.
                        If drRow("BinDetailsFishSpeciesID", DataRowVersion.Current) <> drRow("BinDetailsFishSpeciesID", DataRowVersion.Original) Or
                            drRow("BinDetailsBoatID", DataRowVersion.Current) <> drRow("BinDetailsBoatID", DataRowVersion.Original) Then
                            '   Delete original row and insert new
                            clsDbtblBinDetails.DeleteBinDetail(CInt(drRow("BinDetailsID", DataRowVersion.Original)), CInt(drRow("BinDetailsBoatID", DataRowVersion.Original)), CInt(drRow("BinDetailsFishSpeciesID", DataRowVersion.Original)))
                            clsDbtblBinDetails.InsertManualKeys(drRow)
                            BinDetailChanges(drRow)
                        Else
                            clsDbtblBinDetails.Update(drRow)
                            BinDetailChanges(drRow)
                        End If
                End Select
                ' AcceptChanges raises RowChanged with Action Commit, which the handlers below
                ' skip, so an accepted row is not saved a second time.
                drRow.AcceptChanges()
            Finally
                isSavingBinDetail = False
            End Try
        End If
        ugSheetBinDetailsSubForm.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)
    End Sub


    Private Sub m_dtBinListing_RowDeleted(sender As Object, e As DataRowChangeEventArgs) Handles m_dtBinListing.RowDeleted
        Try
            ' Commit events come from the AcceptChanges calls in the save routines and are
            ' skipped.
            If e.Action = DataRowAction.Commit Then Exit Sub

            SaveBinRow(e.Row)
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error - m_dtBinListing_RowDeleted")
        End Try
    End Sub

    Private Sub m_dtBinListing_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_dtBinListing.RowChanged
        Try
            If e.Action = DataRowAction.Commit Then Exit Sub

            SaveBinRow(e.Row)
            ' Read after the save, so BinNo points at the row just written, and new detail rows
            ' and BinDetailChanges use that bin.
            BinNo = CInt(e.Row("BinID"))
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error - m_dtBinListing_RowChanged")
        End Try
    End Sub


    ''' <summary>
    ''' Deletions in the detail table go to the database first, then SetBinTotals recalculates the
    ''' bin's totals.
    ''' </summary>
    Private Sub m_dtSheetBinDetailsSubForm_RowDeleted(sender As Object, e As DataRowChangeEventArgs) Handles m_dtSheetBinDetailsSubForm.RowDeleted
        Try
            If e.Action = DataRowAction.Commit Then Exit Sub

            SaveBinDetailsRow(e.Row)
            SetBinTotals()
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error - m_dtSheetBinDetailsSubForm_RowDeleted")
        End Try
    End Sub

    Private Sub m_dtSheetBinDetailsSubForm_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_dtSheetBinDetailsSubForm.RowChanged
        Try
            ' The same Commit skip applies here. A save error appears in a message box titled with
            ' this handler's name, and SetBinTotals is skipped.
            If e.Action = DataRowAction.Commit Then Exit Sub

            SaveBinDetailsRow(e.Row)
            SetBinTotals()
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "Error - m_dtSheetBinDetailsSubForm_RowChanged")
        End Try
    End Sub


#End Region

End Class
