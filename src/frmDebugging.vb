''' <summary>
''' Whenever the form repaints, it passes the title "Setup and Debugging Form" in 20-point bold
''' italic Arial to CreateShadowText, which draws it onto pbTitle; btnClose closes the form.
''' </summary>
Public Class frmDebugging
    Private Sub frmDebugging_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Using g As Graphics = pbTitle.CreateGraphics(), fTitle As New Font("Arial", 20, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
            CreateShadowText(g, fTitle, "Setup and Debugging Form", Brushes.White, 0, 0)
        End Using
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
