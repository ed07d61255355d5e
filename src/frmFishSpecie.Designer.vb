<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFishSpecie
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
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFishSpecie))
        Me.ugFishSpecies = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.lblFishSpeciesID = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCommonName = New Infragistics.Win.Misc.UltraLabel()
        Me.lblName = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUnitKG = New Infragistics.Win.Misc.UltraLabel()
        Me.lblFemaleMatch = New Infragistics.Win.Misc.UltraLabel()
        Me.lblRejects = New Infragistics.Win.Misc.UltraLabel()
        Me.txtFishSpeciesID = New System.Windows.Forms.TextBox()
        Me.txtFishSpeciesCommonName = New System.Windows.Forms.TextBox()
        Me.txtFishSpeciesName = New System.Windows.Forms.TextBox()
        Me.chkUnitKG = New System.Windows.Forms.CheckBox()
        Me.txtFemaleMatch = New System.Windows.Forms.TextBox()
        Me.chkRejects = New System.Windows.Forms.CheckBox()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintListing = New Infragistics.Win.Misc.UltraButton()
        Me.btnDeleteRecord = New Infragistics.Win.Misc.UltraButton()
        Me.btnAddRecord = New Infragistics.Win.Misc.UltraButton()
        Me.grsRecordSelectorBinListing = New Seafood_Management_System.GridRecordSelector()
        CType(Me.ugFishSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugFishSpecies
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugFishSpecies.DisplayLayout.Appearance = Appearance1
        Me.ugFishSpecies.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugFishSpecies.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.ugFishSpecies.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugFishSpecies.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.ugFishSpecies.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugFishSpecies.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.ugFishSpecies.DisplayLayout.MaxColScrollRegions = 1
        Me.ugFishSpecies.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugFishSpecies.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugFishSpecies.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.ugFishSpecies.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugFishSpecies.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.ugFishSpecies.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugFishSpecies.DisplayLayout.Override.CellAppearance = Appearance8
        Me.ugFishSpecies.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugFishSpecies.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.ugFishSpecies.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlignAsString = "Left"
        Me.ugFishSpecies.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ugFishSpecies.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugFishSpecies.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.ugFishSpecies.DisplayLayout.Override.RowAppearance = Appearance11
        Me.ugFishSpecies.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugFishSpecies.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.ugFishSpecies.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugFishSpecies.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugFishSpecies.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugFishSpecies.Location = New System.Drawing.Point(12, 156)
        Me.ugFishSpecies.Name = "ugFishSpecies"
        Me.ugFishSpecies.Size = New System.Drawing.Size(766, 384)
        Me.ugFishSpecies.TabIndex = 0
        Me.ugFishSpecies.Text = "UltraGrid1"
        '
        'lblFishSpeciesID
        '
        Me.lblFishSpeciesID.Location = New System.Drawing.Point(12, 12)
        Me.lblFishSpeciesID.Name = "lblFishSpeciesID"
        Me.lblFishSpeciesID.Size = New System.Drawing.Size(110, 17)
        Me.lblFishSpeciesID.TabIndex = 1
        Me.lblFishSpeciesID.Text = "Fish Species ID : "
        '
        'lblCommonName
        '
        Me.lblCommonName.Location = New System.Drawing.Point(12, 35)
        Me.lblCommonName.Name = "lblCommonName"
        Me.lblCommonName.Size = New System.Drawing.Size(110, 17)
        Me.lblCommonName.TabIndex = 2
        Me.lblCommonName.Text = "Common Name : "
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 61)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(110, 17)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Name : "
        '
        'lblUnitKG
        '
        Me.lblUnitKG.Location = New System.Drawing.Point(12, 87)
        Me.lblUnitKG.Name = "lblUnitKG"
        Me.lblUnitKG.Size = New System.Drawing.Size(110, 17)
        Me.lblUnitKG.TabIndex = 4
        Me.lblUnitKG.Text = "Unit KG : "
        '
        'lblFemaleMatch
        '
        Me.lblFemaleMatch.Location = New System.Drawing.Point(12, 110)
        Me.lblFemaleMatch.Name = "lblFemaleMatch"
        Me.lblFemaleMatch.Size = New System.Drawing.Size(110, 17)
        Me.lblFemaleMatch.TabIndex = 5
        Me.lblFemaleMatch.Text = "Female Match : "
        '
        'lblRejects
        '
        Me.lblRejects.Location = New System.Drawing.Point(12, 133)
        Me.lblRejects.Name = "lblRejects"
        Me.lblRejects.Size = New System.Drawing.Size(110, 17)
        Me.lblRejects.TabIndex = 6
        Me.lblRejects.Text = "Rehects : "
        '
        'txtFishSpeciesID
        '
        Me.txtFishSpeciesID.Location = New System.Drawing.Point(128, 9)
        Me.txtFishSpeciesID.Name = "txtFishSpeciesID"
        Me.txtFishSpeciesID.Size = New System.Drawing.Size(84, 20)
        Me.txtFishSpeciesID.TabIndex = 7
        '
        'txtFishSpeciesCommonName
        '
        Me.txtFishSpeciesCommonName.Location = New System.Drawing.Point(128, 35)
        Me.txtFishSpeciesCommonName.Name = "txtFishSpeciesCommonName"
        Me.txtFishSpeciesCommonName.Size = New System.Drawing.Size(184, 20)
        Me.txtFishSpeciesCommonName.TabIndex = 8
        '
        'txtFishSpeciesName
        '
        Me.txtFishSpeciesName.Location = New System.Drawing.Point(128, 61)
        Me.txtFishSpeciesName.Name = "txtFishSpeciesName"
        Me.txtFishSpeciesName.Size = New System.Drawing.Size(184, 20)
        Me.txtFishSpeciesName.TabIndex = 9
        '
        'chkUnitKG
        '
        Me.chkUnitKG.AutoSize = True
        Me.chkUnitKG.Location = New System.Drawing.Point(128, 87)
        Me.chkUnitKG.Name = "chkUnitKG"
        Me.chkUnitKG.Size = New System.Drawing.Size(15, 14)
        Me.chkUnitKG.TabIndex = 10
        Me.chkUnitKG.UseVisualStyleBackColor = True
        '
        'txtFemaleMatch
        '
        Me.txtFemaleMatch.Location = New System.Drawing.Point(128, 107)
        Me.txtFemaleMatch.Name = "txtFemaleMatch"
        Me.txtFemaleMatch.Size = New System.Drawing.Size(133, 20)
        Me.txtFemaleMatch.TabIndex = 11
        '
        'chkRejects
        '
        Me.chkRejects.AutoSize = True
        Me.chkRejects.Location = New System.Drawing.Point(128, 133)
        Me.chkRejects.Name = "chkRejects"
        Me.chkRejects.Size = New System.Drawing.Size(15, 14)
        Me.chkRejects.TabIndex = 12
        Me.chkRejects.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        Appearance13.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.btnClose.Appearance = Appearance13
        Me.btnClose.Location = New System.Drawing.Point(738, 9)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 20
        '
        'btnPrintListing
        '
        Me.btnPrintListing.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrintListing.Location = New System.Drawing.Point(433, 12)
        Me.btnPrintListing.Name = "btnPrintListing"
        Me.btnPrintListing.Size = New System.Drawing.Size(120, 40)
        Me.btnPrintListing.TabIndex = 21
        Me.btnPrintListing.Text = "Print Listing"
        '
        'btnDeleteRecord
        '
        Me.btnDeleteRecord.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDeleteRecord.Location = New System.Drawing.Point(615, 107)
        Me.btnDeleteRecord.Name = "btnDeleteRecord"
        Me.btnDeleteRecord.Size = New System.Drawing.Size(120, 35)
        Me.btnDeleteRecord.TabIndex = 23
        Me.btnDeleteRecord.Text = "Delete Record"
        '
        'btnAddRecord
        '
        Me.btnAddRecord.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAddRecord.Location = New System.Drawing.Point(433, 107)
        Me.btnAddRecord.Name = "btnAddRecord"
        Me.btnAddRecord.Size = New System.Drawing.Size(120, 35)
        Me.btnAddRecord.TabIndex = 22
        Me.btnAddRecord.Text = "Add Record"
        '
        'grsRecordSelectorBinListing
        '
        Me.grsRecordSelectorBinListing.BackColor = System.Drawing.Color.White
        Me.grsRecordSelectorBinListing.Location = New System.Drawing.Point(12, 540)
        Me.grsRecordSelectorBinListing.Name = "grsRecordSelectorBinListing"
        Me.grsRecordSelectorBinListing.ShowCount = True
        Me.grsRecordSelectorBinListing.Size = New System.Drawing.Size(766, 30)
        Me.grsRecordSelectorBinListing.TabIndex = 73
        '
        'frmFishSpecie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 582)
        Me.Controls.Add(Me.grsRecordSelectorBinListing)
        Me.Controls.Add(Me.btnDeleteRecord)
        Me.Controls.Add(Me.btnAddRecord)
        Me.Controls.Add(Me.btnPrintListing)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.chkRejects)
        Me.Controls.Add(Me.txtFemaleMatch)
        Me.Controls.Add(Me.chkUnitKG)
        Me.Controls.Add(Me.txtFishSpeciesName)
        Me.Controls.Add(Me.txtFishSpeciesCommonName)
        Me.Controls.Add(Me.txtFishSpeciesID)
        Me.Controls.Add(Me.lblRejects)
        Me.Controls.Add(Me.lblFemaleMatch)
        Me.Controls.Add(Me.lblUnitKG)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblCommonName)
        Me.Controls.Add(Me.lblFishSpeciesID)
        Me.Controls.Add(Me.ugFishSpecies)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFishSpecie"
        Me.Text = "Fish Species"
        CType(Me.ugFishSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ugFishSpecies As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblFishSpeciesID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCommonName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblUnitKG As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblFemaleMatch As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblRejects As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtFishSpeciesID As System.Windows.Forms.TextBox
    Friend WithEvents txtFishSpeciesCommonName As System.Windows.Forms.TextBox
    Friend WithEvents txtFishSpeciesName As System.Windows.Forms.TextBox
    Friend WithEvents chkUnitKG As System.Windows.Forms.CheckBox
    Friend WithEvents txtFemaleMatch As System.Windows.Forms.TextBox
    Friend WithEvents chkRejects As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintListing As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDeleteRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAddRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents grsRecordSelectorBinListing As GridRecordSelector
End Class
