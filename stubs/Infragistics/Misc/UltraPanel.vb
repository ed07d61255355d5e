' Stand-in for Infragistics.Win.Misc.UltraPanel (Infragistics WinForms): a Panel whose child controls go
' into ClientArea, an inner panel filling it.
Namespace Infragistics.Win.Misc

    Public Class UltraPanel
        Inherits Panel

        Private ReadOnly m_ClientArea As New Panel()

        Public Sub New()
            m_ClientArea.Dock = DockStyle.Fill
            m_ClientArea.Name = "ClientArea"
            Me.Controls.Add(m_ClientArea)
        End Sub

        ' Sizes the client area at once, also while the designer has layout suspended, so that the
        ' controls anchored in it keep the places the designer gave them.
        Protected Overrides Sub OnResize(e As EventArgs)
            m_ClientArea.Size = Me.ClientSize
            MyBase.OnResize(e)
        End Sub

        Public ReadOnly Property ClientArea As Panel
            Get
                Return m_ClientArea
            End Get
        End Property

    End Class

End Namespace
