' Stand-in for Infragistics.Win.Misc.UltraButton (Infragistics WinForms): a plain Button (so it serves as
' a form's AcceptButton/CancelButton and has DialogResult and PerformClick) that shows the colours,
' alignment and image of its Appearance.
Namespace Infragistics.Win.Misc

    Public Class UltraButton
        Inherits Button

        Private m_Appearance As Infragistics.Win.Appearance

        Public Sub New()
            ' An image is drawn beside the text, not under it.
            Me.TextImageRelation = TextImageRelation.ImageBeforeText
            Me.BackColor = SystemColors.Control
        End Sub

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
            ' Without a colour of its own the button keeps the usual button face, not its parent's colour.
            If app.BackColor.IsEmpty Then Me.BackColor = SystemColors.Control Else Me.BackColor = app.BackColor
            Me.TextAlign = app.GetTextAlign(ContentAlignment.MiddleCenter)
            Me.Image = TryCast(app.Image, Image)
            Me.ImageAlign = app.GetImageAlign(ContentAlignment.MiddleCenter)
        End Sub

        ' A button with no text whose image is missing or a 1x1 placeholder would show as an empty
        ' square: then its name (less the "btn" prefix) is drawn on it, so that it can be told apart.
        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If Me.Text = "" AndAlso (Me.Image Is Nothing OrElse (Me.Image.Width <= 1 AndAlso Me.Image.Height <= 1)) Then
                Dim strCaption As String = Me.Name
                If strCaption.StartsWith("btn", StringComparison.OrdinalIgnoreCase) Then strCaption = strCaption.Substring(3)
                TextRenderer.DrawText(pevent.Graphics, strCaption, Me.Font, Me.ClientRectangle,
                                      If(Me.Enabled, Me.ForeColor, SystemColors.GrayText),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub

    End Class

End Namespace
