Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmSheets
    Inherits System.Windows.Forms.Form

#Region " Form Variables "

    ' Form Controls
#End Region

#Region " User Defined Functions "

    Private Sub SetSheetBinDetailSubForm()

        ' Populate the tblBinDetails 

        m_dtSheetBinDetailsSubForm = clsDbtblBinDetails.GetSheetBinDetailsSubform(BinNo)
        m_dtBoats = clsDbtblBoat.GetComboBoxList
        m_dtFishSpecies = clsDbtblFishSpecies.GetComboBoxList

        ' Setup the combo box

        ' Boat ID
        With m_ucBinDetailsBoatIDCombo

            .DataSource = m_dtBoats
            .DisplayMember = "BoatID"
            .ValueMember = "BoatID"
            .DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

        End With

        ' Fish Species ID
        With m_ucBinDetailsFishSpeciesIDCombo

            .DataSource = m_dtFishSpecies
            .DisplayMember = "FishSpeciesID"
            .ValueMember = "FishSpeciesID"
            .DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

        End With

        With ugSheetBinDetailsSubForm
            ' Fill in the data
            .DataSource = m_dtSheetBinDetailsSubForm
            grsRecordSelectorBinDetails.ShowCount = False
            grsRecordSelectorBinDetails.SetGrid(ugSheetBinDetailsSubForm)
        End With

        ' The totals are summed from the grid's rows, so only once it shows this bin's lines.
        SetBinTotals()
    End Sub

    Private Sub SetBinTotals()

        Dim dcWeightTotal As Single
        Dim intCountTotal As Single

        dcWeightTotal = CDbl(0)
        intCountTotal = 0

        For Each drRow As UltraGridRow In ugSheetBinDetailsSubForm.Rows

            dcWeightTotal = dcWeightTotal + IIf(IsDBNull(drRow.Cells("BinDetailsBoatWeight").Value) = True, 0.0, drRow.Cells("BinDetailsBoatWeight").Value)
            intCountTotal = intCountTotal + IIf(IsDBNull(drRow.Cells("BinDetailsBoatCount").Value) = True, 0.0, drRow.Cells("BinDetailsBoatCount").Value)

        Next

        txtTotalBinWeight.Text = dcWeightTotal
        txtTotalBinCount.Text = intCountTotal

    End Sub


#End Region

#Region " Row Selection "

    Private Sub SelectBinRow(intIndex As Integer)

        ' Check to make sure the row exists before selecting it

        If intIndex < m_dtBinListing.Rows.Count And intIndex > -1 Then

            If IsDBNull(m_dtBinListing.Rows(intIndex).Item("BinID")) = False Then

                BinNo = m_dtBinListing.Rows(intIndex).Item("BinID")
                BinVisibleRowIndex = intIndex

            Else

                BinNo = -1
                BinVisibleRowIndex = 0

            End If

        Else

            BinNo = -1
            BinVisibleRowIndex = 0

        End If

        ' Reflect changes in form
        RefreshBinDetails()

    End Sub

    Private Sub SelectBinRow(drRow As UltraGridRow)

        If Not drRow Is Nothing Then

            If IsDBNull(drRow.Cells("BinID").Value) = False Then

                BinNo = drRow.Cells("BinID").Value
                BinVisibleRowIndex = drRow.VisibleIndex

            Else

                BinNo = -1
                BinVisibleRowIndex = 0

            End If

        Else

            BinNo = -1
            BinVisibleRowIndex = 0

        End If

        m_ugrBinRow = drRow

        ' Reflect changes in form
        RefreshBinDetails()

    End Sub

    Private Sub SelectBinRowColumn()

        ' Make sure that an item is selected in the row
        If Not ugSheetBinSubForm.ActiveRow Is Nothing Then

            BinVisibleRowIndex = ugSheetBinSubForm.ActiveRow.VisibleIndex

        Else

            BinVisibleRowIndex = 0

        End If

        ' Make sure that an item is selected in the clumn
        If Not ugSheetBinSubForm.ActiveCell Is Nothing Then

            BinColumnName = ugSheetBinSubForm.ActiveCell.Column.Key

        End If

    End Sub

    Private Sub SelectBinDetailRowColumn()

        ' Make sure that an item is selected in the row
        If Not ugSheetBinDetailsSubForm.ActiveRow Is Nothing Then

            BinDetailsVisibleRowIndex = ugSheetBinDetailsSubForm.ActiveRow.VisibleIndex

        Else

            BinDetailsVisibleRowIndex = 0

        End If

        ' Make sure that an item is selected in the clumn
        If Not ugSheetBinDetailsSubForm.ActiveCell Is Nothing Then

            BinDetailColumnName = ugSheetBinDetailsSubForm.ActiveCell.Column.Key

        End If

    End Sub

