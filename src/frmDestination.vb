' Maintains a list of destinations, each with a name, Local and Stock flags and a weight
' resolution. The grid and the detail controls are bound to one DataTable, so selecting a grid row
' fills the fields. Any edit to a row is written back through clsDbtblDestination.Update by the
' RowChanged handler. Adding takes two clicks: the first clears and unbinds the fields, and the
' second inserts a row and reloads. Delete and insert both rebuild the table through LoadGrid.
Imports Infragistics.Win.UltraWinGrid
Public Class frmDestination

    Private WithEvents m_dtDestinations As New DataTable

    Private Sub frmDestination_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadGrid()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub LoadGrid()
        ' Assigning to this WithEvents field moves the RowChanged handler onto the new table, so
        ' edits to freshly loaded rows still reach the database.
        m_dtDestinations = clsDbtblDestination.GetDestinationList
        ' Marks every row unchanged, so the RowChanged handler sees only later user edits as
        ' pending changes.
        m_dtDestinations.AcceptChanges()
        ugDestinations.DataSource = m_dtDestinations
        grsRecordSelector.SetGrid(ugDestinations)
        ' The grid and these controls share one binding source, so they all follow the grid's
        ' current row.
        BindTextBox(txtDestinationID, m_dtDestinations, "ID", False)
        BindTextBox(txtDestinationName, m_dtDestinations, "Destination", False)
        BindCheckBox(chkLocal, m_dtDestinations, "Local", False)
        BindCheckBox(chkStock, m_dtDestinations, "Stock", False)
        BindTextBox(txtWeightResolution, m_dtDestinations, "WeightResolution", False)
    End Sub

    Private Sub SelectLast()
        ugDestinations.PerformAction(UltraGridAction.LastRowInBand, False, False)
    End Sub

    Private Sub ResetFields()
        ' Bindings are cleared before each value is blanked; otherwise writing "" would overwrite
        ' the current row and trigger a database update.
        ClearBindings(txtDestinationID)
        txtDestinationID.Text = ""
        ClearBindings(txtDestinationName)
        txtDestinationName.Text = ""
        ClearBindings(chkLocal)
        chkLocal.Checked = False
        ClearBindings(chkStock)
        chkStock.Checked = False
        ClearBindings(txtWeightResolution)
        ' Defaults the weight resolution to 1 for a new record.
        txtWeightResolution.Text = "1"
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub ugDestinations_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles ugDestinations.InitializeLayout

        ugDestinations.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        ugDestinations.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        ugDestinations.DisplayLayout.Override.CellAppearance.BackColor = Color.White
        ugDestinations.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugDestinations.DisplayLayout.Override.ActiveRowAppearance.Reset()
        ugDestinations.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        ugDestinations.DisplayLayout.Bands(0).Columns("ID").Width = 50

    End Sub

    Private Sub btnDeleteRecord_Click(sender As Object, e As EventArgs) Handles btnDeleteRecord.Click
        Try
            ' An empty ID means no row is selected, or the fields were reset for adding, so
            ' nothing is deleted.
            If String.IsNullOrWhiteSpace(txtDestinationID.Text) = False Then
                If MsgBox("Are you sure you want to delete?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then

                    clsDbtblDestination.Delete(CInt(txtDestinationID.Text))

                    LoadGrid()


                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - btnDeleteRecord_Click")
        End Try
    End Sub

    Private Sub btnAddRecord_Click(sender As Object, e As EventArgs) Handles btnAddRecord.Click
        Try
            ' A filled ID means the fields still show an existing row, so this click only resets
            ' them for entry.
            If String.IsNullOrWhiteSpace(txtDestinationID.Text) Then
                If String.IsNullOrWhiteSpace(txtDestinationName.Text) = False And
                    String.IsNullOrWhiteSpace(txtWeightResolution.Text) = False Then
                    clsDbtblDestination.Insert(txtDestinationName.Text, chkLocal.Checked, chkStock.Checked, CInt(txtWeightResolution.Text))
                    LoadGrid()
                    ' The reloaded grid's last row is selected, which is assumed to be the new
                    ' record.
                    Me.SelectLast()
                Else
                    MsgBox("Invalid Fields", MsgBoxStyle.Information, "Alert")
                End If
            Else
                Me.ResetFields()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - btnAddRecord_Click")
        End Try
    End Sub

    Private Sub m_dtDestinations_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_dtDestinations.RowChanged

        ' AcceptChanges raises RowChanged with Commit, so skipping that action stops the update
        ' from running again for its own acceptance.
        If e.Action <> DataRowAction.Commit Then
            Dim _ID As Integer = CInt(e.Row("ID"))
            Dim _Destination As String = CStr(e.Row("Destination"))
            ' Local and Stock may be DBNull and are passed on as Nothing; ID, Destination and
            ' WeightResolution are converted directly.
            Dim _Local As Boolean? = If(e.Row.IsNull("Local"), CType(Nothing, Boolean?), CBool(e.Row("Local")))
            Dim _Stock As Boolean? = If(e.Row.IsNull("Stock"), CType(Nothing, Boolean?), CBool(e.Row("Stock")))
            clsDbtblDestination.Update(_ID, _Destination, _Local, _Stock, CInt(e.Row("WeightResolution")))
            e.Row.AcceptChanges()
        End If

    End Sub



End Class
