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
        ' The designer's offsets take off the blank space that the default text layout leaves before
        ' the first glyph (about a sixth of the em). That space is laid out here as such, so the
        ' offsets trim the same amount whatever padding the platform's own text layout adds.
        Dim sngPadding As Single = Me.Font.SizeInPoints * e.Graphics.DpiX / 72 / 6
        Using bBrush As New SolidBrush(Me.ForeColor)
            e.Graphics.DrawString(Me.Text, Me.Font, bBrush, m_ptOffset.X + sngPadding, m_ptOffset.Y, StringFormat.GenericTypographic)
        End Using
    End Sub
End Class
