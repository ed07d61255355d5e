''' <summary>
''' Main menu window that opens the other forms from its buttons. On load it maximises itself,
''' clears the warning label, copies the configured printer name into the shared PrinterName and
''' shows the version. The Maintenance button opens its form only when blnMasterUser is True and
''' otherwise shows an access-denied form. Logoff hides this menu and waits on a modal logon dialog.
''' </summary>
Public Class frmMainMenu

#Region "Load Form"

    Private Sub frmMainMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblWarning.Text = String.Empty
        Me.WindowState = FormWindowState.Maximized

        ' PrinterName is assigned here, when the menu loads, not when reports or sheets are
        ' opened.
        PrinterName = Config("PrinterName")
        lblVersion.Text = "Version " & AppSettings.Version
    End Sub

    Private Sub frmMainMenu_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

    End Sub

#End Region


#Region "Main Menu Buttons"

    Private Sub btnReports_Click(sender As Object, e As EventArgs) Handles btnReports.Click
        ' Each click creates a new non-modal instance, so repeated clicks open several windows
        ' side by side.
        Dim frmReports = New frmReports
        frmReports.Show()
    End Sub

    Private Sub btnBoatAbsent_Click(sender As Object, e As EventArgs) Handles btnBoatAbsent.Click

    End Sub

    Private Sub btnSheets_Click(sender As Object, e As EventArgs) Handles btnSheets.Click
        Dim frmSheets = New frmSheets
        frmSheets.Show()
    End Sub

    Private Sub btnMaintenance_Click(sender As Object, e As EventArgs) Handles btnMaintenance.Click
        If blnMasterUser = True Then
            Dim frmMaintenance = New frmMaintenance
            frmMaintenance.Show()
        Else
            Dim frmAccessDenied = New frmAccessDenied
            frmAccessDenied.Show()
        End If
    End Sub

    Private Sub btnStockPallets_Click(sender As Object, e As EventArgs) Handles btnStockPallets.Click
        Dim frmPallet = New frmPallet
        frmPallet.Show()
    End Sub

    Private Sub btnStockBins_Click(sender As Object, e As EventArgs) Handles btnStockBins.Click
        Dim frmStock = New frmStock
        frmStock.Show()
    End Sub

    Private Sub btnProductionWarning_Click(sender As Object, e As EventArgs) Handles btnProductionWarning.Click

    End Sub

#End Region

#Region "Footer Buttons"

    Private Sub btnSupport_Click(sender As Object, e As EventArgs) Handles btnSupport.Click

    End Sub

    Private Sub btnLogoff_Click(sender As Object, e As EventArgs) Handles btnLogoff.Click
        Me.Hide()

        Dim frmLogon = New frmLogon
        ' ShowDialog blocks until the logon form closes, and this handler never shows the menu
        ' again.
        frmLogon.ShowDialog()
        ' A form closed after ShowDialog is only hidden, so it is disposed explicitly.
        frmLogon.Dispose()

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        If MsgBox("Are You Sure You Want to Exit ?", vbYesNo, "Exit Program") = vbYes Then
            ' Application.Exit closes every open form, including those opened from this menu.
            Application.Exit()
        End If
    End Sub

#End Region

End Class
