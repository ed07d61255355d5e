' Acts as the MDI shell of the program: loading it opens the main menu as a maximized child, runs
' an update check and starts the update timer. Explorer bar clicks are routed by item key to
' maximized child forms or modal dialogs. CheckForUpdates compares the running version with the
' latest published one and records the result in a flag that the update link reads before
' installing. Two timers repeat the update check and the pallet species refresh.
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmMain

    ''' <summary>
    ''' Set only by CheckForUpdates and read by the link click, so the link installs only after a
    ''' check has found a newer version.
    ''' </summary>
    Private m_blnUpdateAvailable As Boolean = False

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.uebMenu.Focus()

            ' Uses the form's default instance, so repeated opens reuse one window instead of
            ' creating new ones.
            frmMainMenu.MdiParent = Me
            frmMainMenu.WindowState = FormWindowState.Maximized
            frmMainMenu.Show()

            'Check For Updates
            CheckForUpdates()
            ' Enabled only after the first check succeeds; if that check throws, the catch exits
            ' first and no periodic checks run.
            tUpdateTimer.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - frmMain_Load") : Exit Sub
        End Try
    End Sub

    Private Sub uebMenu_ItemClick(sender As Object, e As ItemEventArgs) Handles uebMenu.ItemClick
        ' Keys must match the explorer bar item keys exactly; an unmatched key does nothing.
        Select Case e.Item.Key
            Case "Boat Absent"
                Using oFrm As New frmBoatAbsent
                    oFrm.ShowDialog(Me)
                End Using
            Case "Sheets"
                frmSheets.MdiParent = Me
                frmSheets.WindowState = FormWindowState.Maximized
                frmSheets.Show()
            Case "Stock Pallets"
                frmPallet.MdiParent = Me
                frmPallet.WindowState = FormWindowState.Maximized
                frmPallet.Show()
            Case "Reports"
                frmReports.MdiParent = Me
                frmReports.WindowState = FormWindowState.Maximized
                frmReports.Show()
            Case "Maintenance"
                ' Maintenance opens only for master users; everyone else gets the access-denied
                ' dialog instead.
                If blnMasterUser = True Then
                    frmMaintenance.MdiParent = Me
                    frmMaintenance.WindowState = FormWindowState.Maximized
                    frmMaintenance.Show()
                Else
                    Using frm As New frmAccessDenied
                        frm.ShowDialog()
                    End Using
                End If
            Case "Stock Bins"
            Case "Production Warning"
                frmWarnings.MdiParent = Me
                frmWarnings.WindowState = FormWindowState.Maximized
                frmWarnings.Show()
            Case "Support"
                Using frm As New frmSupport
                    frm.ShowDialog()
                End Using
            Case "Logoff"
                ' The shell is hidden, not closed, while the logon dialog runs modally.
                Me.Hide()

                Using oLogon As New frmLogon
                    oLogon.ShowDialog()
                End Using
            Case "Exit"
                If MsgBox("Are You Sure You Want to Exit ?", MsgBoxStyle.YesNo, "Exit Program") = MsgBoxResult.Yes Then
                    Application.Exit()
                End If
        End Select
    End Sub

    Private Sub CheckForUpdates()
        ' A newer published version turns the label into a blue prompt; otherwise it shows white
        ' up-to-date text.
        If AppSettings.FullVersion < AdvancedInstallerUpdate.GetLatestUpdateVersion() Then
            m_blnUpdateAvailable = True
            llUpdaterLabel.Text = "Update Available, Click Here!"
            llUpdaterLabel.ForeColor = Color.Blue
        Else
            m_blnUpdateAvailable = False
            llUpdaterLabel.Text = "SMS is up to Date"
            llUpdaterLabel.ForeColor = Color.White
        End If
    End Sub

    Private Sub llUpdaterLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llUpdaterLabel.LinkClicked
        ' Clicking the label does nothing unless the last check found an update.
        If m_blnUpdateAvailable = True Then
            AdvancedInstallerUpdate.PerformUpdate()
        End If
    End Sub

    Private Sub tUpdateTimer_Tick(sender As Object, e As EventArgs) Handles tUpdateTimer.Tick
        Try
            'Check For Updates
            CheckForUpdates()
            'Restart Timer
            tUpdateTimer.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - tUpdateTimer_Tick") : Exit Sub
        End Try
    End Sub

    Private Sub PalletSpeciesTimer_Tick(sender As Object, e As EventArgs) Handles tUpdatePalletSpeciesTimer.Tick
        ' Runs on its own timer, separately from the update check.
        mdlSeafoodManagementSystem.UpdatePalletSpecies()

        tUpdatePalletSpeciesTimer.Enabled = True
    End Sub
End Class