#End Region

#Region " Form Functions "

    Public Sub RefreshSheets()
        SheetTotalsNonStock()
        SetSheetTotalStock()
        SetSheetTotalAll()
        SetSheetDestTotals()
        SetSheetBoatTotals()
        SetSheetBinSubForm()
        SetSheetBinDetailSubForm()

    End Sub

    Private Sub RefreshBins()
        SheetTotalsNonStock()
        SetSheetTotalStock()
        SetSheetTotalAll()
        SetSheetDestTotals()
        SetSheetBoatTotals()

    End Sub

    Private Sub RefreshBinDetails()

        SheetTotalsNonStock()
        SetSheetTotalStock()
        SetSheetTotalAll()
        SetSheetDestTotals()
        SetSheetBoatTotals()
        SetSheetBinDetailSubForm()

    End Sub

    Public Sub SelectLastAddedBin()
        Dim binRow As Integer

        binRow = 0

        If ugSheetBinSubForm.Rows.Count > 0 Then

            ' Find the last index
            binRow = ugSheetBinSubForm.Rows.Count - 1

            ' Select the row
            SelectBinRow(binRow)

            If binRow < ugSheetBinSubForm.Rows.Count And binRow > -1 Then

                ugSheetBinSubForm.ActiveRow = ugSheetBinSubForm.Rows(binRow)
                ugSheetBinSubForm.PerformAction(UltraGridAction.EnterEditMode)

            End If

        End If

    End Sub

    Public Sub ScrollLastAddedBin()

        ugSheetBinSubForm.ActiveRowScrollRegion.Scroll(RowScrollAction.LastRowInGrid)

    End Sub

    ' get the previous bin for shortcuts

    Private Function GetLastBin() As DataRow

        Dim intIndex As Integer

        intIndex = m_dtBinListing.Rows.Count - 1

        If m_dtBinListing.Rows.Count > 0 Then

            Return m_dtBinListing.Rows(intIndex)

        Else

            Return Nothing

        End If

    End Function

#End Region

#Region " Close Form Buttons "

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMemo.Click
        Try
            OpenWordDocumentNoOle("Pallet.doc")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmSheets.btnMemo_Click")
        End Try
    End Sub

#End Region

#Region " Open Pallets "

    Private Sub brnOpenPallets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brnOpenPallets.Click

        Dim newPallets As New frmPallet
        newPallets.Show()

    End Sub

#End Region

#Region " Bulk Label Print "

    Private Sub btnBulkPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBulkPrint.Click

        Dim frm As New frmBulkPrint
        frm.SheetID = SheetID
        frm.SheetsForm = Me
        frm.ShowDialog()
        frm.Dispose()

    End Sub
#End Region

#Region " Find Sheet "
    Private Sub btnFindSheets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindSheets.Click

        Try

            Dim strSheet As String

            strSheet = InputBox("Please enter the sheet number you want to find.", "Find Sheet")

            ' If the cancel button is pressed on the input box
            If strSheet = "" Then Exit Sub

            If IsNull(DLookup("[SheetID]", "[tblSheets]", "[SheetID]=" & CInt(strSheet))) = True Then

                MsgBox("The Sheet no you tried to find, does not exists !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Search Error")

            Else

                SheetID = strSheet

                ' Re-fill the recordset with the new data as the ID has changed
                m_dtSheet = clsDbtblSheets.GetDataTable(SheetID)

                ' Reflect changes to controls
                SheetSetup()
                ' Select the first bin
                SelectBinRow(0)
            End If

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

        End Try

    End Sub
#End Region

