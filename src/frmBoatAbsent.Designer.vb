<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBoatAbsent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pbTitle = New System.Windows.Forms.PictureBox()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.sfCalender = New Syncfusion.WinForms.Input.SfCalendar()
        Me.lblTitle = New Infragistics.Win.Misc.UltraLabel()
        Me.ugBoatAbsent = New Infragistics.Win.UltraWinGrid.UltraGrid()
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugBoatAbsent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbTitle
        '
        Me.pbTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbTitle.Location = New System.Drawing.Point(12, 12)
        Me.pbTitle.Name = "pbTitle"
        Me.pbTitle.Size = New System.Drawing.Size(330, 50)
        Me.pbTitle.TabIndex = 0
        Me.pbTitle.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance36.Image = Global.Seafood_Management_System.My.Resources.Resources._exit
        Appearance36.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.btnClose.Appearance = Appearance36
        Me.btnClose.Location = New System.Drawing.Point(642, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 9
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance38.ForeColor = System.Drawing.Color.White
        Appearance38.TextVAlignAsString = "Bottom"
        Me.UltraLabel1.Appearance = Appearance38
        Me.UltraLabel1.Location = New System.Drawing.Point(348, 71)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(334, 23)
        Me.UltraLabel1.TabIndex = 12
        Me.UltraLabel1.Text = "Boat Absent"
        '
        'sfCalender
        '
        Me.sfCalender.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.sfCalender.Location = New System.Drawing.Point(12, 71)
        Me.sfCalender.Name = "sfCalender"
        Me.sfCalender.Size = New System.Drawing.Size(315, 228)
        Me.sfCalender.TabIndex = 13
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance20.ForeColor = System.Drawing.Color.White
        Appearance20.TextVAlignAsString = "Middle"
        Me.lblTitle.Appearance = Appearance20
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(330, 50)
        Me.lblTitle.TabIndex = 14
        Me.lblTitle.Text = "Boat Absent Form"
        '
        'ugBoatAbsent
        '
        Me.ugBoatAbsent.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance21.BackColor = System.Drawing.SystemColors.Window
        Appearance21.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugBoatAbsent.DisplayLayout.Appearance = Appearance21
        Me.ugBoatAbsent.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugBoatAbsent.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance22.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance22.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance22.BorderColor = System.Drawing.SystemColors.Window
        Me.ugBoatAbsent.DisplayLayout.GroupByBox.Appearance = Appearance22
        Appearance23.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugBoatAbsent.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance23
        Me.ugBoatAbsent.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance24.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance24.BackColor2 = System.Drawing.SystemColors.Control
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance24.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugBoatAbsent.DisplayLayout.GroupByBox.PromptAppearance = Appearance24
        Me.ugBoatAbsent.DisplayLayout.MaxColScrollRegions = 1
        Me.ugBoatAbsent.DisplayLayout.MaxRowScrollRegions = 1
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugBoatAbsent.DisplayLayout.Override.ActiveCellAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.SystemColors.Highlight
        Appearance26.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugBoatAbsent.DisplayLayout.Override.ActiveRowAppearance = Appearance26
        Me.ugBoatAbsent.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop
        Me.ugBoatAbsent.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugBoatAbsent.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugBoatAbsent.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugBoatAbsent.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance27.BackColor = System.Drawing.SystemColors.Window
        Me.ugBoatAbsent.DisplayLayout.Override.CardAreaAppearance = Appearance27
        Appearance28.BorderColor = System.Drawing.Color.Silver
        Appearance28.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugBoatAbsent.DisplayLayout.Override.CellAppearance = Appearance28
        Me.ugBoatAbsent.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugBoatAbsent.DisplayLayout.Override.CellPadding = 0
        Appearance29.BackColor = System.Drawing.SystemColors.Control
        Appearance29.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance29.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance29.BorderColor = System.Drawing.SystemColors.Window
        Me.ugBoatAbsent.DisplayLayout.Override.GroupByRowAppearance = Appearance29
        Appearance30.TextHAlignAsString = "Left"
        Me.ugBoatAbsent.DisplayLayout.Override.HeaderAppearance = Appearance30
        Me.ugBoatAbsent.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugBoatAbsent.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Appearance31.BorderColor = System.Drawing.Color.Silver
        Me.ugBoatAbsent.DisplayLayout.Override.RowAppearance = Appearance31
        Me.ugBoatAbsent.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance32.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugBoatAbsent.DisplayLayout.Override.TemplateAddRowAppearance = Appearance32
        Me.ugBoatAbsent.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugBoatAbsent.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugBoatAbsent.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugBoatAbsent.Location = New System.Drawing.Point(348, 100)
        Me.ugBoatAbsent.Name = "ugBoatAbsent"
        Me.ugBoatAbsent.Size = New System.Drawing.Size(334, 199)
        Me.ugBoatAbsent.TabIndex = 15
        Me.ugBoatAbsent.Text = "UltraGrid1"
        '
        'frmBoatAbsent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(694, 311)
        Me.Controls.Add(Me.ugBoatAbsent)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.sfCalender)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pbTitle)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(710, 350)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(710, 350)
        Me.Name = "frmBoatAbsent"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Boat Absent Form"
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugBoatAbsent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pbTitle As PictureBox
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents sfCalender As Syncfusion.WinForms.Input.SfCalendar
    Friend WithEvents lblTitle As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugBoatAbsent As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
