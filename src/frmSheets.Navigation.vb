' Drives the sheet form's navigation buttons and lays out its grids: the bin grid and the two
' totals grids. Each First, Previous, Next and Last handler reloads m_dtSheet through
' clsDbtblSheets, then calls SheetSetup, SelectBinRow(0) and DelaySeconds(1), in that order.
' btnNew stays disabled from the start of that sequence until its end. Previous and Next take the
' current SheetID, so they move relative to the sheet being shown, while First and Last need no
' starting point. The bin grid's layout handler fixes captions, formats, defaults, column order,
' read-only columns and drop-down lists, and InitializeRow stamps each new row with its date,
' time, bin number and serial number.
Partial Public Class frmSheets
    Inherits System.Windows.Forms.Form

    Private Sub btnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        Try
            ' Focus moves to the sheet number box before the sheet is replaced. With Option Strict
            ' off, the Integer 0 becomes False here and the 1 at the end becomes True. If any call
            ' in between throws, the Catch shows the message and btnNew is left disabled, because
            ' the re-enabling line is skipped.
            txtSheetNo.Focus()
            btnNew.Enabled = 0
            ' GetLastSheet needs no SheetID, so this works even when no sheet is loaded yet.
            m_dtSheet = clsDbtblSheets.GetLastSheet()
            ' SheetSetup runs only after m_dtSheet has been reassigned, then the first bin row is
            ' selected. btnNew is re-enabled only after the one-second delay has passed.
            SheetSetup()
            SelectBinRow(0)
            DelaySeconds(1)
            btnNew.Enabled = 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Try
            txtSheetNo.Focus()
            btnNew.Enabled = 0
            ' The current SheetID is passed, so the result depends on which sheet is on screen
            ' when the button is pressed; the steps that follow match btnLast_Click.
            m_dtSheet = clsDbtblSheets.GetNextSheet(SheetID)
            SheetSetup()
            SelectBinRow(0)
            DelaySeconds(1)
            btnNew.Enabled = 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        Try
            txtSheetNo.Focus()
            btnNew.Enabled = 0

            ' Mirrors btnNext_Click but asks for the sheet before the current SheetID.
            m_dtSheet = clsDbtblSheets.GetPreviousSheet(SheetID)
            SheetSetup()
            SelectBinRow(0)
            DelaySeconds(1)
            btnNew.Enabled = 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnFirst_Click(sender As Object, e As EventArgs) Handles btnFirst.Click
        Try
            txtSheetNo.Focus()
            btnNew.Enabled = 0

            ' Like btnLast_Click, this takes no SheetID, so it works from an empty form.
            m_dtSheet = clsDbtblSheets.GetFirstSheet()
            SheetSetup()
            SelectBinRow(0)
            DelaySeconds(1)
            btnNew.Enabled = 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnRefreshTotals_Click(sender As Object, e As EventArgs) Handles btnRefreshTotals.Click
        ' m_dtSheet is not refetched here, and SheetSetup is called outside any Try, so an
        ' exception from it is not caught by this handler.
        SheetSetup()
    End Sub

    Private Sub ugSheetBinDetailsSubForm_Enter(sender As Object, e As EventArgs) Handles ugSheetBinDetailsSubForm.Enter
        Try
            ' When no sheet has been started, entering the details grid shows the message and then
            ' sends focus to the employee control. This keeps entry from starting in the grid
            ' before a sheet exists.
            If IsNull(SheetID) Then
                blnTemp = MsgBox("You did not start a new sheet yet, Please select an employee to start a new sheet", MsgBoxStyle.Critical, "New Sheet Erorr !!!")
                ' The form takes focus first, then ucEmployees, so focus ends on the employee
                ' control rather than back in the grid.
                Me.Focus()
                ucEmployees.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub frmSheets_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Every key press that reaches the form is passed on to KeyEvent with its event arguments
        ' unchanged.
        KeyEvent(e)
    End Sub

    Private Sub ugSheetBinDetailsSubForm_AfterRowUpdate(sender As Object, e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles ugSheetBinDetailsSubForm.AfterRowUpdate

    End Sub
    Private Sub ugSheetBinSubForm_AfterRowUpdate(sender As Object, e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles ugSheetBinSubForm.AfterRowUpdate

    End Sub

    Private Sub ugSheetBinSubForm_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugSheetBinSubForm.InitializeLayout
        ' Each Columns("...") lookup names a field of the bound data. A missing name throws, and
        ' the Catch then reports it and skips every setting after the failing line.
        Try
            ugSheetBinSubForm.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinSheetID").Header.Caption = "BinSheetID"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinID").Header.Caption = "Bin No"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTime").Header.Caption = "Time"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinDate").Header.Caption = "BinDate"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.Caption = "Dest."
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinBoatID").Header.Caption = "Boat"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").Header.Caption = "Species"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinProductID").Header.Caption = "Product"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinSplit").Header.Caption = "Split"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinMix").Header.Caption = "Mix"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTotalWeight").Header.Caption = "Kg"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTotalCount").Header.Caption = "Cnt"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTemperature").Header.Caption = "Temp"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinAccurateWeight").Header.Caption = "A.Weight"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BoxSerialNo").Header.Caption = "Serial No"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinGradeMinWeight").Header.Caption = "Min"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinGradeMaxWeight").Header.Caption = "Max"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinPalletID").Header.Caption = "Pallet ID"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinGraderBay").Header.Caption = "Bay"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinPalletIDPart").Header.Caption = "Part"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinNote").Header.Caption = "Note"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinNewWeight").Header.Caption = "NewWeight"
            ' dd/MM/yyyy puts the day first, so 5 March 2024 shows as 05/03/2024.
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinDate").Format = "dd/MM/yyyy"
            ' HH is the 24-hour clock, so 14:05:09 shows as 14:05:09.
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTime").Format = "HH:mm:ss"
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTime").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Time
            ' With "#.##", 12.456 shows as 12.46 and 0.5 as .5. A weight of exactly 0 shows as a
            ' blank cell, because no # digit is forced.
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTotalWeight").Format = "#.##"


            ' The default takes the value SheetID holds when the layout is initialized. New rows
            ' join that sheet until the layout is built again.
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinSheetID").DefaultCellValue = SheetID
            ' These defaults prefill the lookup, grade and measurement cells of a new row. The
            ' grade defaults start at a range of 0 to 1000, and Split and Mix start unticked.
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinDestinationID").DefaultCellValue = 20
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinBoatID").DefaultCellValue = 1
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").DefaultCellValue = 1
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinProductID").DefaultCellValue = 5
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinGradeMaxWeight").DefaultCellValue = 1000
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinGradeMinWeight").DefaultCellValue = 0
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinGraderBay").DefaultCellValue = 0
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTemperature").DefaultCellValue = 0.0
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinPalletID").DefaultCellValue = 0
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTotalWeight").DefaultCellValue = 0.0
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTotalCount").DefaultCellValue = 0
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinPalletID").DefaultCellValue = 0
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinAccurateWeight").DefaultCellValue = 0.0
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinSplit").DefaultCellValue = False
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinMix").DefaultCellValue = False

            ' Positions run from 0 to 20 with no gaps, placing Serial No at the far left and
            ' NewWeight at the far right. The three hidden columns below are given no position.
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BoxSerialNo").Header.VisiblePosition = 0
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.VisiblePosition = 1
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinBoatID").Header.VisiblePosition = 2
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").Header.VisiblePosition = 3
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinProductID").Header.VisiblePosition = 4
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinSplit").Header.VisiblePosition = 5
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinMix").Header.VisiblePosition = 6
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTotalWeight").Header.VisiblePosition = 7
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTotalCount").Header.VisiblePosition = 8
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinAccurateWeight").Header.VisiblePosition = 9
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinGradeMinWeight").Header.VisiblePosition = 10
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinGradeMaxWeight").Header.VisiblePosition = 11
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinPalletID").Header.VisiblePosition = 12
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinDate").Header.VisiblePosition = 13
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTime").Header.VisiblePosition = 14
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinID").Header.VisiblePosition = 15
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTemperature").Header.VisiblePosition = 16
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinGraderBay").Header.VisiblePosition = 17
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinPalletIDPart").Header.VisiblePosition = 18
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinNote").Header.VisiblePosition = 19
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinNewWeight").Header.VisiblePosition = 20

            ' These columns stay in the data but are not shown. BinSheetID is still filled from
            ' its default.
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinSheetID").Hidden = True
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("DestinationStock").Hidden = True
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinMark").Hidden = True

            ' ActivateOnly lets a user select these cells but not edit them. BinID, BinTime and
            ' BoxSerialNo get their values from InitializeRow, and the total weight and count
            ' cannot be typed in.
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinBoatID").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTotalWeight").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTotalCount").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BoxSerialNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinTime").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinID").CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly

            ' These columns take their choices from the four m_uc... lists instead of free entry.
            ' BinBoatID and BinFishSpeciesID are also ActivateOnly, so their lists are shown but
            ' cannot be changed from the grid.
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinDestinationID").ValueList = m_ucDestinationIDCombo
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinBoatID").ValueList = m_ucBinBoatIDCombo
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").ValueList = m_ucBinFishSpeciesIDCombo
            ugSheetBinSubForm.DisplayLayout.Bands(0).Columns("BinProductID").ValueList = m_ucBinProductIDCombo

            ' Sizing runs last, so the widths account for the captions, formats and order set
            ' above. Only visible rows are measured.
            ugSheetBinSubForm.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub ugSheetBinSubForm_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ugSheetBinSubForm.InitializeRow
        ' Only the add row is filled in. Rows loaded from the database pass through untouched, and
        ' any cell that already holds a value is kept.
        If e.Row.IsAddRow Then
            ' A single DateTime.Now feeds both the date and the time cells, so the two always
            ' agree for the same row.
            Dim dtCurrentDateTime As DateTime = DateTime.Now
            If TypeOf e.Row.Cells("BinDate").Value Is System.DBNull Then e.Row.Cells("BinDate").Value = dtCurrentDateTime
            If TypeOf e.Row.Cells("BinTime").Value Is System.DBNull Then e.Row.Cells("BinTime").Value = dtCurrentDateTime
            ' BinID must be filled before the next line, because the serial number is built from
            ' it.
            If TypeOf e.Row.Cells("BinID").Value Is System.DBNull Then e.Row.Cells("BinID").Value = GetNewBinNo()
            ' CInt on a DBNull BinDestinationID would throw, and this handler has no Try. The
            ' serial therefore depends on the destination already being set, as the layout default
            ' of 20 does for new rows.
            If TypeOf e.Row.Cells("BoxSerialNo").Value Is System.DBNull Then e.Row.Cells("BoxSerialNo").Value = CreateSerialNo(CInt(e.Row.Cells("BinID").Value), CInt(e.Row.Cells("BinDestinationID").Value))
        End If
    End Sub

    ''' <summary>
    ''' Shapes the non-stock totals grid. It shows one weight sum and one bin count, stretched to
    ''' fill the grid's width.
    ''' </summary>
    Private Sub ugSheetTotalsNonStock_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugSheetTotalsNonStock.InitializeLayout
        Try
            ugSheetTotalsNonStock.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
            ugSheetTotalsNonStock.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            ' Cells take the CellColourSheetTotalsNonStock colour. The two Reset calls clear any
            ' appearance set specially for the active cell or row, so this colour applies to those
            ' cells too.
            ugSheetTotalsNonStock.DisplayLayout.Override.CellAppearance.BackColor = CellColourSheetTotalsNonStock
            ugSheetTotalsNonStock.DisplayLayout.Override.ActiveCellAppearance.Reset()
            ugSheetTotalsNonStock.DisplayLayout.Override.ActiveRowAppearance.Reset()
            ugSheetTotalsNonStock.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.Caption = "Total Kg"
            ugSheetTotalsNonStock.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"
            ugSheetTotalsNonStock.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Format = "#.##"
            ' Because the count also uses "#.##", a count of 3 shows as 3 and a count of 0 shows
            ' blank.
            ugSheetTotalsNonStock.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.##"
            ugSheetTotalsNonStock.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.VisiblePosition = 0
            ugSheetTotalsNonStock.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1
            ' Sizing comes last here as well, after captions and formats are in place.
            ugSheetTotalsNonStock.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same layout as the non-stock totals grid, except that the cells use
    ''' CellColourSheetTotalsStock.
    ''' </summary>
    Private Sub ugSheetsTotalStock_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugSheetsTotalStock.InitializeLayout
        Try
            ugSheetsTotalStock.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
            ugSheetsTotalStock.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            ugSheetsTotalStock.DisplayLayout.Override.CellAppearance.BackColor = CellColourSheetTotalsStock
            ugSheetsTotalStock.DisplayLayout.Override.ActiveCellAppearance.Reset()
            ugSheetsTotalStock.DisplayLayout.Override.ActiveRowAppearance.Reset()
            ugSheetsTotalStock.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.Caption = "Total Kg"
            ugSheetsTotalStock.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.Caption = "Bins"
            ugSheetsTotalStock.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Format = "#.##"
            ' As in the non-stock grid, a zero weight or a zero count shows as an empty cell.
            ugSheetsTotalStock.DisplayLayout.Bands(0).Columns("CountOfBinID").Format = "#.##"
            ugSheetsTotalStock.DisplayLayout.Bands(0).Columns("SumOfBinTotalWeight").Header.VisiblePosition = 0
            ugSheetsTotalStock.DisplayLayout.Bands(0).Columns("CountOfBinID").Header.VisiblePosition = 1
            ugSheetsTotalStock.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
End Class
