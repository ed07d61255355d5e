Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc

''' <summary>
''' Shows employee records in a grid, with bound text boxes and a check box for the current row, all
''' backed by one DataTable that RefreshData loads and binds. Any change to a row in that table
''' raises RowChanged, whose handler writes the row to the database at once and then accepts it.
''' Delete removes the record by ID in the database and reloads the table. Printing loads its own
''' fresh table and passes it to the report.
''' </summary>
Public Class frmEmployees
    ''' <summary>
    ''' WithEvents keeps the RowChanged handler attached to whichever table RefreshData last
    ''' assigned here, and detaches it from the old one.
    ''' </summary>
    Private WithEvents m_dtEmployees As DataTable
    Dim m_drEmployee As UltraGridRow

    ''' <summary>
    ''' A load failure is shown in a message box instead of being thrown, so the form can still open
    ''' with no data.
    ''' </summary>
    Private Sub frmEmployees_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            RefreshData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on load and after every delete, replacing the shared table and rebinding the grid, the
    ''' record selector and every detail control to it.
    ''' </summary>
    Private Sub RefreshData()
        m_dtEmployees = clsDbtblEmployees.GetDataTable

        ugEmployees.DataSource = m_dtEmployees
        grsRecordSelector.SetGrid(ugEmployees)

        ' bind controls with Employees table
        BindTextBox(txtEmployeeID, m_dtEmployees, "EmployeeID", False)
        BindTextBox(txtFirstName, m_dtEmployees, "FirstName", False)
        BindTextBox(txtLastName, m_dtEmployees, "LastName", False)
        BindTextBox(txtAddress, m_dtEmployees, "Address", False)
        BindTextBox(txtSuburb, m_dtEmployees, "Suburb", False)
        BindTextBox(txtPostCode, m_dtEmployees, "Post_Code", False)
        BindTextBox(txtState, m_dtEmployees, "State", False)
        BindTextBox(txtCountry, m_dtEmployees, "Country", False)
        BindTextBox(txtDateOfBirth, m_dtEmployees, "DateOfBirth", False)
        BindTextBox(txtHomePhone, m_dtEmployees, "HomePhone", False)
        BindTextBox(txtWorkPhone, m_dtEmployees, "WorkPhone", False)
        BindTextBox(txtMobilePhone, m_dtEmployees, "MobilePhone", False)
        BindTextBox(txtEmail, m_dtEmployees, "Email", False)
        BindTextBox(txtUsername, m_dtEmployees, "Username", False)
        BindTextBox(txtPassword, m_dtEmployees, "Password", False)
        BindCheckBox(chkMaster, m_dtEmployees, "Master", False)

        ' Makes the last row of the new data the active row each time the data is reloaded.
        ugEmployees.PerformAction(UltraGridAction.LastRowInGrid, False, False)
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Column keys here must exist in the table that GetDataTable returns; only the first band is
    ''' set up.
    ''' </summary>
    Private Sub ugEmployees_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugEmployees.InitializeLayout
        ugEmployees.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        ugEmployees.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        ugEmployees.DisplayLayout.Override.CellAppearance.BackColor = Color.White
        ' Resetting the active cell and row appearances lets the active row keep the white cell
        ' background set above.
        ugEmployees.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugEmployees.DisplayLayout.Override.ActiveRowAppearance.Reset()

        ugEmployees.DisplayLayout.Bands(0).Columns("EmployeeID").Header.Caption = "ID"
        ugEmployees.DisplayLayout.Bands(0).Columns("FirstName").Header.Caption = "First Name"
        ugEmployees.DisplayLayout.Bands(0).Columns("LastName").Header.Caption = "Last Name"
        ugEmployees.DisplayLayout.Bands(0).Columns("Address").Header.Caption = "Address"
        ugEmployees.DisplayLayout.Bands(0).Columns("Suburb").Header.Caption = "Suburb"
        ugEmployees.DisplayLayout.Bands(0).Columns("Post_Code").Header.Caption = "Post Code"
        ugEmployees.DisplayLayout.Bands(0).Columns("State").Header.Caption = "State"
        ugEmployees.DisplayLayout.Bands(0).Columns("Country").Header.Caption = "Country"
        ugEmployees.DisplayLayout.Bands(0).Columns("DateOfBirth").Header.Caption = "DOB"
        ugEmployees.DisplayLayout.Bands(0).Columns("HomePhone").Header.Caption = "Home Phone"
        ugEmployees.DisplayLayout.Bands(0).Columns("WorkPhone").Hidden = True
        ugEmployees.DisplayLayout.Bands(0).Columns("MobilePhone").Hidden = True
        ugEmployees.DisplayLayout.Bands(0).Columns("Email").Hidden = True
        ugEmployees.DisplayLayout.Bands(0).Columns("Username").Hidden = True
        ugEmployees.DisplayLayout.Bands(0).Columns("Password").Hidden = True
        ugEmployees.DisplayLayout.Bands(0).Columns("Master").Hidden = True
        ' This column is a row-version field, so it is kept out of view.
        ugEmployees.DisplayLayout.Bands(0).Columns("SSMA_TimeStamp").Hidden = True

        ugEmployees.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)
    End Sub


    Private Sub frmEmployees_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Rows committed here raise RowChanged with the Commit action, which the
                    ' handler ignores. Database writes therefore come only from the earlier change
                    ' events.
                    m_dtEmployees.AcceptChanges()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnDeleteEmployee_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteEmployee.Click
        Try
            ' With no current row the ID box is empty and nothing happens. A non-numeric ID makes
            ' CInt throw, and the message is shown.
            If Not String.IsNullOrWhiteSpace(txtEmployeeID.Text) Then
                If MsgBox("Are you sure you want to delete?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                    ' The delete bypasses the DataTable, so the table is reloaded to drop the row
                    ' from the grid and controls.
                    clsDbtblEmployees.Delete(CInt(txtEmployeeID.Text))
                    ' refresh the data
                    RefreshData()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnPrintEmployeesListing_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintEmployeesListing.Click
        Try
            Dim tblEmployees As clsDbtblEmployees.clsDttblEmployees

            ' get data
            tblEmployees = clsDbtblEmployees.GetDataTable

            ' The report uses this separately loaded table, not the grid's table.
            GenerateReport("rptEmployees.rpt", GetEmployeeReport(tblEmployees), Nothing, Nothing, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub m_dtEmployees_RowChanged(sender As System.Object, e As System.Data.DataRowChangeEventArgs) Handles m_dtEmployees.RowChanged
        Try
            ' Without this check, the AcceptChanges call below would raise RowChanged again with
            ' Commit and save the row a second time, recursing.
            If e.Action = DataRowAction.Commit Then Exit Sub

            ' update the table
            e.Row.SaveToDatabase(g_strConnectionString)

            ' Marks the row unchanged after a successful save. If the save throws, this step is
            ' skipped and the row keeps its modified state.
            e.Row.AcceptChanges()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtEmployees_RowChanged")
        End Try
    End Sub
End Class
