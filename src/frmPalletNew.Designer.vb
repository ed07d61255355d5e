<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPalletNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPalletNew))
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
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pbTitle = New System.Windows.Forms.PictureBox()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.btnAddBins = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintCurrentPalletBins = New Infragistics.Win.Misc.UltraButton()
        Me.gbPallet = New System.Windows.Forms.GroupBox()
        Me.udtPalletTime = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.udtPalletDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.btnNewPallet = New Infragistics.Win.Misc.UltraButton()
        Me.ucPalletStatus = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnDeleteBinFromPallet = New Infragistics.Win.Misc.UltraButton()
        Me.btnUpdateFishSpecies = New Infragistics.Win.Misc.UltraButton()
        Me.chkPalletFinished = New System.Windows.Forms.CheckBox()
        Me.txtPalletMaxWeight = New System.Windows.Forms.TextBox()
        Me.txtPalletMinWeight = New System.Windows.Forms.TextBox()
        Me.txtPalletFishSpecies = New System.Windows.Forms.TextBox()
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProduct = New Infragistics.Win.Misc.UltraLabel()
        Me.lblFishSpecies = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination = New Infragistics.Win.Misc.UltraLabel()
        Me.ucProductID = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucFishSpeciesID = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucPalletDestinationID = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtPalletID = New System.Windows.Forms.TextBox()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.gbBins = New System.Windows.Forms.GroupBox()
        Me.grsRecordSelector = New Seafood_Management_System.GridRecordSelector()
        Me.ugBins = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPallet.SuspendLayout()
        CType(Me.udtPalletTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtPalletDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPalletStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucProductID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucFishSpeciesID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPalletDestinationID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBins.SuspendLayout()
        CType(Me.ugBins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbTitle
        '
        Me.pbTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbTitle.Location = New System.Drawing.Point(12, 12)
        Me.pbTitle.Name = "pbTitle"
        Me.pbTitle.Size = New System.Drawing.Size(275, 40)
        Me.pbTitle.TabIndex = 0
        Me.pbTitle.TabStop = False
        Me.pbTitle.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.TextHAlignAsString = "Center"
        Appearance1.TextVAlignAsString = "Middle"
        Me.btnClose.Appearance = Appearance1
        Me.btnClose.Location = New System.Drawing.Point(882, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 35
        '
        'btnAddBins
        '
        Me.btnAddBins.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAddBins.Location = New System.Drawing.Point(786, 12)
        Me.btnAddBins.Name = "btnAddBins"
        Me.btnAddBins.Size = New System.Drawing.Size(90, 40)
        Me.btnAddBins.TabIndex = 36
        Me.btnAddBins.Text = "Add Bins"
        '
        'btnPrintCurrentPalletBins
        '
        Me.btnPrintCurrentPalletBins.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrintCurrentPalletBins.Location = New System.Drawing.Point(690, 12)
        Me.btnPrintCurrentPalletBins.Name = "btnPrintCurrentPalletBins"
        Me.btnPrintCurrentPalletBins.Size = New System.Drawing.Size(90, 40)
        Me.btnPrintCurrentPalletBins.TabIndex = 37
        Me.btnPrintCurrentPalletBins.Text = "Print Current Pallet Bins"
        '
        'gbPallet
        '
        Me.gbPallet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gbPallet.Controls.Add(Me.udtPalletTime)
        Me.gbPallet.Controls.Add(Me.udtPalletDate)
        Me.gbPallet.Controls.Add(Me.btnNewPallet)
        Me.gbPallet.Controls.Add(Me.ucPalletStatus)
        Me.gbPallet.Controls.Add(Me.btnDeleteBinFromPallet)
        Me.gbPallet.Controls.Add(Me.btnUpdateFishSpecies)
        Me.gbPallet.Controls.Add(Me.chkPalletFinished)
        Me.gbPallet.Controls.Add(Me.txtPalletMaxWeight)
        Me.gbPallet.Controls.Add(Me.txtPalletMinWeight)
        Me.gbPallet.Controls.Add(Me.txtPalletFishSpecies)
        Me.gbPallet.Controls.Add(Me.UltraLabel11)
        Me.gbPallet.Controls.Add(Me.UltraLabel10)
        Me.gbPallet.Controls.Add(Me.UltraLabel9)
        Me.gbPallet.Controls.Add(Me.UltraLabel8)
        Me.gbPallet.Controls.Add(Me.UltraLabel7)
        Me.gbPallet.Controls.Add(Me.lblProduct)
        Me.gbPallet.Controls.Add(Me.lblFishSpecies)
        Me.gbPallet.Controls.Add(Me.lblDestination)
        Me.gbPallet.Controls.Add(Me.ucProductID)
        Me.gbPallet.Controls.Add(Me.ucFishSpeciesID)
        Me.gbPallet.Controls.Add(Me.ucPalletDestinationID)
        Me.gbPallet.Controls.Add(Me.txtPalletID)
        Me.gbPallet.Controls.Add(Me.UltraLabel6)
        Me.gbPallet.Controls.Add(Me.UltraLabel5)
        Me.gbPallet.Controls.Add(Me.UltraLabel4)
        Me.gbPallet.Controls.Add(Me.UltraLabel3)
        Me.gbPallet.Controls.Add(Me.UltraLabel2)
        Me.gbPallet.Controls.Add(Me.UltraLabel1)
        Me.gbPallet.ForeColor = System.Drawing.Color.White
        Me.gbPallet.Location = New System.Drawing.Point(12, 58)
        Me.gbPallet.Name = "gbPallet"
        Me.gbPallet.Size = New System.Drawing.Size(910, 441)
        Me.gbPallet.TabIndex = 38
        Me.gbPallet.TabStop = False
        Me.gbPallet.Text = "Pallet"
        '
        'udtPalletTime
        '
        Me.udtPalletTime.Location = New System.Drawing.Point(168, 68)
        Me.udtPalletTime.MaskInput = "{LOC}hh:mm tt"
        Me.udtPalletTime.Name = "udtPalletTime"
        Me.udtPalletTime.Size = New System.Drawing.Size(168, 21)
        Me.udtPalletTime.TabIndex = 45
        '
        'udtPalletDate
        '
        Me.udtPalletDate.Location = New System.Drawing.Point(168, 43)
        Me.udtPalletDate.MaskInput = "{LOC}dd/mm/yyyy"
        Me.udtPalletDate.Name = "udtPalletDate"
        Me.udtPalletDate.Size = New System.Drawing.Size(168, 21)
        Me.udtPalletDate.TabIndex = 44
        '
        'btnNewPallet
        '
        Me.btnNewPallet.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.ForeColor = System.Drawing.Color.Black
        Me.btnNewPallet.Appearance = Appearance2
        Me.btnNewPallet.Location = New System.Drawing.Point(708, 132)
        Me.btnNewPallet.Name = "btnNewPallet"
        Me.btnNewPallet.Size = New System.Drawing.Size(90, 40)
        Me.btnNewPallet.TabIndex = 43
        Me.btnNewPallet.Text = "New Pallet"
        '
        'ucPalletStatus
        '
        Me.ucPalletStatus.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucPalletStatus.DisplayLayout.Appearance = Appearance3
        Me.ucPalletStatus.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucPalletStatus.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.ucPalletStatus.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucPalletStatus.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance5
        Me.ucPalletStatus.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance6.BackColor2 = System.Drawing.SystemColors.Control
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucPalletStatus.DisplayLayout.GroupByBox.PromptAppearance = Appearance6
        Me.ucPalletStatus.DisplayLayout.MaxColScrollRegions = 1
        Me.ucPalletStatus.DisplayLayout.MaxRowScrollRegions = 1
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucPalletStatus.DisplayLayout.Override.ActiveCellAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.SystemColors.Highlight
        Appearance8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucPalletStatus.DisplayLayout.Override.ActiveRowAppearance = Appearance8
        Me.ucPalletStatus.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucPalletStatus.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Me.ucPalletStatus.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucPalletStatus.DisplayLayout.Override.CellAppearance = Appearance10
        Me.ucPalletStatus.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucPalletStatus.DisplayLayout.Override.CellPadding = 0
        Appearance11.BackColor = System.Drawing.SystemColors.Control
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.ucPalletStatus.DisplayLayout.Override.GroupByRowAppearance = Appearance11
        Appearance12.TextHAlignAsString = "Left"
        Me.ucPalletStatus.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.ucPalletStatus.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucPalletStatus.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Me.ucPalletStatus.DisplayLayout.Override.RowAppearance = Appearance13
        Me.ucPalletStatus.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucPalletStatus.DisplayLayout.Override.TemplateAddRowAppearance = Appearance14
        Me.ucPalletStatus.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucPalletStatus.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucPalletStatus.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucPalletStatus.Location = New System.Drawing.Point(615, 94)
        Me.ucPalletStatus.Name = "ucPalletStatus"
        Me.ucPalletStatus.Size = New System.Drawing.Size(161, 22)
        Me.ucPalletStatus.TabIndex = 42
        '
        'btnDeleteBinFromPallet
        '
        Me.btnDeleteBinFromPallet.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance15.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteBinFromPallet.Appearance = Appearance15
        Me.btnDeleteBinFromPallet.Location = New System.Drawing.Point(814, 132)
        Me.btnDeleteBinFromPallet.Name = "btnDeleteBinFromPallet"
        Me.btnDeleteBinFromPallet.Size = New System.Drawing.Size(90, 40)
        Me.btnDeleteBinFromPallet.TabIndex = 41
        Me.btnDeleteBinFromPallet.Text = "Delete bin From Pallet"
        '
        'btnUpdateFishSpecies
        '
        Me.btnUpdateFishSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance16.ForeColor = System.Drawing.Color.Black
        Me.btnUpdateFishSpecies.Appearance = Appearance16
        Me.btnUpdateFishSpecies.Location = New System.Drawing.Point(814, 48)
        Me.btnUpdateFishSpecies.Name = "btnUpdateFishSpecies"
        Me.btnUpdateFishSpecies.Size = New System.Drawing.Size(90, 40)
        Me.btnUpdateFishSpecies.TabIndex = 40
        Me.btnUpdateFishSpecies.Text = "Update Fish Species"
        '
        'chkPalletFinished
        '
        Me.chkPalletFinished.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletFinished.AutoSize = True
        Me.chkPalletFinished.Checked = True
        Me.chkPalletFinished.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletFinished.Location = New System.Drawing.Point(615, 122)
        Me.chkPalletFinished.Name = "chkPalletFinished"
        Me.chkPalletFinished.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletFinished.TabIndex = 24
        Me.chkPalletFinished.UseVisualStyleBackColor = True
        '
        'txtPalletMaxWeight
        '
        Me.txtPalletMaxWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletMaxWeight.Location = New System.Drawing.Point(615, 69)
        Me.txtPalletMaxWeight.Name = "txtPalletMaxWeight"
        Me.txtPalletMaxWeight.Size = New System.Drawing.Size(161, 20)
        Me.txtPalletMaxWeight.TabIndex = 22
        '
        'txtPalletMinWeight
        '
        Me.txtPalletMinWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletMinWeight.Location = New System.Drawing.Point(615, 44)
        Me.txtPalletMinWeight.Name = "txtPalletMinWeight"
        Me.txtPalletMinWeight.Size = New System.Drawing.Size(161, 20)
        Me.txtPalletMinWeight.TabIndex = 21
        '
        'txtPalletFishSpecies
        '
        Me.txtPalletFishSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletFishSpecies.Location = New System.Drawing.Point(615, 18)
        Me.txtPalletFishSpecies.Name = "txtPalletFishSpecies"
        Me.txtPalletFishSpecies.Size = New System.Drawing.Size(289, 20)
        Me.txtPalletFishSpecies.TabIndex = 20
        '
        'UltraLabel11
        '
        Me.UltraLabel11.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance17.TextHAlignAsString = "Left"
        Appearance17.TextVAlignAsString = "Middle"
        Me.UltraLabel11.Appearance = Appearance17
        Me.UltraLabel11.Location = New System.Drawing.Point(493, 122)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(116, 19)
        Me.UltraLabel11.TabIndex = 19
        Me.UltraLabel11.Text = "Pallet Finished"
        '
        'UltraLabel10
        '
        Me.UltraLabel10.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance18.TextHAlignAsString = "Left"
        Appearance18.TextVAlignAsString = "Middle"
        Me.UltraLabel10.Appearance = Appearance18
        Me.UltraLabel10.Location = New System.Drawing.Point(493, 97)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(116, 19)
        Me.UltraLabel10.TabIndex = 18
        Me.UltraLabel10.Text = "Pallet Status"
        '
        'UltraLabel9
        '
        Me.UltraLabel9.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance19.TextHAlignAsString = "Left"
        Appearance19.TextVAlignAsString = "Middle"
        Me.UltraLabel9.Appearance = Appearance19
        Me.UltraLabel9.Location = New System.Drawing.Point(493, 68)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(116, 19)
        Me.UltraLabel9.TabIndex = 17
        Me.UltraLabel9.Text = "Pallet Max Weight"
        '
        'UltraLabel8
        '
        Me.UltraLabel8.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance20.TextHAlignAsString = "Left"
        Appearance20.TextVAlignAsString = "Middle"
        Me.UltraLabel8.Appearance = Appearance20
        Me.UltraLabel8.Location = New System.Drawing.Point(493, 43)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(116, 19)
        Me.UltraLabel8.TabIndex = 16
        Me.UltraLabel8.Text = "Pallet Min Weight"
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance21.TextHAlignAsString = "Left"
        Appearance21.TextVAlignAsString = "Middle"
        Me.UltraLabel7.Appearance = Appearance21
        Me.UltraLabel7.Location = New System.Drawing.Point(493, 19)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(116, 19)
        Me.UltraLabel7.TabIndex = 15
        Me.UltraLabel7.Text = "Pallet Fish Species"
        '
        'lblProduct
        '
        Me.lblProduct.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance22.TextHAlignAsString = "Left"
        Appearance22.TextVAlignAsString = "Middle"
        Me.lblProduct.Appearance = Appearance22
        Me.lblProduct.Location = New System.Drawing.Point(247, 150)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(238, 19)
        Me.lblProduct.TabIndex = 14
        '
        'lblFishSpecies
        '
        Me.lblFishSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance23.TextHAlignAsString = "Left"
        Appearance23.TextVAlignAsString = "Middle"
        Me.lblFishSpecies.Appearance = Appearance23
        Me.lblFishSpecies.Location = New System.Drawing.Point(247, 122)
        Me.lblFishSpecies.Name = "lblFishSpecies"
        Me.lblFishSpecies.Size = New System.Drawing.Size(238, 19)
        Me.lblFishSpecies.TabIndex = 13
        '
        'lblDestination
        '
        Me.lblDestination.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance24.TextHAlignAsString = "Left"
        Appearance24.TextVAlignAsString = "Middle"
        Me.lblDestination.Appearance = Appearance24
        Me.lblDestination.Location = New System.Drawing.Point(247, 97)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(238, 19)
        Me.lblDestination.TabIndex = 12
        '
        'ucProductID
        '
        Me.ucProductID.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucProductID.DisplayLayout.Appearance = Appearance25
        Me.ucProductID.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucProductID.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance26.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance26.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance26.BorderColor = System.Drawing.SystemColors.Window
        Me.ucProductID.DisplayLayout.GroupByBox.Appearance = Appearance26
        Appearance27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucProductID.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance27
        Me.ucProductID.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance28.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance28.BackColor2 = System.Drawing.SystemColors.Control
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance28.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucProductID.DisplayLayout.GroupByBox.PromptAppearance = Appearance28
        Me.ucProductID.DisplayLayout.MaxColScrollRegions = 1
        Me.ucProductID.DisplayLayout.MaxRowScrollRegions = 1
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Appearance29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucProductID.DisplayLayout.Override.ActiveCellAppearance = Appearance29
        Appearance30.BackColor = System.Drawing.SystemColors.Highlight
        Appearance30.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucProductID.DisplayLayout.Override.ActiveRowAppearance = Appearance30
        Me.ucProductID.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucProductID.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Me.ucProductID.DisplayLayout.Override.CardAreaAppearance = Appearance31
        Appearance32.BorderColor = System.Drawing.Color.Silver
        Appearance32.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucProductID.DisplayLayout.Override.CellAppearance = Appearance32
        Me.ucProductID.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucProductID.DisplayLayout.Override.CellPadding = 0
        Appearance33.BackColor = System.Drawing.SystemColors.Control
        Appearance33.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance33.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance33.BorderColor = System.Drawing.SystemColors.Window
        Me.ucProductID.DisplayLayout.Override.GroupByRowAppearance = Appearance33
        Appearance34.TextHAlignAsString = "Left"
        Me.ucProductID.DisplayLayout.Override.HeaderAppearance = Appearance34
        Me.ucProductID.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucProductID.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.BorderColor = System.Drawing.Color.Silver
        Me.ucProductID.DisplayLayout.Override.RowAppearance = Appearance35
        Me.ucProductID.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance36.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucProductID.DisplayLayout.Override.TemplateAddRowAppearance = Appearance36
        Me.ucProductID.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucProductID.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucProductID.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucProductID.Location = New System.Drawing.Point(168, 150)
        Me.ucProductID.Name = "ucProductID"
        Me.ucProductID.Size = New System.Drawing.Size(73, 22)
        Me.ucProductID.TabIndex = 11
        '
        'ucFishSpeciesID
        '
        Me.ucFishSpeciesID.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucFishSpeciesID.DisplayLayout.Appearance = Appearance37
        Me.ucFishSpeciesID.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucFishSpeciesID.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance38.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance38.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance38.BorderColor = System.Drawing.SystemColors.Window
        Me.ucFishSpeciesID.DisplayLayout.GroupByBox.Appearance = Appearance38
        Appearance39.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucFishSpeciesID.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance39
        Me.ucFishSpeciesID.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance40.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance40.BackColor2 = System.Drawing.SystemColors.Control
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance40.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucFishSpeciesID.DisplayLayout.GroupByBox.PromptAppearance = Appearance40
        Me.ucFishSpeciesID.DisplayLayout.MaxColScrollRegions = 1
        Me.ucFishSpeciesID.DisplayLayout.MaxRowScrollRegions = 1
        Appearance41.BackColor = System.Drawing.SystemColors.Window
        Appearance41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucFishSpeciesID.DisplayLayout.Override.ActiveCellAppearance = Appearance41
        Appearance42.BackColor = System.Drawing.SystemColors.Highlight
        Appearance42.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucFishSpeciesID.DisplayLayout.Override.ActiveRowAppearance = Appearance42
        Me.ucFishSpeciesID.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucFishSpeciesID.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance43.BackColor = System.Drawing.SystemColors.Window
        Me.ucFishSpeciesID.DisplayLayout.Override.CardAreaAppearance = Appearance43
        Appearance44.BorderColor = System.Drawing.Color.Silver
        Appearance44.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucFishSpeciesID.DisplayLayout.Override.CellAppearance = Appearance44
        Me.ucFishSpeciesID.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucFishSpeciesID.DisplayLayout.Override.CellPadding = 0
        Appearance45.BackColor = System.Drawing.SystemColors.Control
        Appearance45.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance45.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance45.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance45.BorderColor = System.Drawing.SystemColors.Window
        Me.ucFishSpeciesID.DisplayLayout.Override.GroupByRowAppearance = Appearance45
        Appearance46.TextHAlignAsString = "Left"
        Me.ucFishSpeciesID.DisplayLayout.Override.HeaderAppearance = Appearance46
        Me.ucFishSpeciesID.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucFishSpeciesID.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance47.BackColor = System.Drawing.SystemColors.Window
        Appearance47.BorderColor = System.Drawing.Color.Silver
        Me.ucFishSpeciesID.DisplayLayout.Override.RowAppearance = Appearance47
        Me.ucFishSpeciesID.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance48.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucFishSpeciesID.DisplayLayout.Override.TemplateAddRowAppearance = Appearance48
        Me.ucFishSpeciesID.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucFishSpeciesID.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucFishSpeciesID.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucFishSpeciesID.Location = New System.Drawing.Point(168, 122)
        Me.ucFishSpeciesID.Name = "ucFishSpeciesID"
        Me.ucFishSpeciesID.Size = New System.Drawing.Size(73, 22)
        Me.ucFishSpeciesID.TabIndex = 10
        '
        'ucPalletDestinationID
        '
        Me.ucPalletDestinationID.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance49.BackColor = System.Drawing.SystemColors.Window
        Appearance49.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucPalletDestinationID.DisplayLayout.Appearance = Appearance49
        Me.ucPalletDestinationID.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucPalletDestinationID.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance50.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance50.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance50.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance50.BorderColor = System.Drawing.SystemColors.Window
        Me.ucPalletDestinationID.DisplayLayout.GroupByBox.Appearance = Appearance50
        Appearance51.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucPalletDestinationID.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance51
        Me.ucPalletDestinationID.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance52.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance52.BackColor2 = System.Drawing.SystemColors.Control
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance52.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucPalletDestinationID.DisplayLayout.GroupByBox.PromptAppearance = Appearance52
        Me.ucPalletDestinationID.DisplayLayout.MaxColScrollRegions = 1
        Me.ucPalletDestinationID.DisplayLayout.MaxRowScrollRegions = 1
        Appearance53.BackColor = System.Drawing.SystemColors.Window
        Appearance53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucPalletDestinationID.DisplayLayout.Override.ActiveCellAppearance = Appearance53
        Appearance54.BackColor = System.Drawing.SystemColors.Highlight
        Appearance54.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucPalletDestinationID.DisplayLayout.Override.ActiveRowAppearance = Appearance54
        Me.ucPalletDestinationID.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucPalletDestinationID.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance55.BackColor = System.Drawing.SystemColors.Window
        Me.ucPalletDestinationID.DisplayLayout.Override.CardAreaAppearance = Appearance55
        Appearance56.BorderColor = System.Drawing.Color.Silver
        Appearance56.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucPalletDestinationID.DisplayLayout.Override.CellAppearance = Appearance56
        Me.ucPalletDestinationID.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucPalletDestinationID.DisplayLayout.Override.CellPadding = 0
        Appearance57.BackColor = System.Drawing.SystemColors.Control
        Appearance57.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance57.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance57.BorderColor = System.Drawing.SystemColors.Window
        Me.ucPalletDestinationID.DisplayLayout.Override.GroupByRowAppearance = Appearance57
        Appearance58.TextHAlignAsString = "Left"
        Me.ucPalletDestinationID.DisplayLayout.Override.HeaderAppearance = Appearance58
        Me.ucPalletDestinationID.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucPalletDestinationID.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance59.BackColor = System.Drawing.SystemColors.Window
        Appearance59.BorderColor = System.Drawing.Color.Silver
        Me.ucPalletDestinationID.DisplayLayout.Override.RowAppearance = Appearance59
        Me.ucPalletDestinationID.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance60.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucPalletDestinationID.DisplayLayout.Override.TemplateAddRowAppearance = Appearance60
        Me.ucPalletDestinationID.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucPalletDestinationID.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucPalletDestinationID.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucPalletDestinationID.Location = New System.Drawing.Point(168, 94)
        Me.ucPalletDestinationID.Name = "ucPalletDestinationID"
        Me.ucPalletDestinationID.Size = New System.Drawing.Size(73, 22)
        Me.ucPalletDestinationID.TabIndex = 9
        '
        'txtPalletID
        '
        Me.txtPalletID.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletID.Location = New System.Drawing.Point(168, 19)
        Me.txtPalletID.Name = "txtPalletID"
        Me.txtPalletID.Size = New System.Drawing.Size(168, 20)
        Me.txtPalletID.TabIndex = 6
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance61.TextHAlignAsString = "Left"
        Appearance61.TextVAlignAsString = "Middle"
        Me.UltraLabel6.Appearance = Appearance61
        Me.UltraLabel6.Location = New System.Drawing.Point(6, 150)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(140, 19)
        Me.UltraLabel6.TabIndex = 5
        Me.UltraLabel6.Text = "Pallet Product ID"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance62.TextHAlignAsString = "Left"
        Appearance62.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance62
        Me.UltraLabel5.Location = New System.Drawing.Point(6, 125)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(140, 19)
        Me.UltraLabel5.TabIndex = 4
        Me.UltraLabel5.Text = "Pallet Fish Species ID"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance63.TextHAlignAsString = "Left"
        Appearance63.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance63
        Me.UltraLabel4.Location = New System.Drawing.Point(6, 97)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(140, 19)
        Me.UltraLabel4.TabIndex = 3
        Me.UltraLabel4.Text = "Pallet Destination ID"
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance64.TextHAlignAsString = "Left"
        Appearance64.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance64
        Me.UltraLabel3.Location = New System.Drawing.Point(6, 69)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(140, 19)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Pallet Time"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance65.TextHAlignAsString = "Left"
        Appearance65.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance65
        Me.UltraLabel2.Location = New System.Drawing.Point(6, 44)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(140, 19)
        Me.UltraLabel2.TabIndex = 1
        Me.UltraLabel2.Text = "Pallet Date"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance66.TextHAlignAsString = "Left"
        Appearance66.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance66
        Me.UltraLabel1.Location = New System.Drawing.Point(6, 19)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(140, 19)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Pallet ID"
        '
        'gbBins
        '
        Me.gbBins.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gbBins.Controls.Add(Me.grsRecordSelector)
        Me.gbBins.Controls.Add(Me.ugBins)
        Me.gbBins.ForeColor = System.Drawing.Color.White
        Me.gbBins.Location = New System.Drawing.Point(12, 236)
        Me.gbBins.Name = "gbBins"
        Me.gbBins.Size = New System.Drawing.Size(910, 263)
        Me.gbBins.TabIndex = 39
        Me.gbBins.TabStop = False
        Me.gbBins.Text = "Bins"
        '
        'grsRecordSelector
        '
        Me.grsRecordSelector.BackColor = System.Drawing.Color.White
        Me.grsRecordSelector.Location = New System.Drawing.Point(6, 227)
        Me.grsRecordSelector.Name = "grsRecordSelector"
        Me.grsRecordSelector.ShowCount = True
        Me.grsRecordSelector.Size = New System.Drawing.Size(898, 30)
        Me.grsRecordSelector.TabIndex = 70
        '
        'ugBins
        '
        Me.ugBins.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance67.BackColor = System.Drawing.SystemColors.Window
        Appearance67.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugBins.DisplayLayout.Appearance = Appearance67
        Me.ugBins.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugBins.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance68.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance68.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance68.BorderColor = System.Drawing.SystemColors.Window
        Me.ugBins.DisplayLayout.GroupByBox.Appearance = Appearance68
        Appearance69.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugBins.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance69
        Me.ugBins.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance70.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance70.BackColor2 = System.Drawing.SystemColors.Control
        Appearance70.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance70.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugBins.DisplayLayout.GroupByBox.PromptAppearance = Appearance70
        Me.ugBins.DisplayLayout.MaxColScrollRegions = 1
        Me.ugBins.DisplayLayout.MaxRowScrollRegions = 1
        Appearance71.BackColor = System.Drawing.SystemColors.Window
        Appearance71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugBins.DisplayLayout.Override.ActiveCellAppearance = Appearance71
        Appearance72.BackColor = System.Drawing.SystemColors.Highlight
        Appearance72.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugBins.DisplayLayout.Override.ActiveRowAppearance = Appearance72
        Me.ugBins.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugBins.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance73.BackColor = System.Drawing.SystemColors.Window
        Me.ugBins.DisplayLayout.Override.CardAreaAppearance = Appearance73
        Appearance74.BorderColor = System.Drawing.Color.Silver
        Appearance74.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugBins.DisplayLayout.Override.CellAppearance = Appearance74
        Me.ugBins.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugBins.DisplayLayout.Override.CellPadding = 0
        Appearance75.BackColor = System.Drawing.SystemColors.Control
        Appearance75.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance75.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance75.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance75.BorderColor = System.Drawing.SystemColors.Window
        Me.ugBins.DisplayLayout.Override.GroupByRowAppearance = Appearance75
        Appearance76.TextHAlignAsString = "Left"
        Me.ugBins.DisplayLayout.Override.HeaderAppearance = Appearance76
        Me.ugBins.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugBins.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance77.BackColor = System.Drawing.SystemColors.Window
        Appearance77.BorderColor = System.Drawing.Color.Silver
        Me.ugBins.DisplayLayout.Override.RowAppearance = Appearance77
        Me.ugBins.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance78.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugBins.DisplayLayout.Override.TemplateAddRowAppearance = Appearance78
        Me.ugBins.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugBins.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugBins.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugBins.Location = New System.Drawing.Point(6, 19)
        Me.ugBins.Name = "ugBins"
        Me.ugBins.Size = New System.Drawing.Size(898, 209)
        Me.ugBins.TabIndex = 0
        Me.ugBins.Text = "UltraGrid1"
        '
        'UltraLabel12
        '
        Me.UltraLabel12.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance79.ForeColor = System.Drawing.Color.White
        Appearance79.TextVAlignAsString = "Middle"
        Me.UltraLabel12.Appearance = Appearance79
        Me.UltraLabel12.Font = New System.Drawing.Font("Arial", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(12, 12)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(275, 40)
        Me.UltraLabel12.TabIndex = 44
        Me.UltraLabel12.Text = "Pallets Bins Form"
        '
        'frmPalletNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(934, 511)
        Me.Controls.Add(Me.UltraLabel12)
        Me.Controls.Add(Me.gbBins)
        Me.Controls.Add(Me.gbPallet)
        Me.Controls.Add(Me.btnPrintCurrentPalletBins)
        Me.Controls.Add(Me.btnAddBins)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pbTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPalletNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pallet New Form"
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPallet.ResumeLayout(False)
        Me.gbPallet.PerformLayout()
        CType(Me.udtPalletTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtPalletDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPalletStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucProductID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucFishSpeciesID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPalletDestinationID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBins.ResumeLayout(False)
        CType(Me.ugBins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbTitle As PictureBox
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAddBins As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintCurrentPalletBins As Infragistics.Win.Misc.UltraButton
    Friend WithEvents gbPallet As GroupBox
    Friend WithEvents gbBins As GroupBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPalletID As TextBox
    Friend WithEvents ucPalletDestinationID As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblProduct As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblFishSpecies As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ucProductID As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucFishSpeciesID As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPalletFishSpecies As TextBox
    Friend WithEvents txtPalletMinWeight As TextBox
    Friend WithEvents txtPalletMaxWeight As TextBox
    Friend WithEvents chkPalletFinished As CheckBox
    Friend WithEvents btnUpdateFishSpecies As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ucPalletStatus As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnDeleteBinFromPallet As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnNewPallet As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ugBins As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents grsRecordSelector As GridRecordSelector
    Friend WithEvents udtPalletTime As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents udtPalletDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
End Class
