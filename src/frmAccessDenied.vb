''' <summary>
''' A form that closes itself when its OK button is clicked.
''' </summary>
Public Class frmAccessDenied

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
