<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPallet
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
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPallet))
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77587 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77538 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77539 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77540 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77541 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77542 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77543 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77544 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77545 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77546 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77586 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pbTitle = New System.Windows.Forms.PictureBox()
        Me.btnMemo = New Infragistics.Win.Misc.UltraButton()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintSelectedPalletLabels = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintPalletSummerised2 = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintPalletSummerised = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintCurrentPalletBins = New Infragistics.Win.Misc.UltraButton()
        Me.btnAutomaticSelection = New Infragistics.Win.Misc.UltraButton()
        Me.gbPalletFilters = New System.Windows.Forms.GroupBox()
        Me.lblDestination = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblDestinationUpdate = New Infragistics.Win.Misc.UltraLabel()
        Me.lblStatusUpdate = New Infragistics.Win.Misc.UltraLabel()
        Me.ucDestinationUpdate = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnUpdateSelected = New Infragistics.Win.Misc.UltraButton()
        Me.ucStatusUpdate = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblDestinationUpdateLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnPrintSelectedStockDet = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintSelectedStockSumm = New Infragistics.Win.Misc.UltraButton()
        Me.btnClearSelection = New Infragistics.Win.Misc.UltraButton()
        Me.btnViewPalletBins = New Infragistics.Win.Misc.UltraButton()
        Me.lblStatusUpdateLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.btnPrint = New Infragistics.Win.Misc.UltraButton()
        Me.btnClearFilter = New Infragistics.Win.Misc.UltraButton()
        Me.btnFilter = New Infragistics.Win.Misc.UltraButton()
        Me.lblEg = New Infragistics.Win.Misc.UltraLabel()
        Me.txtSpecies = New System.Windows.Forms.TextBox()
        Me.lblStatus = New Infragistics.Win.Misc.UltraLabel()
        Me.ucSpecies = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucDestination = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucStatus = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblSpeciesLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestinationLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblStatusLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grsRecordSelector = New Seafood_Management_System.GridRecordSelector()
        Me.ugPalletListings = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.txtSelectedPallets = New System.Windows.Forms.TextBox()
        Me.lblPalletsSelectedLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRefreshPallets = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.bwBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPalletFilters.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ucDestinationUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucStatusUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ucSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ugPalletListings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbTitle
        '
        Me.pbTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbTitle.Location = New System.Drawing.Point(3, 12)
        Me.pbTitle.Name = "pbTitle"
        Me.pbTitle.Size = New System.Drawing.Size(192, 40)
        Me.pbTitle.TabIndex = 0
        Me.pbTitle.TabStop = False
        Me.pbTitle.Visible = False
        '
        'btnMemo
        '
        Me.btnMemo.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance96.Image = CType(resources.GetObject("Appearance96.Image"), Object)
        Appearance96.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance96.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnMemo.Appearance = Appearance96
        Me.btnMemo.Location = New System.Drawing.Point(786, 12)
        Me.btnMemo.Name = "btnMemo"
        Me.btnMemo.Size = New System.Drawing.Size(40, 40)
        Me.btnMemo.TabIndex = 35
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance97.Image = CType(resources.GetObject("Appearance97.Image"), Object)
        Appearance97.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance97.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnClose.Appearance = Appearance97
        Me.btnClose.Location = New System.Drawing.Point(832, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 34
        '
        'btnPrintSelectedPalletLabels
        '
        Me.btnPrintSelectedPalletLabels.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrintSelectedPalletLabels.Location = New System.Drawing.Point(670, 12)
        Me.btnPrintSelectedPalletLabels.Name = "btnPrintSelectedPalletLabels"
        Me.btnPrintSelectedPalletLabels.Size = New System.Drawing.Size(110, 40)
        Me.btnPrintSelectedPalletLabels.TabIndex = 36
        Me.btnPrintSelectedPalletLabels.Text = "Print Selected Pallet Labels"
        '
        'btnPrintPalletSummerised2
        '
        Me.btnPrintPalletSummerised2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrintPalletSummerised2.Location = New System.Drawing.Point(554, 12)
        Me.btnPrintPalletSummerised2.Name = "btnPrintPalletSummerised2"
        Me.btnPrintPalletSummerised2.Size = New System.Drawing.Size(110, 40)
        Me.btnPrintPalletSummerised2.TabIndex = 37
        Me.btnPrintPalletSummerised2.Text = "Print Pallet Summerised V2"
        '
        'btnPrintPalletSummerised
        '
        Me.btnPrintPalletSummerised.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrintPalletSummerised.Location = New System.Drawing.Point(438, 12)
        Me.btnPrintPalletSummerised.Name = "btnPrintPalletSummerised"
        Me.btnPrintPalletSummerised.Size = New System.Drawing.Size(110, 40)
        Me.btnPrintPalletSummerised.TabIndex = 38
        Me.btnPrintPalletSummerised.Text = "Print Pallet Summerised V1"
        '
        'btnPrintCurrentPalletBins
        '
        Me.btnPrintCurrentPalletBins.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrintCurrentPalletBins.Location = New System.Drawing.Point(322, 12)
        Me.btnPrintCurrentPalletBins.Name = "btnPrintCurrentPalletBins"
        Me.btnPrintCurrentPalletBins.Size = New System.Drawing.Size(110, 40)
        Me.btnPrintCurrentPalletBins.TabIndex = 39
        Me.btnPrintCurrentPalletBins.Text = "Print Current Pallet Bins"
        '
        'btnAutomaticSelection
        '
        Me.btnAutomaticSelection.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAutomaticSelection.Location = New System.Drawing.Point(198, 12)
        Me.btnAutomaticSelection.Name = "btnAutomaticSelection"
        Me.btnAutomaticSelection.Size = New System.Drawing.Size(118, 40)
        Me.btnAutomaticSelection.TabIndex = 40
        Me.btnAutomaticSelection.Text = "Automatic Selection by Request"
        '
        'gbPalletFilters
        '
        Me.gbPalletFilters.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gbPalletFilters.Controls.Add(Me.lblDestination)
        Me.gbPalletFilters.Controls.Add(Me.GroupBox2)
        Me.gbPalletFilters.Controls.Add(Me.btnPrint)
        Me.gbPalletFilters.Controls.Add(Me.btnClearFilter)
        Me.gbPalletFilters.Controls.Add(Me.btnFilter)
        Me.gbPalletFilters.Controls.Add(Me.lblEg)
        Me.gbPalletFilters.Controls.Add(Me.txtSpecies)
        Me.gbPalletFilters.Controls.Add(Me.lblStatus)
        Me.gbPalletFilters.Controls.Add(Me.ucSpecies)
        Me.gbPalletFilters.Controls.Add(Me.ucDestination)
        Me.gbPalletFilters.Controls.Add(Me.ucStatus)
        Me.gbPalletFilters.Controls.Add(Me.lblSpeciesLabel)
        Me.gbPalletFilters.Controls.Add(Me.lblDestinationLabel)
        Me.gbPalletFilters.Controls.Add(Me.lblStatusLabel)
        Me.gbPalletFilters.Controls.Add(Me.GroupBox1)
        Me.gbPalletFilters.ForeColor = System.Drawing.Color.White
        Me.gbPalletFilters.Location = New System.Drawing.Point(3, 58)
        Me.gbPalletFilters.Name = "gbPalletFilters"
        Me.gbPalletFilters.Size = New System.Drawing.Size(869, 441)
        Me.gbPalletFilters.TabIndex = 41
        Me.gbPalletFilters.TabStop = False
        Me.gbPalletFilters.Text = "Pallet Filters"
        '
        'lblDestination
        '
        Me.lblDestination.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance32.TextVAlignAsString = "Middle"
        Me.lblDestination.Appearance = Appearance32
        Me.lblDestination.Location = New System.Drawing.Point(143, 43)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(155, 23)
        Me.lblDestination.TabIndex = 54
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.Controls.Add(Me.lblDestinationUpdate)
        Me.GroupBox2.Controls.Add(Me.lblStatusUpdate)
        Me.GroupBox2.Controls.Add(Me.ucDestinationUpdate)
        Me.GroupBox2.Controls.Add(Me.btnUpdateSelected)
        Me.GroupBox2.Controls.Add(Me.ucStatusUpdate)
        Me.GroupBox2.Controls.Add(Me.lblDestinationUpdateLabel)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.lblStatusUpdateLabel)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(421, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(448, 126)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pallets Management"
        '
        'lblDestinationUpdate
        '
        Me.lblDestinationUpdate.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance41.TextVAlignAsString = "Middle"
        Me.lblDestinationUpdate.Appearance = Appearance41
        Me.lblDestinationUpdate.Location = New System.Drawing.Point(246, 42)
        Me.lblDestinationUpdate.Name = "lblDestinationUpdate"
        Me.lblDestinationUpdate.Size = New System.Drawing.Size(196, 23)
        Me.lblDestinationUpdate.TabIndex = 58
        Me.lblDestinationUpdate.Text = "..."
        '
        'lblStatusUpdate
        '
        Me.lblStatusUpdate.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance77.TextVAlignAsString = "Middle"
        Me.lblStatusUpdate.Appearance = Appearance77
        Me.lblStatusUpdate.Location = New System.Drawing.Point(246, 20)
        Me.lblStatusUpdate.Name = "lblStatusUpdate"
        Me.lblStatusUpdate.Size = New System.Drawing.Size(196, 23)
        Me.lblStatusUpdate.TabIndex = 54
        Me.lblStatusUpdate.Text = "..."
        '
        'ucDestinationUpdate
        '
        Me.ucDestinationUpdate.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance62.BackColor = System.Drawing.SystemColors.Window
        Appearance62.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucDestinationUpdate.DisplayLayout.Appearance = Appearance62
        Me.ucDestinationUpdate.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucDestinationUpdate.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance84.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance84.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance84.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance84.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestinationUpdate.DisplayLayout.GroupByBox.Appearance = Appearance84
        Appearance107.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestinationUpdate.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance107
        Me.ucDestinationUpdate.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance85.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance85.BackColor2 = System.Drawing.SystemColors.Control
        Appearance85.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance85.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestinationUpdate.DisplayLayout.GroupByBox.PromptAppearance = Appearance85
        Me.ucDestinationUpdate.DisplayLayout.MaxColScrollRegions = 1
        Me.ucDestinationUpdate.DisplayLayout.MaxRowScrollRegions = 1
        Appearance86.BackColor = System.Drawing.SystemColors.Window
        Appearance86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucDestinationUpdate.DisplayLayout.Override.ActiveCellAppearance = Appearance86
        Appearance47.BackColor = System.Drawing.SystemColors.Highlight
        Appearance47.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucDestinationUpdate.DisplayLayout.Override.ActiveRowAppearance = Appearance47
        Me.ucDestinationUpdate.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucDestinationUpdate.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Me.ucDestinationUpdate.DisplayLayout.Override.CardAreaAppearance = Appearance22
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucDestinationUpdate.DisplayLayout.Override.CellAppearance = Appearance13
        Me.ucDestinationUpdate.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucDestinationUpdate.DisplayLayout.Override.CellPadding = 0
        Appearance11.BackColor = System.Drawing.SystemColors.Control
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestinationUpdate.DisplayLayout.Override.GroupByRowAppearance = Appearance11
        Appearance15.TextHAlignAsString = "Left"
        Me.ucDestinationUpdate.DisplayLayout.Override.HeaderAppearance = Appearance15
        Me.ucDestinationUpdate.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucDestinationUpdate.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance40.BackColor = System.Drawing.SystemColors.Window
        Appearance40.BorderColor = System.Drawing.Color.Silver
        Me.ucDestinationUpdate.DisplayLayout.Override.RowAppearance = Appearance40
        Me.ucDestinationUpdate.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance74.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucDestinationUpdate.DisplayLayout.Override.TemplateAddRowAppearance = Appearance74
        Me.ucDestinationUpdate.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucDestinationUpdate.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucDestinationUpdate.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucDestinationUpdate.Location = New System.Drawing.Point(191, 43)
        Me.ucDestinationUpdate.Name = "ucDestinationUpdate"
        Me.ucDestinationUpdate.Size = New System.Drawing.Size(49, 22)
        Me.ucDestinationUpdate.TabIndex = 57
        '
        'btnUpdateSelected
        '
        Me.btnUpdateSelected.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance34.ForeColor = System.Drawing.Color.Black
        Me.btnUpdateSelected.Appearance = Appearance34
        Me.btnUpdateSelected.Location = New System.Drawing.Point(6, 19)
        Me.btnUpdateSelected.Name = "btnUpdateSelected"
        Me.btnUpdateSelected.Size = New System.Drawing.Size(100, 46)
        Me.btnUpdateSelected.TabIndex = 44
        Me.btnUpdateSelected.Text = "Update Selected"
        '
        'ucStatusUpdate
        '
        Me.ucStatusUpdate.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance72.BackColor = System.Drawing.SystemColors.Window
        Appearance72.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucStatusUpdate.DisplayLayout.Appearance = Appearance72
        Me.ucStatusUpdate.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucStatusUpdate.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance70.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance70.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance70.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance70.BorderColor = System.Drawing.SystemColors.Window
        Me.ucStatusUpdate.DisplayLayout.GroupByBox.Appearance = Appearance70
        Appearance39.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucStatusUpdate.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance39
        Me.ucStatusUpdate.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance77587.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance77587.BackColor2 = System.Drawing.SystemColors.Control
        Appearance77587.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance77587.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucStatusUpdate.DisplayLayout.GroupByBox.PromptAppearance = Appearance77587
        Me.ucStatusUpdate.DisplayLayout.MaxColScrollRegions = 1
        Me.ucStatusUpdate.DisplayLayout.MaxRowScrollRegions = 1
        Appearance77538.BackColor = System.Drawing.SystemColors.Window
        Appearance77538.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucStatusUpdate.DisplayLayout.Override.ActiveCellAppearance = Appearance77538
        Appearance77539.BackColor = System.Drawing.SystemColors.Highlight
        Appearance77539.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucStatusUpdate.DisplayLayout.Override.ActiveRowAppearance = Appearance77539
        Me.ucStatusUpdate.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucStatusUpdate.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance77540.BackColor = System.Drawing.SystemColors.Window
        Me.ucStatusUpdate.DisplayLayout.Override.CardAreaAppearance = Appearance77540
        Appearance77541.BorderColor = System.Drawing.Color.Silver
        Appearance77541.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucStatusUpdate.DisplayLayout.Override.CellAppearance = Appearance77541
        Me.ucStatusUpdate.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucStatusUpdate.DisplayLayout.Override.CellPadding = 0
        Appearance77542.BackColor = System.Drawing.SystemColors.Control
        Appearance77542.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance77542.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance77542.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance77542.BorderColor = System.Drawing.SystemColors.Window
        Me.ucStatusUpdate.DisplayLayout.Override.GroupByRowAppearance = Appearance77542
        Appearance77543.TextHAlignAsString = "Left"
        Me.ucStatusUpdate.DisplayLayout.Override.HeaderAppearance = Appearance77543
        Me.ucStatusUpdate.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucStatusUpdate.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance77544.BackColor = System.Drawing.SystemColors.Window
        Appearance77544.BorderColor = System.Drawing.Color.Silver
        Me.ucStatusUpdate.DisplayLayout.Override.RowAppearance = Appearance77544
        Me.ucStatusUpdate.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance77545.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucStatusUpdate.DisplayLayout.Override.TemplateAddRowAppearance = Appearance77545
        Me.ucStatusUpdate.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucStatusUpdate.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucStatusUpdate.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucStatusUpdate.Location = New System.Drawing.Point(191, 20)
        Me.ucStatusUpdate.Name = "ucStatusUpdate"
        Me.ucStatusUpdate.Size = New System.Drawing.Size(49, 22)
        Me.ucStatusUpdate.TabIndex = 56
        '
        'lblDestinationUpdateLabel
        '
        Me.lblDestinationUpdateLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance77546.TextVAlignAsString = "Middle"
        Me.lblDestinationUpdateLabel.Appearance = Appearance77546
        Me.lblDestinationUpdateLabel.Location = New System.Drawing.Point(112, 42)
        Me.lblDestinationUpdateLabel.Name = "lblDestinationUpdateLabel"
        Me.lblDestinationUpdateLabel.Size = New System.Drawing.Size(73, 23)
        Me.lblDestinationUpdateLabel.TabIndex = 55
        Me.lblDestinationUpdateLabel.Text = "Destination"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.btnClearSelection)
        Me.GroupBox3.Controls.Add(Me.btnViewPalletBins)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(0, 67)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(448, 59)
        Me.GroupBox3.TabIndex = 44
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox4.Controls.Add(Me.btnPrintSelectedStockDet)
        Me.GroupBox4.Controls.Add(Me.btnPrintSelectedStockSumm)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(218, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(230, 59)
        Me.GroupBox4.TabIndex = 43
        Me.GroupBox4.TabStop = False
        '
        'btnPrintSelectedStockDet
        '
        Me.btnPrintSelectedStockDet.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance43.ForeColor = System.Drawing.Color.Black
        Me.btnPrintSelectedStockDet.Appearance = Appearance43
        Me.btnPrintSelectedStockDet.Location = New System.Drawing.Point(124, 14)
        Me.btnPrintSelectedStockDet.Name = "btnPrintSelectedStockDet"
        Me.btnPrintSelectedStockDet.Size = New System.Drawing.Size(100, 38)
        Me.btnPrintSelectedStockDet.TabIndex = 45
        Me.btnPrintSelectedStockDet.Text = "Print Selected -Stock Detailed"
        '
        'btnPrintSelectedStockSumm
        '
        Me.btnPrintSelectedStockSumm.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance110.ForeColor = System.Drawing.Color.Black
        Me.btnPrintSelectedStockSumm.Appearance = Appearance110
        Me.btnPrintSelectedStockSumm.Location = New System.Drawing.Point(6, 14)
        Me.btnPrintSelectedStockSumm.Name = "btnPrintSelectedStockSumm"
        Me.btnPrintSelectedStockSumm.Size = New System.Drawing.Size(98, 38)
        Me.btnPrintSelectedStockSumm.TabIndex = 44
        Me.btnPrintSelectedStockSumm.Text = "Print Selected - Stock Summerised"
        '
        'btnClearSelection
        '
        Me.btnClearSelection.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance88.ForeColor = System.Drawing.Color.Black
        Me.btnClearSelection.Appearance = Appearance88
        Me.btnClearSelection.Location = New System.Drawing.Point(112, 14)
        Me.btnClearSelection.Name = "btnClearSelection"
        Me.btnClearSelection.Size = New System.Drawing.Size(100, 38)
        Me.btnClearSelection.TabIndex = 43
        Me.btnClearSelection.Text = "Clear Selected"
        '
        'btnViewPalletBins
        '
        Me.btnViewPalletBins.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance89.ForeColor = System.Drawing.Color.Black
        Me.btnViewPalletBins.Appearance = Appearance89
        Me.btnViewPalletBins.Location = New System.Drawing.Point(6, 14)
        Me.btnViewPalletBins.Name = "btnViewPalletBins"
        Me.btnViewPalletBins.Size = New System.Drawing.Size(100, 38)
        Me.btnViewPalletBins.TabIndex = 42
        Me.btnViewPalletBins.Text = "View Pallet Bins"
        '
        'lblStatusUpdateLabel
        '
        Me.lblStatusUpdateLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance90.TextVAlignAsString = "Middle"
        Me.lblStatusUpdateLabel.Appearance = Appearance90
        Me.lblStatusUpdateLabel.Location = New System.Drawing.Point(112, 19)
        Me.lblStatusUpdateLabel.Name = "lblStatusUpdateLabel"
        Me.lblStatusUpdateLabel.Size = New System.Drawing.Size(73, 23)
        Me.lblStatusUpdateLabel.TabIndex = 54
        Me.lblStatusUpdateLabel.Text = "Status"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance45.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.Appearance = Appearance45
        Me.btnPrint.Location = New System.Drawing.Point(304, 82)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(110, 30)
        Me.btnPrint.TabIndex = 53
        Me.btnPrint.Text = "Print Pallet List"
        '
        'btnClearFilter
        '
        Me.btnClearFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance46.ForeColor = System.Drawing.Color.Black
        Me.btnClearFilter.Appearance = Appearance46
        Me.btnClearFilter.Location = New System.Drawing.Point(304, 48)
        Me.btnClearFilter.Name = "btnClearFilter"
        Me.btnClearFilter.Size = New System.Drawing.Size(110, 30)
        Me.btnClearFilter.TabIndex = 52
        Me.btnClearFilter.Text = "Clear Filter"
        '
        'btnFilter
        '
        Me.btnFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance48.ForeColor = System.Drawing.Color.Black
        Me.btnFilter.Appearance = Appearance48
        Me.btnFilter.Location = New System.Drawing.Point(304, 12)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(110, 30)
        Me.btnFilter.TabIndex = 42
        Me.btnFilter.Text = "Filter"
        '
        'lblEg
        '
        Me.lblEg.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance44.TextHAlignAsString = "Center"
        Appearance44.TextVAlignAsString = "Middle"
        Me.lblEg.Appearance = Appearance44
        Me.lblEg.Location = New System.Drawing.Point(143, 89)
        Me.lblEg.Name = "lblEg"
        Me.lblEg.Size = New System.Drawing.Size(155, 23)
        Me.lblEg.TabIndex = 51
        Me.lblEg.Text = "(eg: 3,6,15,20)"
        '
        'txtSpecies
        '
        Me.txtSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtSpecies.Location = New System.Drawing.Point(143, 67)
        Me.txtSpecies.Name = "txtSpecies"
        Me.txtSpecies.Size = New System.Drawing.Size(155, 20)
        Me.txtSpecies.TabIndex = 50
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance52.TextVAlignAsString = "Middle"
        Me.lblStatus.Appearance = Appearance52
        Me.lblStatus.Location = New System.Drawing.Point(143, 19)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(155, 23)
        Me.lblStatus.TabIndex = 49
        '
        'ucSpecies
        '
        Me.ucSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance51.BackColor = System.Drawing.SystemColors.Window
        Appearance51.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucSpecies.DisplayLayout.Appearance = Appearance51
        Me.ucSpecies.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucSpecies.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance73.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance73.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance73.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance73.BorderColor = System.Drawing.SystemColors.Window
        Me.ucSpecies.DisplayLayout.GroupByBox.Appearance = Appearance73
        Appearance71.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucSpecies.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance71
        Me.ucSpecies.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance49.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance49.BackColor2 = System.Drawing.SystemColors.Control
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance49.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucSpecies.DisplayLayout.GroupByBox.PromptAppearance = Appearance49
        Me.ucSpecies.DisplayLayout.MaxColScrollRegions = 1
        Me.ucSpecies.DisplayLayout.MaxRowScrollRegions = 1
        Appearance67.BackColor = System.Drawing.SystemColors.Window
        Appearance67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucSpecies.DisplayLayout.Override.ActiveCellAppearance = Appearance67
        Appearance53.BackColor = System.Drawing.SystemColors.Highlight
        Appearance53.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucSpecies.DisplayLayout.Override.ActiveRowAppearance = Appearance53
        Me.ucSpecies.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucSpecies.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance54.BackColor = System.Drawing.SystemColors.Window
        Me.ucSpecies.DisplayLayout.Override.CardAreaAppearance = Appearance54
        Appearance56.BorderColor = System.Drawing.Color.Silver
        Appearance56.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucSpecies.DisplayLayout.Override.CellAppearance = Appearance56
        Me.ucSpecies.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucSpecies.DisplayLayout.Override.CellPadding = 0
        Appearance55.BackColor = System.Drawing.SystemColors.Control
        Appearance55.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance55.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance55.BorderColor = System.Drawing.SystemColors.Window
        Me.ucSpecies.DisplayLayout.Override.GroupByRowAppearance = Appearance55
        Appearance58.TextHAlignAsString = "Left"
        Me.ucSpecies.DisplayLayout.Override.HeaderAppearance = Appearance58
        Me.ucSpecies.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucSpecies.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance57.BackColor = System.Drawing.SystemColors.Window
        Appearance57.BorderColor = System.Drawing.Color.Silver
        Me.ucSpecies.DisplayLayout.Override.RowAppearance = Appearance57
        Me.ucSpecies.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance59.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucSpecies.DisplayLayout.Override.TemplateAddRowAppearance = Appearance59
        Me.ucSpecies.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucSpecies.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucSpecies.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucSpecies.Location = New System.Drawing.Point(88, 65)
        Me.ucSpecies.Name = "ucSpecies"
        Me.ucSpecies.Size = New System.Drawing.Size(49, 22)
        Me.ucSpecies.TabIndex = 48
        '
        'ucDestination
        '
        Me.ucDestination.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance60.BackColor = System.Drawing.SystemColors.Window
        Appearance60.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucDestination.DisplayLayout.Appearance = Appearance60
        Me.ucDestination.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucDestination.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance61.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance61.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance61.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance61.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestination.DisplayLayout.GroupByBox.Appearance = Appearance61
        Appearance63.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestination.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance63
        Me.ucDestination.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance64.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance64.BackColor2 = System.Drawing.SystemColors.Control
        Appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance64.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestination.DisplayLayout.GroupByBox.PromptAppearance = Appearance64
        Me.ucDestination.DisplayLayout.MaxColScrollRegions = 1
        Me.ucDestination.DisplayLayout.MaxRowScrollRegions = 1
        Appearance65.BackColor = System.Drawing.SystemColors.Window
        Appearance65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucDestination.DisplayLayout.Override.ActiveCellAppearance = Appearance65
        Appearance66.BackColor = System.Drawing.SystemColors.Highlight
        Appearance66.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucDestination.DisplayLayout.Override.ActiveRowAppearance = Appearance66
        Me.ucDestination.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucDestination.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance68.BackColor = System.Drawing.SystemColors.Window
        Me.ucDestination.DisplayLayout.Override.CardAreaAppearance = Appearance68
        Appearance69.BorderColor = System.Drawing.Color.Silver
        Appearance69.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucDestination.DisplayLayout.Override.CellAppearance = Appearance69
        Me.ucDestination.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucDestination.DisplayLayout.Override.CellPadding = 0
        Appearance75.BackColor = System.Drawing.SystemColors.Control
        Appearance75.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance75.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance75.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance75.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestination.DisplayLayout.Override.GroupByRowAppearance = Appearance75
        Appearance76.TextHAlignAsString = "Left"
        Me.ucDestination.DisplayLayout.Override.HeaderAppearance = Appearance76
        Me.ucDestination.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucDestination.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.Color.Silver
        Me.ucDestination.DisplayLayout.Override.RowAppearance = Appearance1
        Me.ucDestination.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucDestination.DisplayLayout.Override.TemplateAddRowAppearance = Appearance2
        Me.ucDestination.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucDestination.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucDestination.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucDestination.Location = New System.Drawing.Point(88, 43)
        Me.ucDestination.Name = "ucDestination"
        Me.ucDestination.Size = New System.Drawing.Size(49, 22)
        Me.ucDestination.TabIndex = 47
        '
        'ucStatus
        '
        Me.ucStatus.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucStatus.DisplayLayout.Appearance = Appearance3
        Me.ucStatus.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucStatus.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.ucStatus.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucStatus.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance5
        Me.ucStatus.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance6.BackColor2 = System.Drawing.SystemColors.Control
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucStatus.DisplayLayout.GroupByBox.PromptAppearance = Appearance6
        Me.ucStatus.DisplayLayout.MaxColScrollRegions = 1
        Me.ucStatus.DisplayLayout.MaxRowScrollRegions = 1
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucStatus.DisplayLayout.Override.ActiveCellAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.SystemColors.Highlight
        Appearance8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucStatus.DisplayLayout.Override.ActiveRowAppearance = Appearance8
        Me.ucStatus.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucStatus.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Me.ucStatus.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucStatus.DisplayLayout.Override.CellAppearance = Appearance10
        Me.ucStatus.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucStatus.DisplayLayout.Override.CellPadding = 0
        Appearance12.BackColor = System.Drawing.SystemColors.Control
        Appearance12.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance12.BorderColor = System.Drawing.SystemColors.Window
        Me.ucStatus.DisplayLayout.Override.GroupByRowAppearance = Appearance12
        Appearance14.TextHAlignAsString = "Left"
        Me.ucStatus.DisplayLayout.Override.HeaderAppearance = Appearance14
        Me.ucStatus.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucStatus.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Appearance16.BorderColor = System.Drawing.Color.Silver
        Me.ucStatus.DisplayLayout.Override.RowAppearance = Appearance16
        Me.ucStatus.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucStatus.DisplayLayout.Override.TemplateAddRowAppearance = Appearance17
        Me.ucStatus.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucStatus.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucStatus.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucStatus.Location = New System.Drawing.Point(88, 20)
        Me.ucStatus.Name = "ucStatus"
        Me.ucStatus.Size = New System.Drawing.Size(49, 22)
        Me.ucStatus.TabIndex = 46
        '
        'lblSpeciesLabel
        '
        Me.lblSpeciesLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance18.TextVAlignAsString = "Middle"
        Me.lblSpeciesLabel.Appearance = Appearance18
        Me.lblSpeciesLabel.Location = New System.Drawing.Point(9, 64)
        Me.lblSpeciesLabel.Name = "lblSpeciesLabel"
        Me.lblSpeciesLabel.Size = New System.Drawing.Size(73, 23)
        Me.lblSpeciesLabel.TabIndex = 45
        Me.lblSpeciesLabel.Text = "Species"
        '
        'lblDestinationLabel
        '
        Me.lblDestinationLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance19.TextVAlignAsString = "Middle"
        Me.lblDestinationLabel.Appearance = Appearance19
        Me.lblDestinationLabel.Location = New System.Drawing.Point(9, 42)
        Me.lblDestinationLabel.Name = "lblDestinationLabel"
        Me.lblDestinationLabel.Size = New System.Drawing.Size(73, 23)
        Me.lblDestinationLabel.TabIndex = 44
        Me.lblDestinationLabel.Text = "Destination"
        '
        'lblStatusLabel
        '
        Me.lblStatusLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance20.TextVAlignAsString = "Middle"
        Me.lblStatusLabel.Appearance = Appearance20
        Me.lblStatusLabel.Location = New System.Drawing.Point(9, 19)
        Me.lblStatusLabel.Name = "lblStatusLabel"
        Me.lblStatusLabel.Size = New System.Drawing.Size(73, 23)
        Me.lblStatusLabel.TabIndex = 43
        Me.lblStatusLabel.Text = "Status"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.Controls.Add(Me.grsRecordSelector)
        Me.GroupBox1.Controls.Add(Me.ugPalletListings)
        Me.GroupBox1.Controls.Add(Me.txtSelectedPallets)
        Me.GroupBox1.Controls.Add(Me.lblPalletsSelectedLabel)
        Me.GroupBox1.Controls.Add(Me.btnRefreshPallets)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(0, 118)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(869, 323)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pallets Listing"
        '
        'grsRecordSelector
        '
        Me.grsRecordSelector.BackColor = System.Drawing.Color.White
        Me.grsRecordSelector.Location = New System.Drawing.Point(6, 259)
        Me.grsRecordSelector.Name = "grsRecordSelector"
        Me.grsRecordSelector.ShowCount = True
        Me.grsRecordSelector.Size = New System.Drawing.Size(857, 29)
        Me.grsRecordSelector.TabIndex = 57
        '
        'ugPalletListings
        '
        Me.ugPalletListings.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance21.BackColor = System.Drawing.SystemColors.Window
        Appearance21.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugPalletListings.DisplayLayout.Appearance = Appearance21
        Me.ugPalletListings.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugPalletListings.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugPalletListings.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance23.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance23.BorderColor = System.Drawing.SystemColors.Window
        Me.ugPalletListings.DisplayLayout.GroupByBox.Appearance = Appearance23
        Appearance24.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugPalletListings.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance24
        Me.ugPalletListings.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance25.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance25.BackColor2 = System.Drawing.SystemColors.Control
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance25.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugPalletListings.DisplayLayout.GroupByBox.PromptAppearance = Appearance25
        Me.ugPalletListings.DisplayLayout.MaxColScrollRegions = 1
        Me.ugPalletListings.DisplayLayout.MaxRowScrollRegions = 1
        Appearance26.BackColor = System.Drawing.SystemColors.Window
        Appearance26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugPalletListings.DisplayLayout.Override.ActiveCellAppearance = Appearance26
        Appearance27.BackColor = System.Drawing.SystemColors.Highlight
        Appearance27.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugPalletListings.DisplayLayout.Override.ActiveRowAppearance = Appearance27
        Me.ugPalletListings.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugPalletListings.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugPalletListings.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugPalletListings.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance28.BackColor = System.Drawing.SystemColors.Window
        Me.ugPalletListings.DisplayLayout.Override.CardAreaAppearance = Appearance28
        Appearance29.BorderColor = System.Drawing.Color.Silver
        Appearance29.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugPalletListings.DisplayLayout.Override.CellAppearance = Appearance29
        Me.ugPalletListings.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugPalletListings.DisplayLayout.Override.CellPadding = 0
        Appearance30.BackColor = System.Drawing.SystemColors.Control
        Appearance30.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance30.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance30.BorderColor = System.Drawing.SystemColors.Window
        Me.ugPalletListings.DisplayLayout.Override.GroupByRowAppearance = Appearance30
        Appearance31.TextHAlignAsString = "Left"
        Me.ugPalletListings.DisplayLayout.Override.HeaderAppearance = Appearance31
        Me.ugPalletListings.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugPalletListings.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance33.BackColor = System.Drawing.SystemColors.Window
        Appearance33.BorderColor = System.Drawing.Color.Silver
        Me.ugPalletListings.DisplayLayout.Override.RowAppearance = Appearance33
        Me.ugPalletListings.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance35.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugPalletListings.DisplayLayout.Override.TemplateAddRowAppearance = Appearance35
        Me.ugPalletListings.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugPalletListings.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugPalletListings.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugPalletListings.Location = New System.Drawing.Point(6, 19)
        Me.ugPalletListings.Name = "ugPalletListings"
        Me.ugPalletListings.Size = New System.Drawing.Size(857, 240)
        Me.ugPalletListings.TabIndex = 56
        Me.ugPalletListings.Text = "UltraGrid1"
        '
        'txtSelectedPallets
        '
        Me.txtSelectedPallets.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtSelectedPallets.Location = New System.Drawing.Point(806, 294)
        Me.txtSelectedPallets.Name = "txtSelectedPallets"
        Me.txtSelectedPallets.Size = New System.Drawing.Size(57, 20)
        Me.txtSelectedPallets.TabIndex = 55
        Me.txtSelectedPallets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPalletsSelectedLabel
        '
        Me.lblPalletsSelectedLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance36.TextVAlignAsString = "Middle"
        Me.lblPalletsSelectedLabel.Appearance = Appearance36
        Me.lblPalletsSelectedLabel.Location = New System.Drawing.Point(706, 297)
        Me.lblPalletsSelectedLabel.Name = "lblPalletsSelectedLabel"
        Me.lblPalletsSelectedLabel.Size = New System.Drawing.Size(94, 15)
        Me.lblPalletsSelectedLabel.TabIndex = 55
        Me.lblPalletsSelectedLabel.Text = "Pallets Selected:"
        '
        'btnRefreshPallets
        '
        Me.btnRefreshPallets.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance42.ForeColor = System.Drawing.Color.Black
        Me.btnRefreshPallets.Appearance = Appearance42
        Me.btnRefreshPallets.Location = New System.Drawing.Point(6, 292)
        Me.btnRefreshPallets.Name = "btnRefreshPallets"
        Me.btnRefreshPallets.Size = New System.Drawing.Size(150, 25)
        Me.btnRefreshPallets.TabIndex = 55
        Me.btnRefreshPallets.Text = "Refresh Pallets Data"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance77586.ForeColor = System.Drawing.Color.White
        Appearance77586.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance77586
        Me.UltraLabel1.Font = New System.Drawing.Font("Arial", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(3, 12)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(192, 40)
        Me.UltraLabel1.TabIndex = 42
        Me.UltraLabel1.Text = "Pallets Form"
        '
        'bwBackgroundWorker
        '
        '
        'frmPallet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(884, 511)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.gbPalletFilters)
        Me.Controls.Add(Me.btnAutomaticSelection)
        Me.Controls.Add(Me.btnPrintCurrentPalletBins)
        Me.Controls.Add(Me.btnPrintPalletSummerised)
        Me.Controls.Add(Me.pbTitle)
        Me.Controls.Add(Me.btnPrintPalletSummerised2)
        Me.Controls.Add(Me.btnPrintSelectedPalletLabels)
        Me.Controls.Add(Me.btnMemo)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPallet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pallets Form"
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPalletFilters.ResumeLayout(False)
        Me.gbPalletFilters.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ucDestinationUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucStatusUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.ucSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucDestination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ugPalletListings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbTitle As System.Windows.Forms.PictureBox
    Friend WithEvents btnMemo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintSelectedPalletLabels As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintPalletSummerised2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintPalletSummerised As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintCurrentPalletBins As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAutomaticSelection As Infragistics.Win.Misc.UltraButton
    Friend WithEvents gbPalletFilters As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpeciesLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestinationLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblStatusLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ucStatus As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucSpecies As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucDestination As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblStatus As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtSpecies As System.Windows.Forms.TextBox
    Friend WithEvents lblEg As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnPrint As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClearFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnViewPalletBins As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClearSelection As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrintSelectedStockDet As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintSelectedStockSumm As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnUpdateSelected As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ucDestinationUpdate As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucStatusUpdate As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblDestinationUpdateLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblStatusUpdateLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestinationUpdate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblStatusUpdate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRefreshPallets As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblPalletsSelectedLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtSelectedPallets As System.Windows.Forms.TextBox
    Friend WithEvents ugPalletListings As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents grsRecordSelector As GridRecordSelector
    Friend WithEvents bwBackgroundWorker As System.ComponentModel.BackgroundWorker
End Class
