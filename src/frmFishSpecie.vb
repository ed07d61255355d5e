''' <summary>
''' Shows fish species from clsDbtblFishSpecies in an Infragistics grid, with text boxes and check
''' boxes bound to the same DataTable so they follow the active row. Edits and deletes made in the
''' grid are caught by the table's RowChanged and RowDeleted events and written back through
''' SaveRow, while the buttons insert or delete through direct database calls and then reload the
''' whole table. The row index remembered when a row is activated is used to pick a nearby row after
''' a delete.
''' </summary>
Public Class frmFishSpecie
    Private WithEvents m_dtFishSpecies As DataTable
    ''' <summary>
    ''' Visible index of the last activated grid row, kept so a row near the deleted one can be
    ''' selected after the reload.
    ''' </summary>
    Dim m_intIndex As Integer = 0
    Private Sub frmFishSpecie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - frmFishSpecie_Load")
        End Try
    End Sub
    ''' <summary>
    ''' Each call fetches a new DataTable and swaps it in, so the WithEvents field moves its
    ''' RowChanged and RowDeleted handlers to the new table and the editor controls are rebound to
    ''' it.
    ''' </summary>
    Private Sub LoadGrid()
        m_dtFishSpecies = clsDbtblFishSpecies.GetDataTable
        ugFishSpecies.DataSource = m_dtFishSpecies
        grsRecordSelectorBinListing.SetGrid(ugFishSpecies)
        BindTextBox(txtFishSpeciesID, m_dtFishSpecies, "FishSpeciesID", True)
        BindTextBox(txtFishSpeciesCommonName, m_dtFishSpecies, "FishSpeciesCommonName", False)
        BindTextBox(txtFishSpeciesName, m_dtFishSpecies, "FishSpeciesName", False)
        BindCheckBox(chkUnitKG, m_dtFishSpecies, "FishSpeciesKg", False)
        BindTextBox(txtFemaleMatch, m_dtFishSpecies, "FishSpeciesIDMatch", False)
        BindCheckBox(chkRejects, m_dtFishSpecies, "FishSpeciesReject", False)

    End Sub
    ''' <summary>
    ''' Unbinds the editor controls before blanking them, so the blank values are not written into
    ''' the current row; the form stays unbound until LoadGrid runs again.
    ''' </summary>
    Private Sub ResetFields()
        ClearBindings(txtFishSpeciesID)
        txtFishSpeciesID.Text = ""
        ClearBindings(txtFishSpeciesCommonName)
        txtFishSpeciesCommonName.Text = ""
        ClearBindings(txtFishSpeciesName)
        txtFishSpeciesName.Text = ""
        ClearBindings(chkUnitKG)
        chkUnitKG.Checked = False
        ClearBindings(txtFemaleMatch)
        txtFemaleMatch.Text = ""
        ClearBindings(chkRejects)
        chkRejects.Checked = False

    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The column names here must match the table's columns. The Kg, match, reject and timestamp
    ''' columns are hidden in the grid but are still edited through the bound controls.
    ''' </summary>
    Private Sub ugFishSpecies_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugFishSpecies.InitializeLayout
        ugFishSpecies.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        ugFishSpecies.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        ugFishSpecies.DisplayLayout.Override.CellAppearance.BackColor = Color.White
        ugFishSpecies.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugFishSpecies.DisplayLayout.Override.ActiveRowAppearance.Reset()
        ugFishSpecies.DisplayLayout.Bands(0).Columns("FishSpeciesID").Header.Caption = "ID"
        ugFishSpecies.DisplayLayout.Bands(0).Columns("FishSpeciesCommonName").Header.Caption = "Common"
        ugFishSpecies.DisplayLayout.Bands(0).Columns("FishSpeciesName").Header.Caption = "Name"
        ugFishSpecies.DisplayLayout.Bands(0).Columns("FishSpeciesKg").Hidden = True
        ugFishSpecies.DisplayLayout.Bands(0).Columns("FishSpeciesIDMatch").Hidden = True
        ugFishSpecies.DisplayLayout.Bands(0).Columns("FishSpeciesReject").Hidden = True
        ugFishSpecies.DisplayLayout.Bands(0).Columns("SSMA_TimeStamp").Hidden = True
        ugFishSpecies.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

    End Sub

    ''' <summary>
    ''' Works in two steps: with an ID showing, the click only unbinds and clears the fields; a
    ''' second click with a blank ID and a common name inserts the record. A non-numeric female
    ''' match makes CInt throw, which the Catch reports.
    ''' </summary>
    Private Sub btnAddRecord_Click(sender As Object, e As EventArgs) Handles btnAddRecord.Click
        Try

            If String.IsNullOrWhiteSpace(txtFishSpeciesID.Text) Then
                If Not String.IsNullOrWhiteSpace(txtFishSpeciesCommonName.Text) Then
                    clsDbtblFishSpecies.Insert(IIf(String.IsNullOrWhiteSpace(txtFishSpeciesCommonName.Text), "", txtFishSpeciesCommonName.Text),
                                               IIf(String.IsNullOrWhiteSpace(txtFishSpeciesName.Text), "", txtFishSpeciesName.Text),
                                               chkUnitKG.Checked,
                                               If(String.IsNullOrWhiteSpace(txtFemaleMatch.Text), CType(Nothing, Integer?), CInt(txtFemaleMatch.Text)),
                                               chkRejects.Checked)
                    ' Reloading rebinds the fields that ResetFields cleared. SelectLastRow assumes
                    ' the new record sorts last.
                    LoadGrid()
                    SelectLastRow(ugFishSpecies)
                Else
                    MsgBox("Invalid Fields", MsgBoxStyle.Information, "Alert")
                End If

            Else
                ResetFields()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - btnAddRecord_Click")
        End Try
    End Sub

    Private Sub btnDeleteRecord_Click(sender As Object, e As EventArgs) Handles btnDeleteRecord.Click
        Try
            ' A blank ID means the fields were cleared for a new record, so there is nothing to
            ' delete.
            If Not String.IsNullOrWhiteSpace(txtFishSpeciesID.Text) Then
                If MsgBox("Are you sure you want to delete?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                    clsDbtblFishSpecies.Delete(CInt(txtFishSpeciesID.Text))
                    LoadGrid()
                    SelectNextOrPreviousRow(ugFishSpecies, m_intIndex)

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - btnDeleteRecord_Click")
        End Try
    End Sub

    Private Sub ugFishSpecies_AfterRowActivate(sender As Object, e As EventArgs) Handles ugFishSpecies.AfterRowActivate
        ' Runs on every activation, including those caused by a reload, so it always holds the
        ' latest position.
        m_intIndex = ugFishSpecies.ActiveRow.VisibleIndex
    End Sub

    Private Sub ugFishSpecies_AfterRowsDeleted(sender As Object, e As EventArgs) Handles ugFishSpecies.AfterRowsDeleted
        SelectNextOrPreviousRow(ugFishSpecies, m_intIndex)
    End Sub
    ''' <summary>
    ''' Writes one changed row to the database according to its RowState; rows in other states, such
    ''' as Added, are not sent.
    ''' </summary>
    Private Sub SaveRow(ByVal drRow As DataRow)
        ' Static, so it persists across calls; it stops an event raised while this row is being
        ' saved from starting a second save.
        Static blnIsUpdating As Boolean = False

        If Not blnIsUpdating Then
            Try
                blnIsUpdating = True
                Select Case drRow.RowState
                    Case DataRowState.Deleted
                        ' A deleted row no longer exposes its current values, so the ID is read
                        ' from the Original version.
                        clsDbtblFishSpecies.Delete(CInt(drRow("FishSpeciesID", DataRowVersion.Original)))
                        ' Accepting the change marks the row as committed, so the same edit is not
                        ' sent again.
                        drRow.AcceptChanges()
                    Case DataRowState.Modified
                        clsDbtblFishSpecies.Update(drRow)
                        drRow.AcceptChanges()
                End Select
            Finally
                blnIsUpdating = False
            End Try
        End If
        ugFishSpecies.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

    End Sub
    Private Sub m_dtFishSpecies_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_dtFishSpecies.RowChanged, m_dtFishSpecies.RowDeleted
        Try
            ' Commit actions come from AcceptChanges after a save, so skipping them keeps a saved
            ' row from being saved twice.
            If Not e.Action = DataRowAction.Commit Then SaveRow(e.Row)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtFishSpecies_RowChanged")
        End Try

    End Sub


End Class
