' Stand-in for Infragistics.Win.UltraWinDataSource.UltraDataSource (Infragistics WinForms): frmPalletBins
' only creates one, so an empty component is enough.
Namespace Infragistics.Win.UltraWinDataSource

    Public Class UltraDataSource
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
