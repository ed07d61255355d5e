Public Class TextEffect
    Inherits Control

    ''' <summary>
    ''' ResizeRedraw repaints on resize, since the text is centred on the client size.
    ''' </summary>
    Public Sub New()
        Me.SetStyle(ControlStyles.Opaque, False)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Protected Overrides Sub OnPaintBackground(pevent As PaintEventArgs)
        'do nothing, what we need to do is actually to prevent the control from being painted. 
        'Because if something is painted there, then the control will generate its "windowRegion" 
        'and allocate a real window rectangle in Windows.
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics
        g = e.Graphics
        Using fFont As New Font("Arial", 20, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
            CreateShadowText(g, fFont, Me.Text, Brushes.White, Me.ClientSize.Width / 2, Me.ClientSize.Height / 2)
        End Using
    End Sub

    Private Sub CreateShadowText(ByRef gGraphics As Graphics, fFont As Font, strText As String, bBrush As Brush, x As Single, y As Single)
        Dim size As SizeF
        size = gGraphics.MeasureString(strText, fFont)
        ' x arrives as the centre, and taking off half the measured width centres the text, e.g.
        ' 100 - 80/2 = 60.
        x -= size.Width / 2
        y -= size.Height / 2
        ' The shadow, 5 right and 3 up, is drawn first so the main text covers it.
        gGraphics.DrawString(strText, fFont, Brushes.Black, x + 5, y - 3)
        gGraphics.DrawString(strText, fFont, bBrush, x, y)
    End Sub

End Class