#Region " Find Bin "
    Private Sub btnFindBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindBin.Click

        Try

            Dim intBin As String
            Dim strSheet As String
            Dim intRowIndex As Integer = 0

            intBin = InputBox("Please enter the bin number you want to find.", "Find Bin")

            ' If the cancel button is pressed on the input box
            If IsNull(intBin) = True Or intBin = "" Then Exit Sub

            ' Check to see if the bin no is valid
            strSheet = DLookup("[BinSheetID]", "tblBin", "[BinID]=" & CInt(intBin))

            If IsNull(strSheet) = True Then

                blnPrompt = MsgBox("The Bin no you tried to find, does not exists !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Search Error")

            Else

                ' get the sheet ID

                SheetID = strSheet

                ' Re-fill the recordset with the new data as the ID has changed
                m_dtSheet = clsDbtblSheets.GetDataTable(SheetID)

                ' Set before SheetSetup, which loads the bin details of BinNo.
                BinNo = intBin

                ' Reflect changes to controls
                SheetSetup()

                ' Find the row
                intRowIndex = SelectSheetBinRowIndex("BinID", BinNo)

                ugSheetBinSubForm.ActiveRow = ugSheetBinSubForm.Rows(intRowIndex)
                ugSheetBinSubForm.ActiveRow.Selected = True
                ugSheetBinSubForm.ActiveRow.Activated = True

            End If

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

        End Try

    End Sub
#End Region

