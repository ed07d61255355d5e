<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBoat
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
Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBoat))
Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Me.lblBoatID = New Infragistics.Win.Misc.UltraLabel()
    Me.lblBoatName = New Infragistics.Win.Misc.UltraLabel()
    Me.lblBoatLicenseNo = New Infragistics.Win.Misc.UltraLabel()
    Me.txtBoatID = New System.Windows.Forms.TextBox()
    Me.txtBoatName = New System.Windows.Forms.TextBox()
    Me.txtLicense = New System.Windows.Forms.TextBox()
    Me.btnPrintListing = New Infragistics.Win.Misc.UltraButton()
    Me.btnClose = New Infragistics.Win.Misc.UltraButton()
    Me.btnAddRecord = New Infragistics.Win.Misc.UltraButton()
    Me.btnDeleteRecord = New Infragistics.Win.Misc.UltraButton()
    Me.ugBoats = New Infragistics.Win.UltraWinGrid.UltraGrid()
    Me.grsRecordSelector = New Seafood_Management_System.GridRecordSelector()
    CType(Me.ugBoats, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'lblBoatID
    '
    Me.lblBoatID.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.lblBoatID.Location = New System.Drawing.Point(12, 73)
    Me.lblBoatID.Name = "lblBoatID"
    Me.lblBoatID.Size = New System.Drawing.Size(100, 21)
    Me.lblBoatID.TabIndex = 0
    Me.lblBoatID.Text = "Boat ID :"
    '
    'lblBoatName
    '
    Me.lblBoatName.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.lblBoatName.Location = New System.Drawing.Point(12, 100)
    Me.lblBoatName.Name = "lblBoatName"
    Me.lblBoatName.Size = New System.Drawing.Size(100, 23)
    Me.lblBoatName.TabIndex = 1
    Me.lblBoatName.Text = "Boat Name :"
    '
    'lblBoatLicenseNo
    '
    Me.lblBoatLicenseNo.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.lblBoatLicenseNo.Location = New System.Drawing.Point(12, 129)
    Me.lblBoatLicenseNo.Name = "lblBoatLicenseNo"
    Me.lblBoatLicenseNo.Size = New System.Drawing.Size(100, 23)
    Me.lblBoatLicenseNo.TabIndex = 2
    Me.lblBoatLicenseNo.Text = "Boat License No :"
    '
    'txtBoatID
    '
    Me.txtBoatID.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.txtBoatID.Location = New System.Drawing.Point(118, 70)
    Me.txtBoatID.Name = "txtBoatID"
    Me.txtBoatID.Size = New System.Drawing.Size(77, 20)
    Me.txtBoatID.TabIndex = 3
    '
    'txtBoatName
    '
    Me.txtBoatName.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.txtBoatName.Location = New System.Drawing.Point(118, 100)
    Me.txtBoatName.Name = "txtBoatName"
    Me.txtBoatName.Size = New System.Drawing.Size(170, 20)
    Me.txtBoatName.TabIndex = 4
    '
    'txtLicense
    '
    Me.txtLicense.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.txtLicense.Location = New System.Drawing.Point(118, 129)
    Me.txtLicense.Name = "txtLicense"
    Me.txtLicense.Size = New System.Drawing.Size(170, 20)
    Me.txtLicense.TabIndex = 5
    '
    'btnPrintListing
    '
    Me.btnPrintListing.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.btnPrintListing.Location = New System.Drawing.Point(336, 12)
    Me.btnPrintListing.Name = "btnPrintListing"
    Me.btnPrintListing.Size = New System.Drawing.Size(120, 40)
    Me.btnPrintListing.TabIndex = 7
    Me.btnPrintListing.Text = "Print Listing"
    '
    'btnClose
    '
    Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
    Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
    Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
    Me.btnClose.Appearance = Appearance1
    Me.btnClose.Location = New System.Drawing.Point(747, 12)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(40, 40)
    Me.btnClose.TabIndex = 8
    '
    'btnAddRecord
    '
    Me.btnAddRecord.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.btnAddRecord.Location = New System.Drawing.Point(12, 403)
    Me.btnAddRecord.Name = "btnAddRecord"
    Me.btnAddRecord.Size = New System.Drawing.Size(120, 35)
    Me.btnAddRecord.TabIndex = 9
    Me.btnAddRecord.Text = "Add Record"
    '
    'btnDeleteRecord
    '
    Me.btnDeleteRecord.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.btnDeleteRecord.Location = New System.Drawing.Point(168, 403)
    Me.btnDeleteRecord.Name = "btnDeleteRecord"
    Me.btnDeleteRecord.Size = New System.Drawing.Size(120, 35)
    Me.btnDeleteRecord.TabIndex = 10
    Me.btnDeleteRecord.Text = "Delete Record"
    '
    'ugBoats
    '
    Appearance2.BackColor = System.Drawing.SystemColors.Window
    Appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption
    Me.ugBoats.DisplayLayout.Appearance = Appearance2
    Me.ugBoats.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Me.ugBoats.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
    Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
    Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Appearance4.BorderColor = System.Drawing.SystemColors.Window
    Me.ugBoats.DisplayLayout.GroupByBox.Appearance = Appearance4
    Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
    Me.ugBoats.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance5
    Me.ugBoats.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Appearance6.BackColor = System.Drawing.SystemColors.ControlLightLight
    Appearance6.BackColor2 = System.Drawing.SystemColors.Control
    Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
    Me.ugBoats.DisplayLayout.GroupByBox.PromptAppearance = Appearance6
    Me.ugBoats.DisplayLayout.MaxColScrollRegions = 1
    Me.ugBoats.DisplayLayout.MaxRowScrollRegions = 1
    Appearance7.BackColor = System.Drawing.SystemColors.Window
    Appearance7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ugBoats.DisplayLayout.Override.ActiveCellAppearance = Appearance7
    Appearance8.BackColor = System.Drawing.SystemColors.Highlight
    Appearance8.ForeColor = System.Drawing.SystemColors.HighlightText
    Me.ugBoats.DisplayLayout.Override.ActiveRowAppearance = Appearance8
    Me.ugBoats.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
    Me.ugBoats.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
    Appearance9.BackColor = System.Drawing.SystemColors.Window
    Me.ugBoats.DisplayLayout.Override.CardAreaAppearance = Appearance9
    Appearance10.BorderColor = System.Drawing.Color.Silver
    Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
    Me.ugBoats.DisplayLayout.Override.CellAppearance = Appearance10
    Me.ugBoats.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
    Me.ugBoats.DisplayLayout.Override.CellPadding = 0
    Appearance11.BackColor = System.Drawing.SystemColors.Control
    Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
    Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance11.BorderColor = System.Drawing.SystemColors.Window
    Me.ugBoats.DisplayLayout.Override.GroupByRowAppearance = Appearance11
    Appearance12.TextHAlignAsString = "Left"
    Me.ugBoats.DisplayLayout.Override.HeaderAppearance = Appearance12
    Me.ugBoats.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
    Me.ugBoats.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
    Appearance13.BackColor = System.Drawing.SystemColors.Window
    Appearance13.BorderColor = System.Drawing.Color.Silver
    Me.ugBoats.DisplayLayout.Override.RowAppearance = Appearance13
    Me.ugBoats.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
    Appearance14.BackColor = System.Drawing.SystemColors.ControlLight
    Me.ugBoats.DisplayLayout.Override.TemplateAddRowAppearance = Appearance14
    Me.ugBoats.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
    Me.ugBoats.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
    Me.ugBoats.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
    Me.ugBoats.Location = New System.Drawing.Point(336, 70)
    Me.ugBoats.Name = "ugBoats"
    Me.ugBoats.Size = New System.Drawing.Size(451, 341)
    Me.ugBoats.TabIndex = 11
    Me.ugBoats.Text = "UltraGrid1"
    '
    'grsRecordSelector
    '
    Me.grsRecordSelector.BackColor = System.Drawing.Color.White
    Me.grsRecordSelector.Location = New System.Drawing.Point(336, 409)
    Me.grsRecordSelector.Name = "grsRecordSelector"
    Me.grsRecordSelector.ShowCount = True
    Me.grsRecordSelector.Size = New System.Drawing.Size(451, 30)
    Me.grsRecordSelector.TabIndex = 12
    '
    'frmBoat
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(799, 451)
    Me.Controls.Add(Me.grsRecordSelector)
    Me.Controls.Add(Me.ugBoats)
    Me.Controls.Add(Me.btnDeleteRecord)
    Me.Controls.Add(Me.btnAddRecord)
    Me.Controls.Add(Me.btnClose)
    Me.Controls.Add(Me.btnPrintListing)
    Me.Controls.Add(Me.txtLicense)
    Me.Controls.Add(Me.txtBoatName)
    Me.Controls.Add(Me.txtBoatID)
    Me.Controls.Add(Me.lblBoatLicenseNo)
    Me.Controls.Add(Me.lblBoatName)
    Me.Controls.Add(Me.lblBoatID)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmBoat"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Boats"
    CType(Me.ugBoats, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
    Friend WithEvents lblBoatID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBoatName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBoatLicenseNo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtBoatID As System.Windows.Forms.TextBox
    Friend WithEvents txtBoatName As System.Windows.Forms.TextBox
    Friend WithEvents txtLicense As System.Windows.Forms.TextBox
    Friend WithEvents btnPrintListing As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAddRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDeleteRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ugBoats As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents grsRecordSelector As Seafood_Management_System.GridRecordSelector
End Class
