''' <summary>
''' Asks for the registration password before a protected window opens. ShowDialog returns
''' DialogResult.Yes only when the password matches tblRegistration's Password.
''' </summary>
Public Class frmPassword

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        CheckLogon()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub CheckLogon()
        Dim myDataTable As New DataTable

        Try
            myDataTable = clsDbtblRegistration.GetDataTable()

            ' Only the first registration row is checked, as frmSnapshotVerification does.
            If myDataTable.Rows.Count > 0 AndAlso CStr(myDataTable.Rows(0)("Password")) = txtPassword.Text Then
                Me.DialogResult = System.Windows.Forms.DialogResult.Yes
            Else
                MsgBox("Invalid Password Entered !, Please try again.", MsgBoxStyle.Critical, "Password Error")
                txtPassword.Focus()
            End If

        Catch ex As Exception
            MsgBox("Error " & CStr(Err.Number) & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPassword.CheckLogon")
        End Try

    End Sub

End Class
