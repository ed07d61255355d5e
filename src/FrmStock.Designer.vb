<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStock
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
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStock))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnMemo = New Infragistics.Win.Misc.UltraButton()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.lblDestinationLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.txtDestination = New System.Windows.Forms.TextBox()
        Me.UltraCombo1 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblDestinationIDLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.btnMoveStock = New Infragistics.Win.Misc.UltraButton()
        Me.btnDestinationMarkedReport = New Infragistics.Win.Misc.UltraButton()
        Me.btnStockSummerisedCount = New Infragistics.Win.Misc.UltraButton()
        Me.btnStockSummerised = New Infragistics.Win.Misc.UltraButton()
        Me.btnStockReport = New Infragistics.Win.Misc.UltraButton()
        Me.btnViewMarked = New Infragistics.Win.Misc.UltraButton()
        Me.btnUnMarkAll = New Infragistics.Win.Misc.UltraButton()
        Me.btnMarkAll = New Infragistics.Win.Misc.UltraButton()
        Me.lblStockSheetBinDetailsSubformLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.gbBinsFilter = New System.Windows.Forms.GroupBox()
        Me.chkSplit = New System.Windows.Forms.CheckBox()
        Me.lblSplitLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.chkMix = New System.Windows.Forms.CheckBox()
        Me.cmbDestination2 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbProduct = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbSpecies = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnDateRange = New Infragistics.Win.Misc.UltraButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.btnRemoveFilter = New Infragistics.Win.Misc.UltraButton()
        Me.btnApplyFilter = New Infragistics.Win.Misc.UltraButton()
        Me.lblMixLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestinationLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProductLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblFishSpeciesLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblEndDateLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblStartDateLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.FrmStockSheetBinSubform1 = New Seafood_Management_System.frmStockSheetBinSubform()
        Me.FrmStockSheetBinDetailsSubform1 = New Seafood_Management_System.frmStockSheetBinDetailsSubform()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraCombo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBinsFilter.SuspendLayout()
        CType(Me.cmbDestination2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(261, 40)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnMemo
        '
        Me.btnMemo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMemo.Location = New System.Drawing.Point(795, 12)
        Me.btnMemo.Name = "btnMemo"
        Me.btnMemo.Size = New System.Drawing.Size(40, 40)
        Me.btnMemo.TabIndex = 37
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClose.Location = New System.Drawing.Point(841, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 36
        '
        'lblDestinationLabel
        '
        Me.lblDestinationLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.ForeColor = System.Drawing.Color.White
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblDestinationLabel.Appearance = Appearance1
        Me.lblDestinationLabel.Location = New System.Drawing.Point(642, 12)
        Me.lblDestinationLabel.Name = "lblDestinationLabel"
        Me.lblDestinationLabel.Size = New System.Drawing.Size(147, 15)
        Me.lblDestinationLabel.TabIndex = 38
        Me.lblDestinationLabel.Text = "Destination"
        '
        'txtDestination
        '
        Me.txtDestination.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtDestination.Location = New System.Drawing.Point(642, 30)
        Me.txtDestination.Multiline = True
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Size = New System.Drawing.Size(147, 22)
        Me.txtDestination.TabIndex = 39
        '
        'UltraCombo1
        '
        Me.UltraCombo1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.BackColor = System.Drawing.SystemColors.Window
        Appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraCombo1.DisplayLayout.Appearance = Appearance2
        Me.UltraCombo1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraCombo1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance3.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraCombo1.DisplayLayout.GroupByBox.Appearance = Appearance3
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraCombo1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance4
        Me.UltraCombo1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance5.BackColor2 = System.Drawing.SystemColors.Control
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraCombo1.DisplayLayout.GroupByBox.PromptAppearance = Appearance5
        Me.UltraCombo1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraCombo1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Appearance6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraCombo1.DisplayLayout.Override.ActiveCellAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.SystemColors.Highlight
        Appearance7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraCombo1.DisplayLayout.Override.ActiveRowAppearance = Appearance7
        Me.UltraCombo1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraCombo1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Me.UltraCombo1.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance9.BorderColor = System.Drawing.Color.Silver
        Appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraCombo1.DisplayLayout.Override.CellAppearance = Appearance9
        Me.UltraCombo1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraCombo1.DisplayLayout.Override.CellPadding = 0
        Appearance10.BackColor = System.Drawing.SystemColors.Control
        Appearance10.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance10.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance10.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraCombo1.DisplayLayout.Override.GroupByRowAppearance = Appearance10
        Appearance11.TextHAlignAsString = "Left"
        Me.UltraCombo1.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.UltraCombo1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraCombo1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Me.UltraCombo1.DisplayLayout.Override.RowAppearance = Appearance12
        Me.UltraCombo1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance13.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraCombo1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance13
        Me.UltraCombo1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraCombo1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraCombo1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraCombo1.Location = New System.Drawing.Point(576, 30)
        Me.UltraCombo1.Name = "UltraCombo1"
        Me.UltraCombo1.Size = New System.Drawing.Size(60, 22)
        Me.UltraCombo1.TabIndex = 40
        '
        'lblDestinationIDLabel
        '
        Me.lblDestinationIDLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance14.ForeColor = System.Drawing.Color.White
        Appearance14.TextVAlignAsString = "Middle"
        Me.lblDestinationIDLabel.Appearance = Appearance14
        Me.lblDestinationIDLabel.Location = New System.Drawing.Point(576, 12)
        Me.lblDestinationIDLabel.Name = "lblDestinationIDLabel"
        Me.lblDestinationIDLabel.Size = New System.Drawing.Size(60, 15)
        Me.lblDestinationIDLabel.TabIndex = 41
        Me.lblDestinationIDLabel.Text = "Dest.ID"
        '
        'btnMoveStock
        '
        Me.btnMoveStock.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMoveStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveStock.Location = New System.Drawing.Point(435, 12)
        Me.btnMoveStock.Name = "btnMoveStock"
        Me.btnMoveStock.Size = New System.Drawing.Size(135, 40)
        Me.btnMoveStock.TabIndex = 42
        Me.btnMoveStock.Text = "Move Stock to Destination >>"
        '
        'btnDestinationMarkedReport
        '
        Me.btnDestinationMarkedReport.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDestinationMarkedReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDestinationMarkedReport.Location = New System.Drawing.Point(279, 12)
        Me.btnDestinationMarkedReport.Name = "btnDestinationMarkedReport"
        Me.btnDestinationMarkedReport.Size = New System.Drawing.Size(135, 40)
        Me.btnDestinationMarkedReport.TabIndex = 43
        Me.btnDestinationMarkedReport.Text = "Destination Percentage  Report - Marked Bins"
        '
        'btnStockSummerisedCount
        '
        Me.btnStockSummerisedCount.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStockSummerisedCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockSummerisedCount.Location = New System.Drawing.Point(12, 58)
        Me.btnStockSummerisedCount.Name = "btnStockSummerisedCount"
        Me.btnStockSummerisedCount.Size = New System.Drawing.Size(135, 40)
        Me.btnStockSummerisedCount.TabIndex = 44
        Me.btnStockSummerisedCount.Text = "Stock Report - Summerised Per Count"
        '
        'btnStockSummerised
        '
        Me.btnStockSummerised.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStockSummerised.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockSummerised.Location = New System.Drawing.Point(153, 58)
        Me.btnStockSummerised.Name = "btnStockSummerised"
        Me.btnStockSummerised.Size = New System.Drawing.Size(90, 40)
        Me.btnStockSummerised.TabIndex = 45
        Me.btnStockSummerised.Text = "Stock Report - Summerised"
        '
        'btnStockReport
        '
        Me.btnStockReport.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStockReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockReport.Location = New System.Drawing.Point(249, 58)
        Me.btnStockReport.Name = "btnStockReport"
        Me.btnStockReport.Size = New System.Drawing.Size(90, 40)
        Me.btnStockReport.TabIndex = 46
        Me.btnStockReport.Text = "Stock Report - Detailed"
        '
        'btnViewMarked
        '
        Me.btnViewMarked.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnViewMarked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewMarked.Location = New System.Drawing.Point(370, 58)
        Me.btnViewMarked.Name = "btnViewMarked"
        Me.btnViewMarked.Size = New System.Drawing.Size(90, 40)
        Me.btnViewMarked.TabIndex = 47
        Me.btnViewMarked.Text = "View Marked"
        '
        'btnUnMarkAll
        '
        Me.btnUnMarkAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUnMarkAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnMarkAll.Location = New System.Drawing.Point(466, 58)
        Me.btnUnMarkAll.Name = "btnUnMarkAll"
        Me.btnUnMarkAll.Size = New System.Drawing.Size(90, 40)
        Me.btnUnMarkAll.TabIndex = 48
        Me.btnUnMarkAll.Text = "UnMark All"
        '
        'btnMarkAll
        '
        Me.btnMarkAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMarkAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarkAll.Location = New System.Drawing.Point(562, 58)
        Me.btnMarkAll.Name = "btnMarkAll"
        Me.btnMarkAll.Size = New System.Drawing.Size(90, 40)
        Me.btnMarkAll.TabIndex = 49
        Me.btnMarkAll.Text = "Mark All"
        '
        'lblStockSheetBinDetailsSubformLabel
        '
        Me.lblStockSheetBinDetailsSubformLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance15.ForeColor = System.Drawing.Color.White
        Appearance15.TextVAlignAsString = "Middle"
        Me.lblStockSheetBinDetailsSubformLabel.Appearance = Appearance15
        Me.lblStockSheetBinDetailsSubformLabel.Location = New System.Drawing.Point(658, 83)
        Me.lblStockSheetBinDetailsSubformLabel.Name = "lblStockSheetBinDetailsSubformLabel"
        Me.lblStockSheetBinDetailsSubformLabel.Size = New System.Drawing.Size(152, 15)
        Me.lblStockSheetBinDetailsSubformLabel.TabIndex = 50
        Me.lblStockSheetBinDetailsSubformLabel.Text = "Bin Details"
        '
        'gbBinsFilter
        '
        Me.gbBinsFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gbBinsFilter.Controls.Add(Me.chkSplit)
        Me.gbBinsFilter.Controls.Add(Me.lblSplitLabel)
        Me.gbBinsFilter.Controls.Add(Me.chkMix)
        Me.gbBinsFilter.Controls.Add(Me.cmbDestination2)
        Me.gbBinsFilter.Controls.Add(Me.cmbProduct)
        Me.gbBinsFilter.Controls.Add(Me.cmbSpecies)
        Me.gbBinsFilter.Controls.Add(Me.btnDateRange)
        Me.gbBinsFilter.Controls.Add(Me.TextBox2)
        Me.gbBinsFilter.Controls.Add(Me.txtStartDate)
        Me.gbBinsFilter.Controls.Add(Me.btnRemoveFilter)
        Me.gbBinsFilter.Controls.Add(Me.btnApplyFilter)
        Me.gbBinsFilter.Controls.Add(Me.lblMixLabel)
        Me.gbBinsFilter.Controls.Add(Me.lblDestinationLabel2)
        Me.gbBinsFilter.Controls.Add(Me.lblProductLabel)
        Me.gbBinsFilter.Controls.Add(Me.lblFishSpeciesLabel)
        Me.gbBinsFilter.Controls.Add(Me.lblEndDateLabel)
        Me.gbBinsFilter.Controls.Add(Me.lblStartDateLabel)
        Me.gbBinsFilter.ForeColor = System.Drawing.Color.White
        Me.gbBinsFilter.Location = New System.Drawing.Point(658, 286)
        Me.gbBinsFilter.Name = "gbBinsFilter"
        Me.gbBinsFilter.Size = New System.Drawing.Size(223, 213)
        Me.gbBinsFilter.TabIndex = 51
        Me.gbBinsFilter.TabStop = False
        Me.gbBinsFilter.Text = "Bins Filter"
        '
        'chkSplit
        '
        Me.chkSplit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkSplit.AutoSize = True
        Me.chkSplit.Checked = True
        Me.chkSplit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSplit.Location = New System.Drawing.Point(183, 156)
        Me.chkSplit.Name = "chkSplit"
        Me.chkSplit.Size = New System.Drawing.Size(15, 14)
        Me.chkSplit.TabIndex = 65
        Me.chkSplit.UseVisualStyleBackColor = True
        '
        'lblSplitLabel
        '
        Me.lblSplitLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance16.ForeColor = System.Drawing.Color.White
        Appearance16.TextVAlignAsString = "Middle"
        Me.lblSplitLabel.Appearance = Appearance16
        Me.lblSplitLabel.Location = New System.Drawing.Point(106, 153)
        Me.lblSplitLabel.Name = "lblSplitLabel"
        Me.lblSplitLabel.Size = New System.Drawing.Size(71, 20)
        Me.lblSplitLabel.TabIndex = 64
        Me.lblSplitLabel.Text = "Split"
        '
        'chkMix
        '
        Me.chkMix.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkMix.AutoSize = True
        Me.chkMix.Checked = True
        Me.chkMix.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMix.Location = New System.Drawing.Point(83, 156)
        Me.chkMix.Name = "chkMix"
        Me.chkMix.Size = New System.Drawing.Size(15, 14)
        Me.chkMix.TabIndex = 63
        Me.chkMix.UseVisualStyleBackColor = True
        '
        'cmbDestination2
        '
        Me.cmbDestination2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbDestination2.DisplayLayout.Appearance = Appearance17
        Me.cmbDestination2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbDestination2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance18.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance18.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDestination2.DisplayLayout.GroupByBox.Appearance = Appearance18
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDestination2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance19
        Me.cmbDestination2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance20.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance20.BackColor2 = System.Drawing.SystemColors.Control
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance20.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDestination2.DisplayLayout.GroupByBox.PromptAppearance = Appearance20
        Me.cmbDestination2.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbDestination2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance21.BackColor = System.Drawing.SystemColors.Window
        Appearance21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbDestination2.DisplayLayout.Override.ActiveCellAppearance = Appearance21
        Appearance22.BackColor = System.Drawing.SystemColors.Highlight
        Appearance22.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbDestination2.DisplayLayout.Override.ActiveRowAppearance = Appearance22
        Me.cmbDestination2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbDestination2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDestination2.DisplayLayout.Override.CardAreaAppearance = Appearance23
        Appearance24.BorderColor = System.Drawing.Color.Silver
        Appearance24.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbDestination2.DisplayLayout.Override.CellAppearance = Appearance24
        Me.cmbDestination2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbDestination2.DisplayLayout.Override.CellPadding = 0
        Appearance25.BackColor = System.Drawing.SystemColors.Control
        Appearance25.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance25.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance25.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDestination2.DisplayLayout.Override.GroupByRowAppearance = Appearance25
        Appearance26.TextHAlignAsString = "Left"
        Me.cmbDestination2.DisplayLayout.Override.HeaderAppearance = Appearance26
        Me.cmbDestination2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbDestination2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance27.BackColor = System.Drawing.SystemColors.Window
        Appearance27.BorderColor = System.Drawing.Color.Silver
        Me.cmbDestination2.DisplayLayout.Override.RowAppearance = Appearance27
        Me.cmbDestination2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance28.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbDestination2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance28
        Me.cmbDestination2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbDestination2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbDestination2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbDestination2.Location = New System.Drawing.Point(83, 123)
        Me.cmbDestination2.Name = "cmbDestination2"
        Me.cmbDestination2.Size = New System.Drawing.Size(134, 22)
        Me.cmbDestination2.TabIndex = 62
        '
        'cmbProduct
        '
        Me.cmbProduct.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Appearance29.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbProduct.DisplayLayout.Appearance = Appearance29
        Me.cmbProduct.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbProduct.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance30.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance30.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance30.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbProduct.DisplayLayout.GroupByBox.Appearance = Appearance30
        Appearance31.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbProduct.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance31
        Me.cmbProduct.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance32.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance32.BackColor2 = System.Drawing.SystemColors.Control
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance32.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbProduct.DisplayLayout.GroupByBox.PromptAppearance = Appearance32
        Me.cmbProduct.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbProduct.DisplayLayout.MaxRowScrollRegions = 1
        Appearance33.BackColor = System.Drawing.SystemColors.Window
        Appearance33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbProduct.DisplayLayout.Override.ActiveCellAppearance = Appearance33
        Appearance34.BackColor = System.Drawing.SystemColors.Highlight
        Appearance34.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbProduct.DisplayLayout.Override.ActiveRowAppearance = Appearance34
        Me.cmbProduct.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbProduct.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Me.cmbProduct.DisplayLayout.Override.CardAreaAppearance = Appearance35
        Appearance36.BorderColor = System.Drawing.Color.Silver
        Appearance36.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbProduct.DisplayLayout.Override.CellAppearance = Appearance36
        Me.cmbProduct.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbProduct.DisplayLayout.Override.CellPadding = 0
        Appearance37.BackColor = System.Drawing.SystemColors.Control
        Appearance37.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance37.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance37.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbProduct.DisplayLayout.Override.GroupByRowAppearance = Appearance37
        Appearance38.TextHAlignAsString = "Left"
        Me.cmbProduct.DisplayLayout.Override.HeaderAppearance = Appearance38
        Me.cmbProduct.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbProduct.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.BorderColor = System.Drawing.Color.Silver
        Me.cmbProduct.DisplayLayout.Override.RowAppearance = Appearance39
        Me.cmbProduct.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance40.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbProduct.DisplayLayout.Override.TemplateAddRowAppearance = Appearance40
        Me.cmbProduct.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbProduct.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbProduct.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbProduct.Location = New System.Drawing.Point(83, 97)
        Me.cmbProduct.Name = "cmbProduct"
        Me.cmbProduct.Size = New System.Drawing.Size(134, 22)
        Me.cmbProduct.TabIndex = 61
        '
        'cmbSpecies
        '
        Me.cmbSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance41.BackColor = System.Drawing.SystemColors.Window
        Appearance41.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbSpecies.DisplayLayout.Appearance = Appearance41
        Me.cmbSpecies.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbSpecies.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance42.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance42.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance42.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbSpecies.DisplayLayout.GroupByBox.Appearance = Appearance42
        Appearance43.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbSpecies.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance43
        Me.cmbSpecies.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance44.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance44.BackColor2 = System.Drawing.SystemColors.Control
        Appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance44.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbSpecies.DisplayLayout.GroupByBox.PromptAppearance = Appearance44
        Me.cmbSpecies.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbSpecies.DisplayLayout.MaxRowScrollRegions = 1
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Appearance45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbSpecies.DisplayLayout.Override.ActiveCellAppearance = Appearance45
        Appearance46.BackColor = System.Drawing.SystemColors.Highlight
        Appearance46.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbSpecies.DisplayLayout.Override.ActiveRowAppearance = Appearance46
        Me.cmbSpecies.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbSpecies.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance47.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSpecies.DisplayLayout.Override.CardAreaAppearance = Appearance47
        Appearance48.BorderColor = System.Drawing.Color.Silver
        Appearance48.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbSpecies.DisplayLayout.Override.CellAppearance = Appearance48
        Me.cmbSpecies.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbSpecies.DisplayLayout.Override.CellPadding = 0
        Appearance49.BackColor = System.Drawing.SystemColors.Control
        Appearance49.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance49.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance49.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbSpecies.DisplayLayout.Override.GroupByRowAppearance = Appearance49
        Appearance50.TextHAlignAsString = "Left"
        Me.cmbSpecies.DisplayLayout.Override.HeaderAppearance = Appearance50
        Me.cmbSpecies.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbSpecies.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance51.BackColor = System.Drawing.SystemColors.Window
        Appearance51.BorderColor = System.Drawing.Color.Silver
        Me.cmbSpecies.DisplayLayout.Override.RowAppearance = Appearance51
        Me.cmbSpecies.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance52.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbSpecies.DisplayLayout.Override.TemplateAddRowAppearance = Appearance52
        Me.cmbSpecies.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbSpecies.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbSpecies.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbSpecies.Location = New System.Drawing.Point(83, 71)
        Me.cmbSpecies.Name = "cmbSpecies"
        Me.cmbSpecies.Size = New System.Drawing.Size(134, 22)
        Me.cmbSpecies.TabIndex = 52
        '
        'btnDateRange
        '
        Me.btnDateRange.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance53.ForeColor = System.Drawing.Color.Black
        Me.btnDateRange.Appearance = Appearance53
        Me.btnDateRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDateRange.Location = New System.Drawing.Point(144, 19)
        Me.btnDateRange.Name = "btnDateRange"
        Me.btnDateRange.Size = New System.Drawing.Size(73, 46)
        Me.btnDateRange.TabIndex = 60
        Me.btnDateRange.Text = "Date Range"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TextBox2.Location = New System.Drawing.Point(83, 45)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(55, 20)
        Me.TextBox2.TabIndex = 59
        '
        'txtStartDate
        '
        Me.txtStartDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtStartDate.Location = New System.Drawing.Point(83, 19)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(55, 20)
        Me.txtStartDate.TabIndex = 52
        '
        'btnRemoveFilter
        '
        Me.btnRemoveFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance54.ForeColor = System.Drawing.Color.Black
        Me.btnRemoveFilter.Appearance = Appearance54
        Me.btnRemoveFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveFilter.Location = New System.Drawing.Point(117, 177)
        Me.btnRemoveFilter.Name = "btnRemoveFilter"
        Me.btnRemoveFilter.Size = New System.Drawing.Size(100, 30)
        Me.btnRemoveFilter.TabIndex = 58
        Me.btnRemoveFilter.Text = "Remove Filter"
        '
        'btnApplyFilter
        '
        Me.btnApplyFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance55.ForeColor = System.Drawing.Color.Black
        Me.btnApplyFilter.Appearance = Appearance55
        Me.btnApplyFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyFilter.Location = New System.Drawing.Point(6, 177)
        Me.btnApplyFilter.Name = "btnApplyFilter"
        Me.btnApplyFilter.Size = New System.Drawing.Size(100, 30)
        Me.btnApplyFilter.TabIndex = 52
        Me.btnApplyFilter.Text = "Apply Filter"
        '
        'lblMixLabel
        '
        Me.lblMixLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance56.ForeColor = System.Drawing.Color.White
        Appearance56.TextVAlignAsString = "Middle"
        Me.lblMixLabel.Appearance = Appearance56
        Me.lblMixLabel.Location = New System.Drawing.Point(6, 149)
        Me.lblMixLabel.Name = "lblMixLabel"
        Me.lblMixLabel.Size = New System.Drawing.Size(71, 20)
        Me.lblMixLabel.TabIndex = 57
        Me.lblMixLabel.Text = "Mix"
        '
        'lblDestinationLabel2
        '
        Me.lblDestinationLabel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance57.ForeColor = System.Drawing.Color.White
        Appearance57.TextVAlignAsString = "Middle"
        Me.lblDestinationLabel2.Appearance = Appearance57
        Me.lblDestinationLabel2.Location = New System.Drawing.Point(6, 123)
        Me.lblDestinationLabel2.Name = "lblDestinationLabel2"
        Me.lblDestinationLabel2.Size = New System.Drawing.Size(71, 20)
        Me.lblDestinationLabel2.TabIndex = 56
        Me.lblDestinationLabel2.Text = "Destination :"
        '
        'lblProductLabel
        '
        Me.lblProductLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance58.ForeColor = System.Drawing.Color.White
        Appearance58.TextVAlignAsString = "Middle"
        Me.lblProductLabel.Appearance = Appearance58
        Me.lblProductLabel.Location = New System.Drawing.Point(6, 97)
        Me.lblProductLabel.Name = "lblProductLabel"
        Me.lblProductLabel.Size = New System.Drawing.Size(71, 20)
        Me.lblProductLabel.TabIndex = 55
        Me.lblProductLabel.Text = "Product :"
        '
        'lblFishSpeciesLabel
        '
        Me.lblFishSpeciesLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance59.ForeColor = System.Drawing.Color.White
        Appearance59.TextVAlignAsString = "Middle"
        Me.lblFishSpeciesLabel.Appearance = Appearance59
        Me.lblFishSpeciesLabel.Location = New System.Drawing.Point(6, 71)
        Me.lblFishSpeciesLabel.Name = "lblFishSpeciesLabel"
        Me.lblFishSpeciesLabel.Size = New System.Drawing.Size(82, 20)
        Me.lblFishSpeciesLabel.TabIndex = 54
        Me.lblFishSpeciesLabel.Text = "Fish Species :"
        '
        'lblEndDateLabel
        '
        Me.lblEndDateLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance60.ForeColor = System.Drawing.Color.White
        Appearance60.TextVAlignAsString = "Middle"
        Me.lblEndDateLabel.Appearance = Appearance60
        Me.lblEndDateLabel.Location = New System.Drawing.Point(6, 45)
        Me.lblEndDateLabel.Name = "lblEndDateLabel"
        Me.lblEndDateLabel.Size = New System.Drawing.Size(71, 20)
        Me.lblEndDateLabel.TabIndex = 53
        Me.lblEndDateLabel.Text = "End Date :"
        '
        'lblStartDateLabel
        '
        Me.lblStartDateLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance61.ForeColor = System.Drawing.Color.White
        Appearance61.TextVAlignAsString = "Middle"
        Me.lblStartDateLabel.Appearance = Appearance61
        Me.lblStartDateLabel.Location = New System.Drawing.Point(6, 19)
        Me.lblStartDateLabel.Name = "lblStartDateLabel"
        Me.lblStartDateLabel.Size = New System.Drawing.Size(71, 20)
        Me.lblStartDateLabel.TabIndex = 52
        Me.lblStartDateLabel.Text = "Start Date :"
        '
        'FrmStockSheetBinSubform1
        '
        Me.FrmStockSheetBinSubform1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FrmStockSheetBinSubform1.Location = New System.Drawing.Point(12, 104)
        Me.FrmStockSheetBinSubform1.Name = "FrmStockSheetBinSubform1"
        Me.FrmStockSheetBinSubform1.Size = New System.Drawing.Size(640, 395)
        Me.FrmStockSheetBinSubform1.TabIndex = 52
        '
        'FrmStockSheetBinDetailsSubform1
        '
        Me.FrmStockSheetBinDetailsSubform1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FrmStockSheetBinDetailsSubform1.Location = New System.Drawing.Point(658, 104)
        Me.FrmStockSheetBinDetailsSubform1.Name = "FrmStockSheetBinDetailsSubform1"
        Me.FrmStockSheetBinDetailsSubform1.Size = New System.Drawing.Size(223, 176)
        Me.FrmStockSheetBinDetailsSubform1.TabIndex = 53
        '
        'frmStock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(934, 511)
        Me.Controls.Add(Me.FrmStockSheetBinDetailsSubform1)
        Me.Controls.Add(Me.FrmStockSheetBinSubform1)
        Me.Controls.Add(Me.gbBinsFilter)
        Me.Controls.Add(Me.lblStockSheetBinDetailsSubformLabel)
        Me.Controls.Add(Me.btnMarkAll)
        Me.Controls.Add(Me.btnUnMarkAll)
        Me.Controls.Add(Me.btnViewMarked)
        Me.Controls.Add(Me.btnStockReport)
        Me.Controls.Add(Me.btnStockSummerised)
        Me.Controls.Add(Me.btnStockSummerisedCount)
        Me.Controls.Add(Me.btnDestinationMarkedReport)
        Me.Controls.Add(Me.btnMoveStock)
        Me.Controls.Add(Me.lblDestinationIDLabel)
        Me.Controls.Add(Me.UltraCombo1)
        Me.Controls.Add(Me.txtDestination)
        Me.Controls.Add(Me.lblDestinationLabel)
        Me.Controls.Add(Me.btnMemo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.PictureBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStock"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stock Form"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraCombo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBinsFilter.ResumeLayout(False)
        Me.gbBinsFilter.PerformLayout()
        CType(Me.cmbDestination2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnMemo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblDestinationLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtDestination As TextBox
    Friend WithEvents UltraCombo1 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblDestinationIDLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnMoveStock As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDestinationMarkedReport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnStockSummerisedCount As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnStockSummerised As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnStockReport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnViewMarked As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnUnMarkAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnMarkAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblStockSheetBinDetailsSubformLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents gbBinsFilter As GroupBox
    Friend WithEvents lblStartDateLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblEndDateLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProductLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblFishSpeciesLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestinationLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMixLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnApplyFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnRemoveFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtStartDate As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents btnDateRange As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmbDestination2 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cmbProduct As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cmbSpecies As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents chkSplit As CheckBox
    Friend WithEvents lblSplitLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkMix As CheckBox
    Friend WithEvents FrmStockSheetBinSubform1 As frmStockSheetBinSubform
    Friend WithEvents FrmStockSheetBinDetailsSubform1 As frmStockSheetBinDetailsSubform
End Class
