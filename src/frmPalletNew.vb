' Lets the user view and edit one pallet and the bins assigned to it. SetForm loads the pallet row
' by PalletID, fills the four lookup combos, binds the fields to that row and fills the bin grid.
' Edits are saved as they happen: leaving a field ends the edit, the pallet table's RowChanged
' handler writes the row, and changed or deleted grid rows reach SaveBin through the bin table's
' events. After each write, RefreshPallets reloads the listing on the opening pallet form. The
' buttons add bins through a modal dialog, print the bin report, recompute the species text,
' remove bins and insert a new pallet.
Imports System.Data.SqlClient

Public Class frmPalletNew

    ''' <summary>
    ''' Key of the pallet shown. SetForm and SetBinGrid read it on every reload, and
    ''' btnNewPallet_Click replaces it with the new number after an insert.
    ''' </summary>
    Public Property PalletID As Long = 0

    ''' <summary>
    ''' Declared WithEvents, so when SetBinGrid or SetForm assigns a new table, VB moves the
    ''' RowChanged and RowDeleted handlers to that new table.
    ''' </summary>
    Private WithEvents m_dtBins As New DataTable
    Private WithEvents m_dtPallet As New DataTable

    Private m_dtDestinations As New DataTable
    Private m_dtFishSpecies As New DataTable
    Private m_dtProducts As New DataTable
    Private m_dtPalletStatus As New DataTable

    ''' <summary>
    ''' Opening listing form. It may be Nothing or already disposed; RefreshPallets checks both
    ''' before using it.
    ''' </summary>
    Public Property PalletForm As frmPallet

    Private Sub frmPalletNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetForm()
        Me.ResizeRedraw = True
    End Sub

    ''' <summary>
    ''' Reloads the pallet row and rebinds everything to it. It runs on load, after a new pallet is
    ''' inserted, and after the species is recomputed in the database, so the form shows the stored
    ''' values. If the query returns no row, nothing is bound and the combos and bin grid are left
    ''' as they were.
    ''' </summary>
    Sub SetForm()
        m_dtPallet = clsDbtblPallets.GetDataTable(PalletID)

        If m_dtPallet.Rows.Count > 0 Then
            'Set the combos
            SetDestinationsCombo()
            SetFishSpeciesCombo()
            SetProductsCombo()
            SetPalletStatusCombo()

            'Begin to bind the data
            BindTextBox(txtPalletID, m_dtPallet, "PalletID", True)
            BindDateTimeEditor(udtPalletDate, m_dtPallet, "PalletDate", False)
            BindDateTimeEditor(udtPalletTime, m_dtPallet, "PalletTime", False)
            BindUltraCombo(ucPalletDestinationID, m_dtPallet, "PalletDestinationID", False)
            SetComboLabel(ucPalletDestinationID, lblDestination, "DestinationName")
            BindUltraCombo(ucProductID, m_dtPallet, "PalletProductID", False)
            SetComboLabel(ucProductID, lblProduct, "ProductDescription")
            BindUltraCombo(ucFishSpeciesID, m_dtPallet, "PalletFishSpeciesID", False)
            SetComboLabel(ucFishSpeciesID, lblFishSpecies, "FishSpeciesCommonName")
            BindTextBox(txtPalletFishSpecies, m_dtPallet, "PalletFishSpecies", False)
            BindTextBox(txtPalletMinWeight, m_dtPallet, "PalletMinWeight", False)
            BindTextBox(txtPalletMaxWeight, m_dtPallet, "PalletMaxWeight", False)
            BindUltraCombo(ucPalletStatus, m_dtPallet, "PalletStatus", False)
            BindCheckBox(chkPalletFinished, m_dtPallet, "PalletFinished", False)

            'Set the bin grid
            SetBinGrid()
            grsRecordSelector.SetGrid(ugBins)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the listing of the pallet form that opened this one, so it shows the changes made
    ''' here. The pallet form may have been closed meanwhile.
    ''' </summary>
    Private Sub RefreshPallets()
        If PalletForm IsNot Nothing AndAlso Not PalletForm.IsDisposed Then
            PalletForm.SetPalletListing()
        End If
    End Sub

    ''' <summary>
    ''' The list holds both the ID and the name. DisplayMember and ValueMember are both the ID
    ''' column, and the name column is there for the label set by SetComboLabel.
    ''' </summary>
    Private Sub SetDestinationsCombo()
        m_dtDestinations = clsDbGeneral.GetDataTable("SELECT [DestinationID], [DestinationName] FROM [tblDestination]")

        ucPalletDestinationID.DataSource = m_dtDestinations
        ucPalletDestinationID.DisplayMember = "DestinationID"
        ucPalletDestinationID.ValueMember = "DestinationID"
    End Sub

    Private Sub SetFishSpeciesCombo()
        m_dtFishSpecies = clsDbGeneral.GetDataTable("SELECT [FishSpeciesID], [FishSpeciesCommonName] FROM [tblFishSpecies]")

        ucFishSpeciesID.DataSource = m_dtFishSpecies
        ucFishSpeciesID.DisplayMember = "FishSpeciesID"
        ucFishSpeciesID.ValueMember = "FishSpeciesID"
    End Sub

    Private Sub SetProductsCombo()
        m_dtProducts = clsDbGeneral.GetDataTable("SELECT [ProductID], [ProductDescription] FROM [tblProduct]")

        ucProductID.DataSource = m_dtProducts
        ucProductID.DisplayMember = "ProductID"
        ucProductID.ValueMember = "ProductID"
    End Sub

    ''' <summary>
    ''' Both display and value use the PalletStatus column, so the combo shows and stores the same
    ''' text.
    ''' </summary>
    Private Sub SetPalletStatusCombo()
        m_dtPalletStatus = clsDbtblPalletStatus.GetDataTable()
        ucPalletStatus.DataSource = m_dtPalletStatus
        ucPalletStatus.DisplayMember = "PalletStatus"
        ucPalletStatus.ValueMember = "PalletStatus"

    End Sub


    ''' <summary>
    ''' Gets a fresh bin table for the current pallet on every call. Because the grid's data source
    ''' is replaced, ugBins_InitializeLayout can run again for the new table.
    ''' </summary>
    Private Sub SetBinGrid()
        m_dtBins = clsDbtblBin.GetPalletBins(PalletID)
        ugBins.DataSource = m_dtBins
        grsRecordSelector.SetGrid(ugBins)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnAddBins_Click(sender As Object, e As EventArgs) Handles btnAddBins.Click
        Dim frmPalletBinsInstance As frmPalletBins

        Try
            'unselect previously selected pallets
            RunSql(qryPalletsUnSelect)
            RefreshPallets()

            'create instance of pallet bins form and set the current pallet id
            frmPalletBinsInstance = New frmPalletBins(Me)
            frmPalletBinsInstance.PalletID = PalletID

            frmPalletBinsInstance.ShowDialog()
            frmPalletBinsInstance.Dispose()

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletNew.btnAddBins_Click")
        End Try
    End Sub

    Private Sub btnPrintCurrentPalletBins_Click(sender As Object, e As EventArgs) Handles btnPrintCurrentPalletBins.Click
        Try
            Dim dtPalletBins As New DataTable
            Dim dctParams As New Dictionary(Of String, String)
            ' The Long key is turned into its text form to fit the string-valued parameter
            ' dictionary.
            dctParams("PalletID") = PalletID

            'Get the pallet bins
            dtPalletBins = clsDbtblBin.GetPalletBins(PalletID)

            'Generate the report
            GenerateReport("rptPalletBins.rpt", GetPalletBins(dtPalletBins), Nothing, dctParams, False)

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletNew.btnPrintCurrentPalletBins_Click")
        End Try
    End Sub

    Private Sub btnUpdateFishSpecies_Click(sender As Object, e As EventArgs) Handles btnUpdateFishSpecies.Click
        Try
            If Not IsNull(PalletID) Then
                'Update the current pallet with the new fish species
                clsDbtblPallets.Update(PalletID, New SqlParameter("@PalletFishSpecies", CheckPalletSpecies(PalletID)))

                'Refreshing the form
                SetForm()
                RefreshPallets()
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletNew.btnUpdateFishSpecies_Click")
        End Try
    End Sub

    Private Sub btnDeleteBinFromPallet_Click(sender As Object, e As EventArgs) Handles btnDeleteBinFromPallet.Click

        Try
            ' Deleting rows in the grid deletes the matching rows in m_dtBins. That raises
            ' RowDeleted, and SaveBin then removes each bin from the pallet in the database.
            ugBins.DeleteSelectedRows()
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletNew.btnDeleteBinFromPallet_Click")
        End Try
    End Sub

    Private Sub btnNewPallet_Click(sender As Object, e As EventArgs) Handles btnNewPallet.Click

        Try
            ' The new number is stored once the insert succeeds so that SetForm reloads the row just inserted.
            Dim lNewPalletID As Long = GetNewPalletNo()

            ' The field values come from the controls currently on screen. The species text comes
            ' from the selected combo row's FishSpeciesCommonName cell, and Now is passed for both
            ' the date and the time arguments.
            clsDbtblPallets.Insert(lNewPalletID,
                                    ucPalletDestinationID.Value,
                                    ucFishSpeciesID.Value,
                                    ucFishSpeciesID.SelectedRow.Cells("FishSpeciesCommonName").Value,
                                    ucProductID.Value,
                                    txtPalletMinWeight.Text,
                                    txtPalletMaxWeight.Text,
                                    Now,
                                    Now,
                                    False,
                                    ucPalletStatus.Value,
                                    False)
            PalletID = lNewPalletID
            SetForm()
            RefreshPallets()

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletNew.btnNewPallet_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Every column named here must exist in the table returned by GetPalletBins. Looking up a
    ''' missing key in the band's Columns collection throws.
    ''' </summary>
    Private Sub ugBins_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugBins.InitializeLayout

        'Grid Stuff
        ugBins.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        ugBins.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns


        'Set appearences
        ugBins.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugBins.DisplayLayout.Override.ActiveRowAppearance.Reset()


        ugBins.DisplayLayout.Bands(0).Columns("BoxSerialNo").Header.Caption = "Serial"
        ugBins.DisplayLayout.Bands(0).Columns("BinDate").Header.Caption = "Date"
        ugBins.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.Caption = "Destination"
        ugBins.DisplayLayout.Bands(0).Columns("BinBoatID").Header.Caption = "Boat"
        ugBins.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").Header.Caption = "Species"
        ugBins.DisplayLayout.Bands(0).Columns("BinProductID").Header.Caption = "Product"
        ugBins.DisplayLayout.Bands(0).Columns("BinTotalWeight").Header.Caption = "Weight"
        ugBins.DisplayLayout.Bands(0).Columns("BinTotalCount").Header.Caption = "Count"
        ugBins.DisplayLayout.Bands(0).Columns("BinAccurateWeight").Header.Caption = "A. Weight"
        ugBins.DisplayLayout.Bands(0).Columns("BinMix").Header.Caption = "Mix"
        ugBins.DisplayLayout.Bands(0).Columns("BinSplit").Header.Caption = "Split"
        ugBins.DisplayLayout.Bands(0).Columns("BinGradeMinWeight").Header.Caption = "Min Weight"
        ugBins.DisplayLayout.Bands(0).Columns("BinGradeMaxWeight").Header.Caption = "Max Weight"

        ' In the custom format "#.##", 12.5 shows as "12.5" and 7 as "7". Trailing zeros are not
        ' padded.
        ugBins.DisplayLayout.Bands(0).Columns("BinTotalWeight").Format = "#.##"
        ugBins.DisplayLayout.Bands(0).Columns("BinAccurateWeight").Format = "#.#"

        ugBins.DisplayLayout.Bands(0).Columns("BoxSerialNo").Header.VisiblePosition = 0
        ugBins.DisplayLayout.Bands(0).Columns("BinDate").Header.VisiblePosition = 1
        ugBins.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.VisiblePosition = 2
        ugBins.DisplayLayout.Bands(0).Columns("BinBoatID").Header.VisiblePosition = 3

        ugBins.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").Header.VisiblePosition = 4
        ugBins.DisplayLayout.Bands(0).Columns("BinProductID").Header.VisiblePosition = 5
        ugBins.DisplayLayout.Bands(0).Columns("BinTotalWeight").Header.VisiblePosition = 6
        ugBins.DisplayLayout.Bands(0).Columns("BinTotalCount").Header.VisiblePosition = 7
        ugBins.DisplayLayout.Bands(0).Columns("BinAccurateWeight").Header.VisiblePosition = 8
        ugBins.DisplayLayout.Bands(0).Columns("BinMix").Header.VisiblePosition = 9
        ugBins.DisplayLayout.Bands(0).Columns("BinSplit").Header.VisiblePosition = 10
        ugBins.DisplayLayout.Bands(0).Columns("BinGradeMinWeight").Header.VisiblePosition = 11
        ugBins.DisplayLayout.Bands(0).Columns("BinGradeMaxWeight").Header.VisiblePosition = 12

        ugBins.DisplayLayout.Bands(0).Columns("BinID").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("BinSheetID").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("BinTime").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("BinTemperature").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("BinMark").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("BinGraderBay").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("BinPalletID").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("BinPalletIDPart").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("BinNote").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("BinNewWeight").Hidden = True
        ugBins.DisplayLayout.Bands(0).Columns("SSMA_TimeStamp").Hidden = True

        ' Column widths are fitted to the visible rows only, after the hidden columns are set, so
        ' hidden columns do not affect the sizing.
        ugBins.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

    End Sub

    ''' <summary>
    ''' Writes the pallet row to the database only when its state is Modified; added or deleted rows
    ''' pass through unchanged. The Static flag belongs to this form instance and makes a nested
    ''' call during the write return at once.
    ''' </summary>
    Private Sub SavePallet(drRow As DataRow)
        Static bProcessing As Boolean = False

        If bProcessing = True Then
            Exit Sub
        End If

        bProcessing = True

        Try
            Select Case drRow.RowState
                Case DataRowState.Modified
                    'Update the pallet
                    clsDbtblPallets.Update(drRow)
                    ' AcceptChanges resets the row to Unchanged. The next edit then marks it
                    ' Modified again and leads to another write.
                    drRow.AcceptChanges()
            End Select
        Finally
            ' Finally clears the flag even when the update throws, so one failed save does not
            ' block all later saves. The exception still reaches the RowChanged handler's message
            ' box.
            bProcessing = False
        End Try
    End Sub


    ''' <summary>
    ''' Handles deleted and modified bin rows, each guarded by its own per-instance Static flag like
    ''' SavePallet. A deleted row leaves the pallet in the database through RemoveFromPallet rather
    ''' than being deleted, and a modified row is updated in place.
    ''' </summary>
    Private Sub SaveBin(drRow As DataRow)
        Static bProcessing As Boolean = False

        If bProcessing = True Then
            Exit Sub
        End If

        bProcessing = True

        Try
            Select Case drRow.RowState
                Case DataRowState.Deleted
                    'Remove the bin from the pallet
                    clsDbtblBin.RemoveFromPallet(drRow("BinID", DataRowVersion.Original))
                    ' On a deleted row, AcceptChanges removes it from m_dtBins for good.
                    drRow.AcceptChanges()
                Case DataRowState.Modified
                    'Update the bin
                    clsDbtblBin.Update(drRow)
                    drRow.AcceptChanges()
            End Select
        Finally
            bProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' The form shows one pallet row, so no change of position ends its edit: leaving a bound box
    ''' ends it here, and RowChanged saves the row.
    ''' </summary>
    Private Sub PalletField_Validated(sender As Object, e As EventArgs) Handles udtPalletDate.Validated, udtPalletTime.Validated, ucPalletDestinationID.Validated, ucProductID.Validated, ucFishSpeciesID.Validated, txtPalletFishSpecies.Validated, txtPalletMinWeight.Validated, txtPalletMaxWeight.Validated, ucPalletStatus.Validated, chkPalletFinished.Validated
        BindingContext(m_dtPallet).EndCurrentEdit()
    End Sub

    ''' <summary>
    ''' Every edit to a bound pallet field is saved as its box is left. AcceptChanges in SavePallet
    ''' raises RowChanged again with Action Commit, so that action is skipped here; without the
    ''' filter each save would trigger another save.
    ''' </summary>
    Private Sub m_dtPallet_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_dtPallet.RowChanged
        Try
            'Save the current pallet row
            If e.Action <> DataRowAction.Commit Then
                SavePallet(e.Row)
                RefreshPallets()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtPallet_RowChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Grid edits that change a bin row are saved here. Commit actions, raised by SaveBin's
    ''' AcceptChanges, are skipped so that a save does not start another save.
    ''' </summary>
    Private Sub m_dtBins_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_dtBins.RowChanged
        Try
            'Save the current bin row
            If e.Action <> DataRowAction.Commit Then
                SaveBin(e.Row)
                RefreshPallets()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtBins_RowChanged")
        End Try
    End Sub

    ''' <summary>
    ''' RowDeleted fires with action Delete once the grid has deleted a row. SaveBin sees the
    ''' Deleted state and removes the bin from the pallet.
    ''' </summary>
    Private Sub m_dtBins_RowDeleted(sender As Object, e As DataRowChangeEventArgs) Handles m_dtBins.RowDeleted
        Try
            'Save the current bin row
            If e.Action <> DataRowAction.Commit Then
                SaveBin(e.Row)
                RefreshPallets()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtBins_RowChanged")
        End Try
    End Sub


End Class
