' Shows the boats from one query in a grid whose current row is also bound to three text boxes,
' and lets the user add, edit and delete boats. LoadGrid rebuilds the table and every binding, and
' the add and delete handlers call it after each database change. Edits typed into the bound boxes
' reach the database through the table's RowChanged handler. An empty ID box marks new-record mode
' for the add button.
Imports Infragistics.Win.UltraWinGrid

Public Class frmBoat

    ''' <summary>
    ''' WithEvents lets RowChanged be handled; because LoadGrid assigns a new table each time, the
    ''' handler moves to that newest table.
    ''' </summary>
    Private WithEvents m_dtBoats As DataTable

    Private Sub frmBoat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The ID only ever comes from the binding, so update and delete always act on the row
            ' shown.
            Me.txtBoatID.Enabled = False
            LoadGrid()
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical, "Error - frmBoat_Load")
        End Try
    End Sub

    Private Sub LoadGrid()
        m_dtBoats = clsDbGeneral.GetDataTable(qryBoats3)
        ugBoats.DataSource = m_dtBoats
        grsRecordSelector.SetGrid(ugBoats)
        ugBoats.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical
        ugBoats.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.None)

        ugBoats.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
        ugBoats.DisplayLayout.Override.CellAppearance.BackColor = Color.White
        ugBoats.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugBoats.DisplayLayout.Override.ActiveRowAppearance.Reset()
        If m_dtBoats.Rows.Count > 0 Then
            BindTextBox(txtBoatID, m_dtBoats, "ID", True)
            BindTextBox(txtBoatName, m_dtBoats, "Name", False)
            BindTextBox(txtLicense, m_dtBoats, "License", False)
        Else
            ' Unbinds the boxes from the previous table, which still showed the boat just deleted.
            Reset()
        End If
    End Sub

    Sub Reset()
        ClearBindings(txtBoatID)
        txtBoatID.Text = ""

        ClearBindings(txtBoatName)
        txtBoatName.Text = ""

        ClearBindings(txtLicense)
        txtLicense.Text = ""
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub m_dtBoats_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_dtBoats.RowChanged
        ' AcceptChanges below raises RowChanged again with Commit; skipping that action stops the
        ' handler from writing twice or looping.
        If e.Action <> DataRowAction.Commit Then
            clsDbtblBoat.Update(CInt(e.Row.Item("ID")), {New SqlClient.SqlParameter("@BoatName", e.Row.Item("Name")), New SqlClient.SqlParameter("@BoatLicenseNo", e.Row.Item("License"))})
            e.Row.AcceptChanges()
        End If
    End Sub

    Private Sub btnAddRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRecord.Click
        Try
            ' A first click with a boat showing only clears the boxes; a second click with a
            ' non-blank name inserts it, and a blank name does nothing.
            If String.IsNullOrWhiteSpace(txtBoatID.Text) Then
                If Not String.IsNullOrWhiteSpace(txtBoatName.Text) Then
                    clsDbtblBoat.Insert(txtBoatName.Text, txtLicense.Text, False)
                    LoadGrid()
                    ugBoats.PerformAction(UltraGridAction.LastRowInGrid, False, False)
                End If
            Else
                Reset()
            End If
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical, "Error - btnAddRecord_Click")
        End Try
    End Sub

    Private Sub btnDeleteRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteRecord.Click
        Try
            If Not String.IsNullOrWhiteSpace(txtBoatID.Text) Then
                ' A non-numeric ID makes CInt throw, which the Catch reports instead of deleting.
                clsDbtblBoat.Delete(CInt(txtBoatID.Text))
                LoadGrid()
                ugBoats.PerformAction(UltraGridAction.LastRowInGrid, False, False)
            End If
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical, "Error - btnDeleteRecord_Click")
        End Try
    End Sub

    Private Sub btnPrintListing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintListing.Click

    End Sub

End Class
