Imports Infragistics.Win.UltraWinGrid
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Criteria grid for automatic pallet selection; selecting, clearing and printing all act on shared
''' stock data through the queries below.
''' </summary>
Public Class frmAutomaticSelection
    Private Property dtPalletAuto As DataTable
    Private Property dtPalletWeights As DataTable
    ''' <summary>
    ''' Serves as the value list for the Min column, so Min cells are picked from the pallet
    ''' weights.
    ''' </summary>
    Private Property ucPalletWeights As UltraCombo = New UltraCombo

    Private Sub frmAutomaticSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            SetData()
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    Private Sub SetData()
        'Get Data to add criteria for auto pallets selection
        dtPalletAuto = clsDbtblPalletAuto.GetDataTable()
        dtPalletWeights = clsDbGeneral.GetDataTable(qryPalletWeights)

        ugPalletCriteria.DataSource = dtPalletAuto

        ' Replaces the designer's OutlookGroupBy view, so no group-by box is shown.
        ugPalletCriteria.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical
        'Resize the first band columns so text fit in them.
        ugPalletCriteria.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.None)
        ugPalletCriteria.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
        'Change the backcolor of the Rows and initialize the active Cell and Row to a reset Appearance.
        ugPalletCriteria.DisplayLayout.Override.CellAppearance.BackColor = Color.White
        ' Reset so the active cell and row keep the plain white look instead of the highlight
        ' colours.
        ugPalletCriteria.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugPalletCriteria.DisplayLayout.Override.ActiveRowAppearance.Reset()

        'Weight Combo Box that is used in the grid
        With ucPalletWeights
            .DataSource = dtPalletWeights
            ' Value and display use the same column, so the stored Min value is the weight shown.
            .ValueMember = "PalletMinWeight"
            .DisplayMember = "PalletMinWeight"
        End With

        ' These keys must match columns of dtPalletAuto; a missing key raises an error that the
        ' Load handler reports.
        ugPalletCriteria.DisplayLayout.Bands(0).Columns("fldPalletAutoQTY").Header.Caption = "QTY"
        ugPalletCriteria.DisplayLayout.Bands(0).Columns("fldPalletAutoMinSize").Header.Caption = "Min"
        ugPalletCriteria.DisplayLayout.Bands(0).Columns("fldPalletAutoMaxSize").Header.Caption = "Max"
        ugPalletCriteria.DisplayLayout.Bands(0).Columns("fldPalletAutoCompleted").Header.Caption = "Completed"

        ugPalletCriteria.DisplayLayout.Bands(0).Columns("fldPalletAutoSpeciesID").Hidden = False
        ugPalletCriteria.DisplayLayout.Bands(0).Columns("fldPalletAutoMinSize").ValueList = ucPalletWeights
    End Sub

    Private Sub btnMinimize_Click(sender As Object, e As EventArgs) Handles btnMinimize.Click
        ' Hide keeps the form and its state for reuse.
        Me.Hide()
    End Sub

    Private Sub btnSelectPallets_Click(sender As Object, e As EventArgs) Handles btnAutoSelectPallets.Click
        Try
            ' AutoMarkPallets reads the criteria from tblPalletAuto, so those entered in the grid
            ' are stored first.
            SaveCriteria()
            ' False means at least one criterion could not be filled from stock.
            If Not AutoMarkPallets() Then
                MsgBox("Not all selection was completed, not enough stock was available." & vbCrLf & "Please see which criteria was completed.")
            End If
            ' Reloads the criteria, so the grid shows which were completed.
            SetData()
            btnMinimize.Focus()
            ' Nothing in this form enables the button again, so each instance runs one selection.
            btnAutoSelectPallets.Enabled = False
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmAutomaticSelection.cmdAutoSelectPallets_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the criteria grid back to tblPalletAuto. The table has no key, so its rows are
    ''' replaced by the grid's rows.
    ''' </summary>
    Private Sub SaveCriteria()
        ugPalletCriteria.UpdateData()
        clsDbtblPalletAuto.Delete()
        For Each drRow As DataRow In dtPalletAuto.Rows
            If drRow.RowState <> DataRowState.Deleted Then
                clsDbtblPalletAuto.Insert(CLng(drRow("fldPalletAutoQTY")), CLng(drRow("fldPalletAutoMinSize")), CLng(drRow("fldPalletAutoMaxSize")), CLng(drRow("fldPalletAutoSpeciesID")), CBool(drRow("fldPalletAutoCompleted")))
            End If
        Next
    End Sub

    Private Sub btnClearSelected_Click(sender As Object, e As EventArgs) Handles btnClearSelected.Click
        Try
            'Set all selected pallets to false
            RunSql(qryPalletsUnSelect)
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmAutomaticSelection.btnClearSelected_Click")
        End Try
    End Sub

    'Print Reports on Automatically Selected Pallets
    Private Sub btnPrintStockSummarised_Click(sender As Object, e As EventArgs) Handles btnPrintStockSummarised.Click
        Try
            'Print the reports
            Dim strWhereString As String = "[PalletSelect] = 1"
            'First clear all bins
            RunSql(qryMarkBinFalse)
            'Select Bins with Selected Pallets
            RunSql(qryUpdatePalletBinsSelected)
            Dim dtReport As DataTable
            dtReport = clsDbtblPallets.GetStockSummarisedPallet(strWhereString)
            GenerateReport("rptStockSummerisedPallet.rpt", GetStockSummarisedPallet(dtReport), Nothing, Nothing, False)
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmAutomaticSelection.cmdPrintSelectedSummerised_Click")
        End Try
    End Sub

    Private Sub btnPrintStockDetailed_Click(sender As Object, e As EventArgs) Handles btnPrintStockDetailed.Click

        Try
            'Print the reports
            Dim strWhereString As String = "[PalletSelect] = 1"
            'First clear all bins
            RunSql(qryMarkBinFalse)
            'Select Bins with Selected Pallets
            RunSql(qryUpdatePalletBinsSelected)
            Dim dtReport As DataTable
            dtReport = clsDbtblPallets.GetStockPallet(strWhereString)
            GenerateReport("rptStockPallet.rpt", GetStockPallet(dtReport), Nothing, Nothing, False)
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmAutomaticSelection.cmdPrintSelectedDetailed_Click")
        End Try

    End Sub
End Class
