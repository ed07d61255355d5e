''' <summary>
''' Form that applies the configured background colour on load and closes from its button.
''' </summary>
Public Class frmLabelLayout
    Private Sub frmLabelLayout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = AppSettings.BackgroundColour
    End Sub

    Private Sub frmLabelLayout_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Runs on each repaint, so the title is written again whenever the form redraws.
        ShadowLabel1.Write("Label Format Form")
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
