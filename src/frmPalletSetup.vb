' Maintains pallet setup records (species, destination and bin count) in a grid whose rows also
' drive the ID, combo and bins controls, because all of them bind to one DataTable. Load fills the
' lookup combos first, then loads and binds the table, then moves to the last row. Adding takes
' two presses: a press while an ID is shown clears the bindings and blanks the fields, and a press
' with no ID checks the species/destination pair, inserts a row and reloads. Delete removes the
' row whose ID is shown and reloads. Each reload replaces the table and rebinds every control.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Public Class frmPalletSetup
    ''' <summary>
    ''' Each SetTable call replaces this table, and the grid, the record selector and the edit
    ''' controls all rebind to the new one.
    ''' </summary>
    Dim m_dtPalletSetup As DataTable
    Dim m_intPalletSetupID As Integer = 0
    Dim m_dtDestinations As DataTable
    Dim m_dtSpecies As DataTable

    Private Sub frmPalletSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The ID comes from the bound row, so the user cannot edit it.
            txtPalletSetupID.Enabled = False

            ' The combos get their lookup data before SetTable binds them to the Destination and
            ' Species columns.
            SetCombos()

            SetTable()

            GetLast()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub SetCombos()

        m_dtDestinations = clsDbGeneral.GetDataTable(qryDestinations)
        m_dtSpecies = clsDbGeneral.GetDataTable(qrySpecies)

        With ucPalletSetupDestination
            .DataSource = m_dtDestinations
            .ValueMember = "DestinationID"
            ' The combos show only the ID; the ValueChanged handlers put the readable name in a
            ' label.
            .DisplayMember = "DestinationID"
        End With

        With ucSpecies
            .DataSource = m_dtSpecies
            .ValueMember = "FishSpeciesID"
            .DisplayMember = "FishSpeciesID"
        End With

    End Sub

    Private Sub SetTable()

        m_dtPalletSetup = clsDbGeneral.GetDataTable(qryPalletSetup)

        With Me
            .ugPalletSetup.DataSource = m_dtPalletSetup
            .grsRecordSelector.SetGrid(.ugPalletSetup)
            BindTextBox(.txtPalletSetupID, m_dtPalletSetup, "ID", False)
            BindUltraCombo(.ucPalletSetupDestination, m_dtPalletSetup, "Destination", False)
            BindUltraCombo(.ucSpecies, m_dtPalletSetup, "Species", False)
            BindTextBox(.txtBins, m_dtPalletSetup, "Bins", False)

        End With

    End Sub

    Private Sub GetLast()

        ' Because the edit controls share the grid's table, they show whichever row the grid moves
        ' to.
        ugPalletSetup.PerformAction(UltraGridAction.LastRowInBand)

    End Sub

    Private Sub ResetFields()

        ' The binding is removed before the text is blanked, so the empty value is not tied to the
        ' current row. The combos are unbound but keep their current values.
        ClearBindings(txtPalletSetupID)
        txtPalletSetupID.Text = ""

        ClearBindings(ucPalletSetupDestination)
        ClearBindings(ucSpecies)

        ClearBindings(txtBins)
        txtBins.Text = ""


    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Try

            ' An empty ID means no record is current, for example after ResetFields, so nothing is
            ' deleted.
            If Not String.IsNullOrWhiteSpace(txtPalletSetupID.Text) Then
                If MsgBox("Are you sure you want to delete?", vbYesNo, "Delete") = vbYes Then

                    clsDbtblPalletSetup.Delete(New SqlParameter("@PalletSetupID", Me.txtPalletSetupID.Text))

                    ' The deleted row is gone after the reload, so the grid moves to the first
                    ' row.
                    SetTable()

                    ugPalletSetup.PerformAction(UltraGridAction.FirstRowInBand)

                End If
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Form_frmPalletSetup.btnDelete_Click")
        End Try

    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        Dim exists = Nothing

        Try
            ' A shown ID means a record is on screen, so the first press only clears the fields
            ' for new entry.
            If Not String.IsNullOrWhiteSpace(txtPalletSetupID.Text) Then

                ResetFields()

            Else

                ' This uses And rather than AndAlso, so all three checks are always evaluated.
                If Not IsNull(ucSpecies.Value) And
                Not IsNull(ucPalletSetupDestination.Value) And Not String.IsNullOrWhiteSpace(txtBins.Text) Then

                    ' For species 3 and destination 7 the criteria become "[PalletSetupSpecies] =
                    ' 3 AND [PalletSetupDestination] = 7". CInt throws on a non-numeric value, and
                    ' the Catch below reports it.
                    exists = DLookup("[PalletSetupID]", "[tblPalletSetup]", "[PalletSetupSpecies] = " & CInt(ucSpecies.Value) & " AND [PalletSetupDestination] = " & CInt(ucPalletSetupDestination.Value))

                    ' A null lookup means no row has this pair, so each species/destination pair
                    ' is inserted at most once through this form.
                    If IsNull(exists) Then
                        RunSql(qryInsertPalletSetup(ucSpecies.Value, ucPalletSetupDestination.Value, txtBins.Text))

                        ' Reloading rebinds the controls whose bindings ResetFields removed.
                        SetTable()
                        GetLast()
                    Else
                        MsgBox("Pallet Setup already exists (" & exists & ")", MsgBoxStyle.Information, "Error")

                    End If
                Else
                    MsgBox("Inavlid Form!", MsgBoxStyle.Information, "Invalid")

                End If
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Form_frmPalletSetup.btnAdd_Click")
        End Try


    End Sub

    Private Sub btnPrintListing_Click(sender As Object, e As EventArgs) Handles btnPrintListing.Click

    End Sub

    Private Sub ucPalletSetupDestination_ValueChanged(sender As Object, e As EventArgs) Handles ucPalletSetupDestination.ValueChanged
        Try
            ' The label shows the DestinationName that matches the selected DestinationID.
            SetComboLabel(ucPalletSetupDestination, lblDestination, "DestinationName")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Form_frmPalletSetup.ucPalletSetupDestination_ValueChanged")
        End Try

    End Sub

    Private Sub ucSpecies_ValueChanged(sender As Object, e As EventArgs) Handles ucSpecies.ValueChanged
        Try
            SetComboLabel(ucSpecies, lblSpecies, "FishSpeciesCommonName")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Form_frmPalletSetup.ucSpecies_ValueChanged")
        End Try
    End Sub

    Private Sub ugPalletSetup_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugPalletSetup.InitializeLayout
        With ugPalletSetup
            ' A vertical view style lays out the single band as rows, and the active row and cell
            ' appearances are reset.
            .DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical
            .DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.None)

            .DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            .DisplayLayout.Override.CellAppearance.BackColor = Color.White
            .DisplayLayout.Override.ActiveCellAppearance.Reset()
            .DisplayLayout.Override.ActiveRowAppearance.Reset()

        End With
    End Sub
End Class
