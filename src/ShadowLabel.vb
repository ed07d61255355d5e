''' <summary>
''' A title that is written in white shadowed text, as mdlTextEffect.CreateShadowText draws it,
''' centred on the control.
''' </summary>
Public Class ShadowLabel
    Inherits Control

    Public Sub New()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Forms call this from their Paint handler, so the control repaints only when the text
    ''' changes.
    ''' </summary>
    Public Sub Write(ByVal strText As String)
        If Me.Text <> strText Then
            Me.Text = strText
            Me.Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Using fFont As New Font("Arial", 20, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
            CreateShadowText(e.Graphics, fFont, Me.Text, Brushes.White, Me.ClientSize.Width / 2, (Me.ClientSize.Height - fFont.Height) / 2)
        End Using
    End Sub
End Class