#Region " Keyboard Shortcuts "

    Private Sub KeyEvent(e As KeyEventArgs)

        Try

            ' Declare variables
            Dim drBin As Object = Nothing

            ' Start processing key actions
            Select Case e.KeyCode

                Case Keys.F1

                    ' Declare and initialize the grader interface
                    Dim formGraderInterface As New frmGraderInterface With {.SheetID = SheetID, .SheetDate = SheetDate, .SheetsForm = Me}
                    formGraderInterface.Show()

                    ' Stop processing further keyboard input
                    e.Handled = True

                Case Keys.F2

                    ' Commit data to the grids
                    ugSheetBinSubForm.UpdateData()
                    ugSheetBinDetailsSubForm.UpdateData()
                    PrintMultiLabelGraderReport(GetMultiLabel(clsDbtblBin.GetMultiLabel(BinNo), True))

                    ' Set the active column to bin temp
                    FocusUltraGridOnActiveCell(ugSheetBinSubForm, "BinTemperature")
                    ' Stop processing further keyboard input
                    e.Handled = True

                Case Keys.F3

                    ' Commit data to the grids
                    ugSheetBinSubForm.UpdateData()
                    ugSheetBinDetailsSubForm.UpdateData()
                    PrintMultiLabelGraderReport(GetMultiLabel(clsDbtblBin.GetMultiLabel(BinNo), True))

                    ' Create a new bin and popluate the fields with data from
                    ' the previous bin
                    drBin = GetLastBin()
                    ugSheetBinSubForm.ActiveRow = ugSheetBinSubForm.DisplayLayout.Bands(0).AddNew()

                    If drBin IsNot Nothing Then
                        If IsDBNull(drBin("BinBoatID")) = False And IsDBNull(drBin("BinFishSpeciesID")) = False Then

                            ugSheetBinSubForm.ActiveRow.Cells("BinBoatID").Value = drBin("BinBoatID")
                            ugSheetBinSubForm.ActiveRow.Cells("BinFishSpeciesID").Value = drBin("BinFishSpeciesID")

                        End If
                    End If

                    ' Set the active column to destination id
                    FocusUltraGridOnActiveCell(ugSheetBinSubForm, "BinDestinationID")
                    ' Stop processing further keyboard input
                    e.Handled = True

                Case Keys.F4   ' open a new bin

                    ' Commit data to the grids
                    ugSheetBinSubForm.UpdateData()
                    ugSheetBinDetailsSubForm.UpdateData()
                    PrintMultiLabelGraderReport(GetMultiLabel(clsDbtblBin.GetMultiLabel(BinNo), True))

                    ' Create a new bin and popluate the fields with data from
                    ' the previous bin
                    drBin = GetLastBin()
                    ugSheetBinSubForm.ActiveRow = ugSheetBinSubForm.DisplayLayout.Bands(0).AddNew()

                    If drBin IsNot Nothing Then
                        If IsDBNull(drBin("BinDestinationID")) = False And IsDBNull(drBin("BinBoatID")) = False And IsDBNull(drBin("BinFishSpeciesID")) = False Then

                            ugSheetBinSubForm.ActiveRow.Cells("BinDestinationID").Value = drBin("BinDestinationID")
                            ugSheetBinSubForm.ActiveRow.Cells("BinBoatID").Value = drBin("BinBoatID")
                            ugSheetBinSubForm.ActiveRow.Cells("BinFishSpeciesID").Value = drBin("BinFishSpeciesID")

                        End If
                    End If

                    FocusUltraGridOnActiveCell(ugSheetBinSubForm, "BinProductID")
                    ' Stop processing further keyboard input
                    e.Handled = True

                Case Keys.F5

                    ' Commit data to the grids
                    ugSheetBinSubForm.UpdateData()
                    ugSheetBinDetailsSubForm.UpdateData()
                    PrintMultiLabelGraderReport(GetMultiLabel(clsDbtblBin.GetMultiLabel(BinNo), True))

                    ugSheetBinSubForm.PerformAction(UltraGridAction.AddNewRow, False, False)

                    ' Set the active column to destination id
                    FocusUltraGridOnActiveCell(ugSheetBinSubForm, "BinDestinationID")
                    ' Stop processing further keyboard input
                    e.Handled = True

                Case Keys.F6

                    ' Commit data to the grids
                    ugSheetBinSubForm.UpdateData()
                    ugSheetBinDetailsSubForm.UpdateData()

                    ' Create a new bin and popluate the fields with data from
                    ' the previous bin
                    drBin = GetLastBin()
                    ugSheetBinSubForm.ActiveRow = ugSheetBinSubForm.DisplayLayout.Bands(0).AddNew()
                    If drBin IsNot Nothing Then
                        If IsDBNull(drBin("BinDestinationID")) = False Then

                            ugSheetBinSubForm.ActiveRow.Cells("BinDestinationID").Value = drBin("BinDestinationID")

                        End If
                    End If



                    ' Set the active column to destination id
                    FocusUltraGridOnActiveCell(ugSheetBinSubForm, "BinDestinationID")

                    ' Stop processing further keyboard input
                    e.Handled = True

                Case Keys.F10   ' set the focus back to the sheet

                    ' Commit data to the grids
                    ugSheetBinSubForm.UpdateData()
                    ugSheetBinDetailsSubForm.UpdateData()

                    If Me.ActiveControl.Name.Contains(ugSheetBinSubForm.Name) = True Then 'check if last active control was grid containing bin rows

                        FocusUltraGridOnCell(ugSheetBinDetailsSubForm, BinDetailsVisibleRowIndex, "BinDetailsBoatID")

                    ElseIf Me.ActiveControl.Name.Contains(ugSheetBinDetailsSubForm.Name) = True Then 'check if last active control was grid containing grader details

                        FocusUltraGridOnCell(ugSheetBinSubForm, BinVisibleRowIndex, "BinDestinationID")

                    Else

                        FocusUltraGridOnCell(ugSheetBinSubForm, BinVisibleRowIndex, "BinDestinationID")

                    End If



                    ' Stop processing further keyboard input
                    e.Handled = True


            End Select

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

        End Try

    End Sub
#End Region
#Region " Show Boat Trip Info "
    Private Sub btnBoatTripInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBoatTripInfo.Click

        ' The form reads the sheet and the boat (the current bin's) when it loads.
        Dim frm As New frmSheetBoatTripInfo
        frm.SheetID = SheetID
        If ugSheetBinSubForm.ActiveRow IsNot Nothing AndAlso Not IsDBNull(ugSheetBinSubForm.ActiveRow.Cells("BinBoatID").Value) Then
            frm.BoatID = ugSheetBinSubForm.ActiveRow.Cells("BinBoatID").Value
        End If
        frm.Show()

    End Sub
