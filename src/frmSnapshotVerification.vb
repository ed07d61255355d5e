''' <summary>
''' Checks the typed password against the SnapshotPassword value in the first registration row and
''' reports the result through blnPrompt and blnAction. intLogonTries, reset on load, limits
''' attempts; blnPrompt becomes True only on a match.
''' </summary>
Public Class frmSnapshotVerification
    Private Sub frmSnapshotVerification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Starting at 2 allows three wrong entries: the first two show a retry message as the
            ' counter goes 2, 1, 0, and the third sets the failure flags.
            intLogonTries = 2
        Catch ex As Exception
            MsgBox("Error " & CStr(Err.Number) & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmLogon.frmSnapshotVerification_Load")
        End Try
    End Sub


    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            CheckLogon()
        Catch ex As Exception
            MsgBox("Error " & CStr(Err.Number) & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmLogon.cmdCancel_Click")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Cancel sets the same flags as running out of tries.
            blnPrompt = False
            blnAction = True
        Catch ex As Exception
            MsgBox("Error " & CStr(Err.Number) & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmLogon.btnCancel_Click")
        End Try
    End Sub
    Private Sub CheckLogon()
        Dim myDataTable As New DataTable

        Try
            myDataTable = clsDbtblRegistration.GetDataTable()

            ' With no registration row, neither flag changes.
            If myDataTable.Rows.Count > 0 Then
                If CStr(myDataTable.Rows(0)("SnapshotPassword")) = txtPassword.Text Then
                    blnPrompt = True
                    blnAction = True
                Else

                    If intLogonTries > 0 Then
                        MsgBox("Invalid Password Entered !, Please try again.", MsgBoxStyle.Critical, "Password Error")
                        ' The dialog stays open for the next try (btnOk closes it otherwise).
                        Me.DialogResult = System.Windows.Forms.DialogResult.None
                    Else
                        blnPrompt = False
                        blnAction = True
                    End If
                    ' The count drops after the check, so it reaches -1 on the final failure.
                    intLogonTries = intLogonTries - 1
                End If
            End If

        Catch ex As Exception
            MsgBox("Error " & CStr(Err.Number) & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmLogon.CheckLogon")
        End Try

    End Sub


End Class
