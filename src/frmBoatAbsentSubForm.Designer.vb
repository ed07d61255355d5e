<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBoatAbsentSubForm
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.txtAbsentID = New System.Windows.Forms.TextBox()
        Me.txtAbsentDate = New System.Windows.Forms.TextBox()
        Me.txtAbsentNote = New System.Windows.Forms.TextBox()
        Me.cmbAbsentReasonID = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbAbsentBoatID = New Infragistics.Win.UltraWinGrid.UltraCombo()
        CType(Me.cmbAbsentReasonID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAbsentBoatID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtAbsentID
        '
        Me.txtAbsentID.Location = New System.Drawing.Point(12, 28)
        Me.txtAbsentID.Name = "txtAbsentID"
        Me.txtAbsentID.Size = New System.Drawing.Size(119, 20)
        Me.txtAbsentID.TabIndex = 0
        '
        'txtAbsentDate
        '
        Me.txtAbsentDate.Location = New System.Drawing.Point(12, 54)
        Me.txtAbsentDate.Name = "txtAbsentDate"
        Me.txtAbsentDate.Size = New System.Drawing.Size(119, 20)
        Me.txtAbsentDate.TabIndex = 1
        '
        'txtAbsentNote
        '
        Me.txtAbsentNote.Location = New System.Drawing.Point(12, 134)
        Me.txtAbsentNote.Name = "txtAbsentNote"
        Me.txtAbsentNote.Size = New System.Drawing.Size(119, 20)
        Me.txtAbsentNote.TabIndex = 4
        '
        'cmbAbsentReasonID
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbAbsentReasonID.DisplayLayout.Appearance = Appearance1
        Me.cmbAbsentReasonID.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbAbsentReasonID.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbAbsentReasonID.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbAbsentReasonID.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.cmbAbsentReasonID.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbAbsentReasonID.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.cmbAbsentReasonID.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbAbsentReasonID.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbAbsentReasonID.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbAbsentReasonID.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.cmbAbsentReasonID.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbAbsentReasonID.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAbsentReasonID.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbAbsentReasonID.DisplayLayout.Override.CellAppearance = Appearance8
        Me.cmbAbsentReasonID.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbAbsentReasonID.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbAbsentReasonID.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.cmbAbsentReasonID.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.cmbAbsentReasonID.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbAbsentReasonID.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.cmbAbsentReasonID.DisplayLayout.Override.RowAppearance = Appearance11
        Me.cmbAbsentReasonID.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbAbsentReasonID.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.cmbAbsentReasonID.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbAbsentReasonID.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbAbsentReasonID.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbAbsentReasonID.Location = New System.Drawing.Point(12, 107)
        Me.cmbAbsentReasonID.Name = "cmbAbsentReasonID"
        Me.cmbAbsentReasonID.Size = New System.Drawing.Size(119, 22)
        Me.cmbAbsentReasonID.TabIndex = 5
        '
        'cmbAbsentBoatID
        '
        Me.cmbAbsentBoatID.Location = New System.Drawing.Point(12, 80)
        Me.cmbAbsentBoatID.Name = "cmbAbsentBoatID"
        Me.cmbAbsentBoatID.Size = New System.Drawing.Size(119, 21)
        Me.cmbAbsentBoatID.TabIndex = 6
        '
        'frmBoatAbsentSubForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbAbsentBoatID)
        Me.Controls.Add(Me.cmbAbsentReasonID)
        Me.Controls.Add(Me.txtAbsentNote)
        Me.Controls.Add(Me.txtAbsentDate)
        Me.Controls.Add(Me.txtAbsentID)
        Me.Name = "frmBoatAbsentSubForm"
        Me.Size = New System.Drawing.Size(340, 210)
        CType(Me.cmbAbsentReasonID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAbsentBoatID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtAbsentID As TextBox
    Friend WithEvents txtAbsentDate As TextBox
    Friend WithEvents txtAbsentNote As TextBox
    Friend WithEvents cmbAbsentReasonID As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cmbAbsentBoatID As Infragistics.Win.UltraWinGrid.UltraCombo
End Class
