' Stand-in for Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager (Infragistics WinForms): the
' program's MDI children are shown as ordinary maximised MDI children, so the manager only keeps its
' settings.
Namespace Infragistics.Win.UltraWinTabbedMdi

    Public Class UltraTabbedMdiManager
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly m_TabSettings As New MdiTabSettings()

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property AllowMaximize As Boolean

        ''' <summary>
        ''' Only stored; with Infragistics, setting it makes the manager show that form's MDI
        ''' children as tabs.
        ''' </summary>
        Public Property MdiParent As Form

        Public ReadOnly Property TabSettings As MdiTabSettings
            Get
                Return m_TabSettings
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

    Public Class MdiTabSettings

        Public Property AllowClose As Infragistics.Win.DefaultableBoolean

        Public Property AllowDrag As MdiTabDragStyle

        Public Property DisplayFormIcon As Infragistics.Win.DefaultableBoolean

    End Class

    Public Enum MdiTabDragStyle
        [Default] = 0
        None
    End Enum

End Namespace
