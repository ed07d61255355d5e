''' <summary>
''' Large text drawn at an Offset from the control's corner, so that big glyphs fill the control
''' without the font's own padding. frmGraderData shows the last bin with it.
''' </summary>
Public Class TightText
    Inherits Control

    Private m_ptOffset As Point

    Public Sub New()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Public Property Offset As Point
        Get
            Return m_ptOffset
        End Get
        Set(value As Point)
            m_ptOffset = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Using bBrush As New SolidBrush(Me.ForeColor)
            e.Graphics.DrawString(Me.Text, Me.Font, bBrush, m_ptOffset.X, m_ptOffset.Y)
        End Using
    End Sub
End Class