#End Region
#Region " Snapshot "
    ' Take a snapshot of the reports
    Private Sub btnSnapshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSnapshot.Click

        Try

            Using newPassword As New frmSnapshotVerification

                If newPassword.ShowDialog = Windows.Forms.DialogResult.OK Then

                    If blnPrompt = True Then

                        ' Take the snapshot
                        RunSql(qryTakeSheetSnapshot(SheetID))
                        RunSql(qryTakeSheetDetailsSnapshot(SheetID))

                        ' Flag the check box
                        chkSnapshot.Checked = True
                        clsDbtblSheets.Update(SheetID, clsDbtblSheets.ParamSheetSnapshot(True))
                        btnSnapshot.Enabled = False
                        ' Move the focus away from the textbox
                        txtSheetNo.Focus()

                        MsgBox("Snapshot Operation Completed Successfully", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Operation Successfull")

                    End If
                End If
            End Using


        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Form_frmSheet.cmdSnapshot_Click")

        End Try

    End Sub
#End Region

#Region " Delete Current Bin Button "
    Private Sub btnDeleteCurrentBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCurrentBin.Click

        Try

            Dim dlgResult As MsgBoxResult

            dlgResult = MsgBox("Are you sure you want to delete bin no : " & BinNo & " ?", MsgBoxStyle.OkCancel + MsgBoxStyle.OkOnly, "Delete Bin")

            If dlgResult = MsgBoxResult.Ok Then

                clsDbtblBin.Delete(BinNo)

                ' Refresh the grid
                SheetSetup()

                SelectNextOrPreviousRow(ugSheetBinSubForm, BinVisibleRowIndex)
                ' The details follow the bin now selected (none when the sheet has no bin left); the
                ' reloaded grid may raise no AfterRowActivate for it.
                SelectBinRow(ugSheetBinSubForm.ActiveRow)

            End If

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

        End Try

    End Sub
#End Region

#Region " Destination Labels Button "
    Private Sub btnDestinationLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDestinationLabels.Click

        Dim frm As New frmBulkPrintDestination
        frm.SheetID = SheetID
        frm.ShowDialog()
        frm.Dispose()

    End Sub
#End Region

#Region " Print Tag & Label Buttons "
    Private Sub btnPrintTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintTag.Click

        Try

            lngPrintBinNo = BinNo

            PrintMultiLabelSmallGraderReport(GetMultiLabelSmall(clsDbtblBin.GetMultiLabelSmall(lngPrintBinNo), True))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub

    Private Sub btnPrintLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintLabel.Click
        Try

            lngPrintBinNo = BinNo

            PrintMultiLabelGraderReport(GetMultiLabel(clsDbtblBin.GetMultiLabel(lngPrintBinNo), True))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
#End Region

#Region " Report Generation"
    Private Sub btnPrintSheetReport_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnPrintSheetReport.Click
        Try
            Dim strWhere As String
            Dim data As New Dictionary(Of String, DataSet)()
            Dim fields As Dictionary(Of String, String) = New Dictionary(Of String, String)
            fields("Sheets") = Me.SheetID
            fields("StartDate") = ""
            fields("EndDate") = ""
            fields("Boats") = ""
            strWhere = "[SheetID]=" & Me.SheetID
            Dim dtData As DataTable = clsDbtblSheets.GetSheets(IIf(String.IsNullOrWhiteSpace(strWhere), "", "WHERE " & strWhere))
            GenerateReport("rptSheets.rpt", GetSheets(dtData), data, fields, False)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
#End Region

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Try

            ' Set focus to the first textbox so the last one loses focus
            txtSheetNo.Focus()

            ' Disable button so it doesn't get double clicked
            btnNew.Enabled = False

            ' Add a new row
            SheetID = clsDbtblSheets.Insert(DateTime.Now, EmployeeID, False, 0)

            ' Delay for 1 second to allow the database to create a new sheet
            DelaySeconds(1)

            ' Re-enable button
            btnNew.Enabled = True

            ' Re-fill the recordset with the new data as the ID has changed
            m_dtSheet = clsDbtblSheets.GetDataTable(SheetID)

            ' Set bin number to null because the user shouldnt
            ' be able to see a bin edit screen while on a new sheet
            BinNo = -1

            ' Reflect changes on form
            SheetSetup()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub
End Class
