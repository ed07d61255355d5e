<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDestination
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
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDestination))
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lblDestinationID = New Infragistics.Win.Misc.UltraLabel()
        Me.txtDestinationID = New System.Windows.Forms.TextBox()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtDestinationName = New System.Windows.Forms.TextBox()
        Me.lblLocal = New Infragistics.Win.Misc.UltraLabel()
        Me.chkLocal = New System.Windows.Forms.CheckBox()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.chkStock = New System.Windows.Forms.CheckBox()
        Me.lblLocalYesNo = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnDeleteRecord = New Infragistics.Win.Misc.UltraButton()
        Me.btnAddRecord = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintListing = New Infragistics.Win.Misc.UltraButton()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.ugDestinations = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.txtWeightResolution = New System.Windows.Forms.TextBox()
        Me.lblResolution = New Infragistics.Win.Misc.UltraLabel()
        Me.grsRecordSelector = New Seafood_Management_System.GridRecordSelector()
        CType(Me.ugDestinations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDestinationID
        '
        Me.lblDestinationID.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblDestinationID.Appearance = Appearance1
        Me.lblDestinationID.Location = New System.Drawing.Point(35, 55)
        Me.lblDestinationID.Name = "lblDestinationID"
        Me.lblDestinationID.Size = New System.Drawing.Size(85, 20)
        Me.lblDestinationID.TabIndex = 0
        Me.lblDestinationID.Text = "Destination ID :"
        '
        'txtDestinationID
        '
        Me.txtDestinationID.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtDestinationID.Enabled = False
        Me.txtDestinationID.Location = New System.Drawing.Point(126, 55)
        Me.txtDestinationID.Name = "txtDestinationID"
        Me.txtDestinationID.Size = New System.Drawing.Size(100, 20)
        Me.txtDestinationID.TabIndex = 4
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance2
        Me.UltraLabel1.Location = New System.Drawing.Point(35, 81)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(85, 20)
        Me.UltraLabel1.TabIndex = 5
        Me.UltraLabel1.Text = "Destination :"
        '
        'txtDestinationName
        '
        Me.txtDestinationName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtDestinationName.Location = New System.Drawing.Point(126, 81)
        Me.txtDestinationName.Name = "txtDestinationName"
        Me.txtDestinationName.Size = New System.Drawing.Size(197, 20)
        Me.txtDestinationName.TabIndex = 6
        '
        'lblLocal
        '
        Me.lblLocal.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.TextVAlignAsString = "Middle"
        Me.lblLocal.Appearance = Appearance3
        Me.lblLocal.Location = New System.Drawing.Point(35, 107)
        Me.lblLocal.Name = "lblLocal"
        Me.lblLocal.Size = New System.Drawing.Size(85, 20)
        Me.lblLocal.TabIndex = 7
        Me.lblLocal.Text = "Local :"
        '
        'chkLocal
        '
        Me.chkLocal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkLocal.AutoSize = True
        Me.chkLocal.Checked = True
        Me.chkLocal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLocal.Location = New System.Drawing.Point(126, 110)
        Me.chkLocal.Name = "chkLocal"
        Me.chkLocal.Size = New System.Drawing.Size(15, 14)
        Me.chkLocal.TabIndex = 8
        Me.chkLocal.UseVisualStyleBackColor = True
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance4.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance4
        Me.UltraLabel2.Location = New System.Drawing.Point(35, 133)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(85, 20)
        Me.UltraLabel2.TabIndex = 9
        Me.UltraLabel2.Text = "Stock :"
        '
        'chkStock
        '
        Me.chkStock.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkStock.AutoSize = True
        Me.chkStock.Checked = True
        Me.chkStock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStock.Location = New System.Drawing.Point(126, 136)
        Me.chkStock.Name = "chkStock"
        Me.chkStock.Size = New System.Drawing.Size(15, 14)
        Me.chkStock.TabIndex = 10
        Me.chkStock.UseVisualStyleBackColor = True
        '
        'lblLocalYesNo
        '
        Me.lblLocalYesNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance5.TextVAlignAsString = "Top"
        Me.lblLocalYesNo.Appearance = Appearance5
        Me.lblLocalYesNo.Location = New System.Drawing.Point(35, 194)
        Me.lblLocalYesNo.Name = "lblLocalYesNo"
        Me.lblLocalYesNo.Size = New System.Drawing.Size(288, 56)
        Me.lblLocalYesNo.TabIndex = 11
        Me.lblLocalYesNo.Text = "Local Yes/No - Destination that are marked as local will generate a prefix L in t" & _
    "he serial No of the bin. Destination that are not marked as local will generate " & _
    "a prefix E in the serial No of the bin."
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance6.TextVAlignAsString = "Top"
        Me.UltraLabel3.Appearance = Appearance6
        Me.UltraLabel3.Location = New System.Drawing.Point(35, 256)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(288, 56)
        Me.UltraLabel3.TabIndex = 12
        Me.UltraLabel3.Text = "Stock Yes/No - Destination that are marked as stock will be sent into stock, and l" & _
    "ater can be pulled out of stock."
        '
        'btnDeleteRecord
        '
        Me.btnDeleteRecord.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDeleteRecord.Location = New System.Drawing.Point(189, 364)
        Me.btnDeleteRecord.Name = "btnDeleteRecord"
        Me.btnDeleteRecord.Size = New System.Drawing.Size(120, 35)
        Me.btnDeleteRecord.TabIndex = 14
        Me.btnDeleteRecord.Text = "Delete Record"
        '
        'btnAddRecord
        '
        Me.btnAddRecord.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAddRecord.Location = New System.Drawing.Point(33, 364)
        Me.btnAddRecord.Name = "btnAddRecord"
        Me.btnAddRecord.Size = New System.Drawing.Size(120, 35)
        Me.btnAddRecord.TabIndex = 13
        Me.btnAddRecord.Text = "Add Record"
        '
        'btnPrintListing
        '
        Me.btnPrintListing.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrintListing.Location = New System.Drawing.Point(359, 9)
        Me.btnPrintListing.Name = "btnPrintListing"
        Me.btnPrintListing.Size = New System.Drawing.Size(120, 40)
        Me.btnPrintListing.TabIndex = 18
        Me.btnPrintListing.Text = "Print Listing"
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance46.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        Appearance46.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.btnClose.Appearance = Appearance46
        Me.btnClose.Location = New System.Drawing.Point(704, 9)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 19
        '
        'ugDestinations
        '
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugDestinations.DisplayLayout.Appearance = Appearance7
        Me.ugDestinations.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugDestinations.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.BorderColor = System.Drawing.SystemColors.Window
        Me.ugDestinations.DisplayLayout.GroupByBox.Appearance = Appearance8
        Appearance9.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugDestinations.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance9
        Me.ugDestinations.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance10.BackColor2 = System.Drawing.SystemColors.Control
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance10.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugDestinations.DisplayLayout.GroupByBox.PromptAppearance = Appearance10
        Me.ugDestinations.DisplayLayout.MaxColScrollRegions = 1
        Me.ugDestinations.DisplayLayout.MaxRowScrollRegions = 1
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugDestinations.DisplayLayout.Override.ActiveCellAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.SystemColors.Highlight
        Appearance12.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugDestinations.DisplayLayout.Override.ActiveRowAppearance = Appearance12
        Me.ugDestinations.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugDestinations.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Me.ugDestinations.DisplayLayout.Override.CardAreaAppearance = Appearance13
        Appearance14.BorderColor = System.Drawing.Color.Silver
        Appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugDestinations.DisplayLayout.Override.CellAppearance = Appearance14
        Me.ugDestinations.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugDestinations.DisplayLayout.Override.CellPadding = 0
        Appearance15.BackColor = System.Drawing.SystemColors.Control
        Appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance15.BorderColor = System.Drawing.SystemColors.Window
        Me.ugDestinations.DisplayLayout.Override.GroupByRowAppearance = Appearance15
        Appearance16.TextHAlignAsString = "Left"
        Me.ugDestinations.DisplayLayout.Override.HeaderAppearance = Appearance16
        Me.ugDestinations.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugDestinations.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.BorderColor = System.Drawing.Color.Silver
        Me.ugDestinations.DisplayLayout.Override.RowAppearance = Appearance17
        Me.ugDestinations.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance18.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugDestinations.DisplayLayout.Override.TemplateAddRowAppearance = Appearance18
        Me.ugDestinations.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugDestinations.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugDestinations.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugDestinations.Location = New System.Drawing.Point(359, 55)
        Me.ugDestinations.Name = "ugDestinations"
        Me.ugDestinations.Size = New System.Drawing.Size(385, 308)
        Me.ugDestinations.TabIndex = 20
        Me.ugDestinations.Text = "UltraGrid1"
        '
        'txtWeightResolution
        '
        Me.txtWeightResolution.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtWeightResolution.Location = New System.Drawing.Point(126, 159)
        Me.txtWeightResolution.Name = "txtWeightResolution"
        Me.txtWeightResolution.Size = New System.Drawing.Size(100, 20)
        Me.txtWeightResolution.TabIndex = 22
        '
        'lblResolution
        '
        Me.lblResolution.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance19.TextVAlignAsString = "Middle"
        Me.lblResolution.Appearance = Appearance19
        Me.lblResolution.Location = New System.Drawing.Point(35, 159)
        Me.lblResolution.Name = "lblResolution"
        Me.lblResolution.Size = New System.Drawing.Size(85, 20)
        Me.lblResolution.TabIndex = 21
        Me.lblResolution.Text = "Resolution :"
        '
        'grsRecordSelector
        '
        Me.grsRecordSelector.BackColor = System.Drawing.Color.White
        Me.grsRecordSelector.Location = New System.Drawing.Point(359, 369)
        Me.grsRecordSelector.Name = "grsRecordSelector"
        Me.grsRecordSelector.ShowCount = True
        Me.grsRecordSelector.Size = New System.Drawing.Size(385, 30)
        Me.grsRecordSelector.TabIndex = 23
        '
        'frmDestination
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 410)
        Me.Controls.Add(Me.grsRecordSelector)
        Me.Controls.Add(Me.txtWeightResolution)
        Me.Controls.Add(Me.lblResolution)
        Me.Controls.Add(Me.ugDestinations)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrintListing)
        Me.Controls.Add(Me.btnDeleteRecord)
        Me.Controls.Add(Me.btnAddRecord)
        Me.Controls.Add(Me.UltraLabel3)
        Me.Controls.Add(Me.lblLocalYesNo)
        Me.Controls.Add(Me.chkStock)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.chkLocal)
        Me.Controls.Add(Me.lblLocal)
        Me.Controls.Add(Me.txtDestinationName)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.txtDestinationID)
        Me.Controls.Add(Me.lblDestinationID)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDestination"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Destinations"
        CType(Me.ugDestinations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDestinationID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtDestinationID As System.Windows.Forms.TextBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtDestinationName As System.Windows.Forms.TextBox
    Friend WithEvents lblLocal As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkLocal As System.Windows.Forms.CheckBox
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkStock As System.Windows.Forms.CheckBox
    Friend WithEvents lblLocalYesNo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnDeleteRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAddRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintListing As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ugDestinations As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents txtWeightResolution As System.Windows.Forms.TextBox
    Friend WithEvents lblResolution As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugGridNav As ucGridNavigation
    Friend WithEvents grsRecordSelector As GridRecordSelector
End Class
