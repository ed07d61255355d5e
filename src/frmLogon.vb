Imports System.Data.SqlClient
Public Class frmLogon
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        'Confirme si l'utilisateur est sur de quitter
        If MsgBox("You Are About to Quit the Program." & vbLf & vbLf & vbCr & "Are You Sure You Want Quit The Program ?",
                MsgBoxStyle.YesNo, "Quit Program") = vbYes Then
            ' Quitte le programme
            Application.Exit()
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        'Vérifier si l'utilisateur a accès à ce logiciel
        CheckLogon()
    End Sub

    Private Sub frmLogon_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab

                'Vérifier si l'utilisateur a accès à ce logiciel
                CheckLogon()
                e.Handled = True
            Case Else
        End Select
    End Sub

    Private Sub CheckLogon()

        'If an error occurs, display a message
        On Error GoTo Err_Form_frmLogon_CheckGoodPassword

        Dim RecordSet As clsDbtblEmployees.clsDttblEmployees
        Settings = SettingsStore.LoadSettings()
        ' If textbox is Nothing or empty, display a message
        If String.IsNullOrEmpty(txtUserName.Text) Then

            ' Display a Message
            If MsgBox(" You didn't enter a user" & vbLf & vbLf & vbCr _
             & "Please enter the user name and pasword", vbCritical, _
             "Logon Error") Then
            End If
            Exit Sub

        ElseIf String.IsNullOrEmpty(txtPassword.Text) Then

            ' Display a Message
            If MsgBox(" You didn't enter a password" & vbLf & vbLf & vbCr _
             & "Please enter a pasword", vbCritical, _
             "Logon Error") Then
            End If
            Exit Sub

        End If

        'Select the employee with this user name from the SQL server.
        RecordSet = clsDbtblEmployees.GetDataTable(New SqlParameter("@UserName", txtUserName.Text))

        ' If pasword entered in this form = pasword in the SQL Server database,
        ' the user is allowed in the database and access level for the current user
        ' is set in globals

        ' Verifying Password
        ' An unknown user name fails the same way as a wrong password.
        If RecordSet.Rows.Count > 0 AndAlso txtPassword.Text.ToUpper() = RecordSet.Rows(0)("Password").ToUpper() Then
            Dim LoadMessage = New frmLogonSuccessfull()
            LoadMessage.Show()

            blnAccessGranted = True
            intUserID = RecordSet.Rows(0)("EmployeeID")
            blnMasterUser = CBool(RecordSet.Rows(0)("Master"))
            DelaySeconds(2)
            LoadMessage.Close()
            ' Opens The Main Form of the Program
            Dim frmMain As New frmMain

            frmMain.txtCurrentUser.Text = (RecordSet.Rows(0)("FirstName") & " " & RecordSet.Rows(0)("LastName"))
            If RecordSet.Rows(0)("Master") = True Then
                frmMain.lblMasterUser.Visible = True
            Else
                frmMain.lblMasterUser.Visible = False
            End If

            frmMain.WindowState = FormWindowState.Maximized
            frmMain.Show()
            ' Closing This Form
            Me.Close()
            Exit Sub

        Else
            'If logon fails, persmit 3 atempts then close the application.

            intLogonTries = intLogonTries - 1
            If intLogonTries = 0 Then
                Dim frmLogonNot = New frmLogonUnsuccessfull()
                frmLogonNot.Show()
                blnAccessGranted = False
                intUserID = 0
                blnMasterUser = False
                DelaySeconds(2)
                frmLogonNot.Close()
                Application.Exit()
                Exit Sub
            Else
                ' Wrong Password
                If MsgBox("Password is Incorrect " & vbLf & vbLf & vbCr _
                 & "Please Try Again", vbCritical, _
                 "Logon Unsuccessfull") Then
                End If
                ' Disable Access
                blnAccessGranted = False
                intUserID = 0
                blnMasterUser = False

                'Set focus on the password textbox
                txtPassword.Focus()
                Exit Sub

            End If

        End If

        Exit Sub

        'Checking Good Password
Err_Form_frmLogon_CheckGoodPassword:

        ' If any error occurs, we display this message
        MsgBox("Error " & Err().Number & ": " & Err().Description, MsgBoxStyle.Critical, "Form_frmLogon.CheckLogon")

    End Sub

    Private Sub frmLogon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Three attempts, counted down by CheckLogon.
            intLogonTries = 3
            Syncfusion.Licensing.SyncfusionLicenseProvider.RegisterLicense(AppSettings.SyncfusionKey)
            Settings = SettingsStore.LoadSettings()
        Catch
            'Prompt if
            If MessageBox.Show("Invalid settings file. Do you want to initialise settings to default values?", "Invalid settings!", MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Try
                    'Create an empty settings file with default values.
                    Settings.SaveSettings()
                Catch ex As Exception
                    MessageBox.Show("Unable to create settings file. Possibly the permissions are not set correctly!" & vbLf & "Please contact your developer.", "Permissions Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'Exit the application
                    Environment.Exit(0)
                End Try
            End If
        End Try
    End Sub
End Class
