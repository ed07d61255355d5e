' Stand-in for Infragistics.Win.Misc.UltraLabel (Infragistics WinForms): a plain Label that shows the
' colours, alignment, trimming and image of its Appearance.
Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label

        Private m_Appearance As Infragistics.Win.Appearance

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                If m_Appearance Is Nothing Then
                    Me.Appearance = New Infragistics.Win.Appearance()
                End If
                Return m_Appearance
            End Get
            Set(value As Infragistics.Win.Appearance)
                If m_Appearance IsNot Nothing Then
                    RemoveHandler m_Appearance.Changed, AddressOf Appearance_Changed
                End If
                m_Appearance = value
                If m_Appearance IsNot Nothing Then
                    AddHandler m_Appearance.Changed, AddressOf Appearance_Changed
                End If
                ApplyAppearance()
            End Set
        End Property

        Private Sub Appearance_Changed(sender As Object, e As EventArgs)
            ApplyAppearance()
        End Sub

        Private Sub ApplyAppearance()
            Dim app As Infragistics.Win.Appearance = m_Appearance
            If app Is Nothing Then app = New Infragistics.Win.Appearance()
            If app.ForeColor.IsEmpty Then Me.ResetForeColor() Else Me.ForeColor = app.ForeColor
            If app.BackColor.IsEmpty Then Me.ResetBackColor() Else Me.BackColor = app.BackColor
            Me.TextAlign = app.GetTextAlign(ContentAlignment.TopLeft)
            ' Only EllipsisCharacter trims here; other TextTrimming values give plain Label
            ' clipping, unlike Infragistics, which honours each.
            Me.AutoEllipsis = (app.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter)
            Me.Image = TryCast(app.Image, Image)
            Me.ImageAlign = app.GetImageAlign(ContentAlignment.MiddleLeft)
        End Sub

    End Class

End Namespace
