<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulkPrint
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
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lblSheet = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBoatLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestinationLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProductLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSpecieLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMin = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPallet = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBinWeight = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBinCount = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLabelNote = New Infragistics.Win.Misc.UltraLabel()
        Me.txtSheet = New System.Windows.Forms.TextBox()
        Me.lblBoat = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProduct = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSpecie = New Infragistics.Win.Misc.UltraLabel()
        Me.txtMin = New System.Windows.Forms.TextBox()
        Me.txtPallet = New System.Windows.Forms.TextBox()
        Me.txtBinWeight = New System.Windows.Forms.TextBox()
        Me.txtBinCount = New System.Windows.Forms.TextBox()
        Me.txtLabelNote = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblMax = New Infragistics.Win.Misc.UltraLabel()
        Me.txtMax = New System.Windows.Forms.TextBox()
        Me.chkLabelNote = New System.Windows.Forms.CheckBox()
        Me.ucSpecies = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucProducts = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucDestinations = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucBoats = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblPrompt = New Infragistics.Win.Misc.UltraLabel()
        Me.txtPrintQty = New System.Windows.Forms.TextBox()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.lblPrintQTY = New Infragistics.Win.Misc.UltraLabel()
        Me.btnAbortPrint = New Infragistics.Win.Misc.UltraButton()
        Me.btnStartPrint = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ucSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucDestinations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBoats, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSheet
        '
        Me.lblSheet.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.ForeColor = System.Drawing.Color.White
        Me.lblSheet.Appearance = Appearance1
        Me.lblSheet.Location = New System.Drawing.Point(6, 19)
        Me.lblSheet.Name = "lblSheet"
        Me.lblSheet.Size = New System.Drawing.Size(74, 20)
        Me.lblSheet.TabIndex = 0
        Me.lblSheet.Text = "Sheet :"
        '
        'lblBoatLabel
        '
        Me.lblBoatLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.lblBoatLabel.Appearance = Appearance2
        Me.lblBoatLabel.Location = New System.Drawing.Point(6, 45)
        Me.lblBoatLabel.Name = "lblBoatLabel"
        Me.lblBoatLabel.Size = New System.Drawing.Size(74, 20)
        Me.lblBoatLabel.TabIndex = 1
        Me.lblBoatLabel.Text = "Boat :"
        '
        'lblDestinationLabel
        '
        Me.lblDestinationLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.ForeColor = System.Drawing.Color.White
        Me.lblDestinationLabel.Appearance = Appearance3
        Me.lblDestinationLabel.Location = New System.Drawing.Point(6, 71)
        Me.lblDestinationLabel.Name = "lblDestinationLabel"
        Me.lblDestinationLabel.Size = New System.Drawing.Size(74, 20)
        Me.lblDestinationLabel.TabIndex = 2
        Me.lblDestinationLabel.Text = "Destination :"
        '
        'lblProductLabel
        '
        Me.lblProductLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance4.ForeColor = System.Drawing.Color.White
        Me.lblProductLabel.Appearance = Appearance4
        Me.lblProductLabel.Location = New System.Drawing.Point(6, 97)
        Me.lblProductLabel.Name = "lblProductLabel"
        Me.lblProductLabel.Size = New System.Drawing.Size(74, 20)
        Me.lblProductLabel.TabIndex = 3
        Me.lblProductLabel.Text = "Product :"
        '
        'lblSpecieLabel
        '
        Me.lblSpecieLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance5.ForeColor = System.Drawing.Color.White
        Me.lblSpecieLabel.Appearance = Appearance5
        Me.lblSpecieLabel.Location = New System.Drawing.Point(6, 123)
        Me.lblSpecieLabel.Name = "lblSpecieLabel"
        Me.lblSpecieLabel.Size = New System.Drawing.Size(74, 20)
        Me.lblSpecieLabel.TabIndex = 4
        Me.lblSpecieLabel.Text = "Specie :"
        '
        'lblMin
        '
        Me.lblMin.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance6.ForeColor = System.Drawing.Color.White
        Me.lblMin.Appearance = Appearance6
        Me.lblMin.Location = New System.Drawing.Point(6, 149)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(74, 20)
        Me.lblMin.TabIndex = 5
        Me.lblMin.Text = "Min :"
        '
        'lblPallet
        '
        Me.lblPallet.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance7.ForeColor = System.Drawing.Color.White
        Me.lblPallet.Appearance = Appearance7
        Me.lblPallet.Location = New System.Drawing.Point(8, 202)
        Me.lblPallet.Name = "lblPallet"
        Me.lblPallet.Size = New System.Drawing.Size(74, 20)
        Me.lblPallet.TabIndex = 6
        Me.lblPallet.Text = "Pallet :"
        '
        'lblBinWeight
        '
        Me.lblBinWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance8.ForeColor = System.Drawing.Color.White
        Me.lblBinWeight.Appearance = Appearance8
        Me.lblBinWeight.Location = New System.Drawing.Point(8, 228)
        Me.lblBinWeight.Name = "lblBinWeight"
        Me.lblBinWeight.Size = New System.Drawing.Size(74, 20)
        Me.lblBinWeight.TabIndex = 7
        Me.lblBinWeight.Text = "Bin Weight :"
        '
        'lblBinCount
        '
        Me.lblBinCount.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.lblBinCount.Appearance = Appearance9
        Me.lblBinCount.Location = New System.Drawing.Point(8, 254)
        Me.lblBinCount.Name = "lblBinCount"
        Me.lblBinCount.Size = New System.Drawing.Size(74, 20)
        Me.lblBinCount.TabIndex = 8
        Me.lblBinCount.Text = "Bin Count :"
        '
        'lblLabelNote
        '
        Me.lblLabelNote.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance10.ForeColor = System.Drawing.Color.White
        Me.lblLabelNote.Appearance = Appearance10
        Me.lblLabelNote.Location = New System.Drawing.Point(8, 280)
        Me.lblLabelNote.Name = "lblLabelNote"
        Me.lblLabelNote.Size = New System.Drawing.Size(74, 20)
        Me.lblLabelNote.TabIndex = 9
        Me.lblLabelNote.Text = "Label Note:"
        '
        'txtSheet
        '
        Me.txtSheet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtSheet.Enabled = False
        Me.txtSheet.Location = New System.Drawing.Point(103, 16)
        Me.txtSheet.Name = "txtSheet"
        Me.txtSheet.Size = New System.Drawing.Size(102, 20)
        Me.txtSheet.TabIndex = 11
        '
        'lblBoat
        '
        Me.lblBoat.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance11.ForeColor = System.Drawing.Color.White
        Appearance11.TextVAlignAsString = "Middle"
        Me.lblBoat.Appearance = Appearance11
        Me.lblBoat.Location = New System.Drawing.Point(209, 42)
        Me.lblBoat.Name = "lblBoat"
        Me.lblBoat.Size = New System.Drawing.Size(274, 21)
        Me.lblBoat.TabIndex = 13
        '
        'lblDestination
        '
        Me.lblDestination.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance12.ForeColor = System.Drawing.Color.White
        Appearance12.TextVAlignAsString = "Middle"
        Me.lblDestination.Appearance = Appearance12
        Me.lblDestination.Location = New System.Drawing.Point(209, 70)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(274, 21)
        Me.lblDestination.TabIndex = 15
        '
        'lblProduct
        '
        Me.lblProduct.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance13.ForeColor = System.Drawing.Color.White
        Appearance13.TextVAlignAsString = "Middle"
        Me.lblProduct.Appearance = Appearance13
        Me.lblProduct.Location = New System.Drawing.Point(209, 98)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(274, 21)
        Me.lblProduct.TabIndex = 17
        '
        'lblSpecie
        '
        Me.lblSpecie.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance14.ForeColor = System.Drawing.Color.White
        Appearance14.TextVAlignAsString = "Middle"
        Me.lblSpecie.Appearance = Appearance14
        Me.lblSpecie.Location = New System.Drawing.Point(209, 123)
        Me.lblSpecie.Name = "lblSpecie"
        Me.lblSpecie.Size = New System.Drawing.Size(274, 21)
        Me.lblSpecie.TabIndex = 19
        '
        'txtMin
        '
        Me.txtMin.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMin.Location = New System.Drawing.Point(103, 150)
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Size = New System.Drawing.Size(102, 20)
        Me.txtMin.TabIndex = 20
        '
        'txtPallet
        '
        Me.txtPallet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet.Location = New System.Drawing.Point(103, 202)
        Me.txtPallet.Name = "txtPallet"
        Me.txtPallet.Size = New System.Drawing.Size(102, 20)
        Me.txtPallet.TabIndex = 21
        '
        'txtBinWeight
        '
        Me.txtBinWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtBinWeight.Location = New System.Drawing.Point(103, 228)
        Me.txtBinWeight.Name = "txtBinWeight"
        Me.txtBinWeight.Size = New System.Drawing.Size(102, 20)
        Me.txtBinWeight.TabIndex = 22
        '
        'txtBinCount
        '
        Me.txtBinCount.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtBinCount.Location = New System.Drawing.Point(103, 254)
        Me.txtBinCount.Name = "txtBinCount"
        Me.txtBinCount.Size = New System.Drawing.Size(102, 20)
        Me.txtBinCount.TabIndex = 23
        '
        'txtLabelNote
        '
        Me.txtLabelNote.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtLabelNote.Location = New System.Drawing.Point(129, 280)
        Me.txtLabelNote.Name = "txtLabelNote"
        Me.txtLabelNote.Size = New System.Drawing.Size(324, 20)
        Me.txtLabelNote.TabIndex = 24
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.Controls.Add(Me.lblMax)
        Me.GroupBox1.Controls.Add(Me.txtMax)
        Me.GroupBox1.Controls.Add(Me.chkLabelNote)
        Me.GroupBox1.Controls.Add(Me.ucSpecies)
        Me.GroupBox1.Controls.Add(Me.ucProducts)
        Me.GroupBox1.Controls.Add(Me.ucDestinations)
        Me.GroupBox1.Controls.Add(Me.ucBoats)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.lblSheet)
        Me.GroupBox1.Controls.Add(Me.txtSheet)
        Me.GroupBox1.Controls.Add(Me.lblLabelNote)
        Me.GroupBox1.Controls.Add(Me.lblBoat)
        Me.GroupBox1.Controls.Add(Me.lblBinCount)
        Me.GroupBox1.Controls.Add(Me.txtLabelNote)
        Me.GroupBox1.Controls.Add(Me.lblBinWeight)
        Me.GroupBox1.Controls.Add(Me.txtBinCount)
        Me.GroupBox1.Controls.Add(Me.lblDestination)
        Me.GroupBox1.Controls.Add(Me.txtBinWeight)
        Me.GroupBox1.Controls.Add(Me.lblPallet)
        Me.GroupBox1.Controls.Add(Me.txtPallet)
        Me.GroupBox1.Controls.Add(Me.lblMin)
        Me.GroupBox1.Controls.Add(Me.lblBoatLabel)
        Me.GroupBox1.Controls.Add(Me.lblProduct)
        Me.GroupBox1.Controls.Add(Me.txtMin)
        Me.GroupBox1.Controls.Add(Me.lblSpecieLabel)
        Me.GroupBox1.Controls.Add(Me.lblDestinationLabel)
        Me.GroupBox1.Controls.Add(Me.lblSpecie)
        Me.GroupBox1.Controls.Add(Me.lblProductLabel)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(489, 453)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bulk Print Settings"
        '
        'lblMax
        '
        Me.lblMax.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance15.ForeColor = System.Drawing.Color.White
        Me.lblMax.Appearance = Appearance15
        Me.lblMax.Location = New System.Drawing.Point(6, 175)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(74, 20)
        Me.lblMax.TabIndex = 37
        Me.lblMax.Text = "Max :"
        '
        'txtMax
        '
        Me.txtMax.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMax.Location = New System.Drawing.Point(103, 176)
        Me.txtMax.Name = "txtMax"
        Me.txtMax.Size = New System.Drawing.Size(102, 20)
        Me.txtMax.TabIndex = 38
        '
        'chkLabelNote
        '
        Me.chkLabelNote.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkLabelNote.AutoSize = True
        Me.chkLabelNote.Checked = True
        Me.chkLabelNote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLabelNote.Location = New System.Drawing.Point(105, 283)
        Me.chkLabelNote.Name = "chkLabelNote"
        Me.chkLabelNote.Size = New System.Drawing.Size(15, 14)
        Me.chkLabelNote.TabIndex = 36
        Me.chkLabelNote.UseVisualStyleBackColor = True
        '
        'ucSpecies
        '
        Me.ucSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Appearance16.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucSpecies.DisplayLayout.Appearance = Appearance16
        Me.ucSpecies.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucSpecies.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance17.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance17.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance17.BorderColor = System.Drawing.SystemColors.Window
        Me.ucSpecies.DisplayLayout.GroupByBox.Appearance = Appearance17
        Appearance18.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucSpecies.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance18
        Me.ucSpecies.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance19.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance19.BackColor2 = System.Drawing.SystemColors.Control
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucSpecies.DisplayLayout.GroupByBox.PromptAppearance = Appearance19
        Me.ucSpecies.DisplayLayout.MaxColScrollRegions = 1
        Me.ucSpecies.DisplayLayout.MaxRowScrollRegions = 1
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Appearance20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucSpecies.DisplayLayout.Override.ActiveCellAppearance = Appearance20
        Appearance21.BackColor = System.Drawing.SystemColors.Highlight
        Appearance21.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucSpecies.DisplayLayout.Override.ActiveRowAppearance = Appearance21
        Me.ucSpecies.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucSpecies.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Me.ucSpecies.DisplayLayout.Override.CardAreaAppearance = Appearance22
        Appearance23.BorderColor = System.Drawing.Color.Silver
        Appearance23.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucSpecies.DisplayLayout.Override.CellAppearance = Appearance23
        Me.ucSpecies.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucSpecies.DisplayLayout.Override.CellPadding = 0
        Appearance24.BackColor = System.Drawing.SystemColors.Control
        Appearance24.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance24.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance24.BorderColor = System.Drawing.SystemColors.Window
        Me.ucSpecies.DisplayLayout.Override.GroupByRowAppearance = Appearance24
        Appearance25.TextHAlignAsString = "Left"
        Me.ucSpecies.DisplayLayout.Override.HeaderAppearance = Appearance25
        Me.ucSpecies.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucSpecies.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance26.BackColor = System.Drawing.SystemColors.Window
        Appearance26.BorderColor = System.Drawing.Color.Silver
        Me.ucSpecies.DisplayLayout.Override.RowAppearance = Appearance26
        Me.ucSpecies.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance27.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucSpecies.DisplayLayout.Override.TemplateAddRowAppearance = Appearance27
        Me.ucSpecies.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucSpecies.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucSpecies.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucSpecies.Location = New System.Drawing.Point(103, 123)
        Me.ucSpecies.Name = "ucSpecies"
        Me.ucSpecies.Size = New System.Drawing.Size(100, 22)
        Me.ucSpecies.TabIndex = 35
        '
        'ucProducts
        '
        Me.ucProducts.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance28.BackColor = System.Drawing.SystemColors.Window
        Appearance28.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucProducts.DisplayLayout.Appearance = Appearance28
        Me.ucProducts.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucProducts.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance29.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance29.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance29.BorderColor = System.Drawing.SystemColors.Window
        Me.ucProducts.DisplayLayout.GroupByBox.Appearance = Appearance29
        Appearance30.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucProducts.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance30
        Me.ucProducts.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance31.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance31.BackColor2 = System.Drawing.SystemColors.Control
        Appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance31.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucProducts.DisplayLayout.GroupByBox.PromptAppearance = Appearance31
        Me.ucProducts.DisplayLayout.MaxColScrollRegions = 1
        Me.ucProducts.DisplayLayout.MaxRowScrollRegions = 1
        Appearance32.BackColor = System.Drawing.SystemColors.Window
        Appearance32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucProducts.DisplayLayout.Override.ActiveCellAppearance = Appearance32
        Appearance33.BackColor = System.Drawing.SystemColors.Highlight
        Appearance33.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucProducts.DisplayLayout.Override.ActiveRowAppearance = Appearance33
        Me.ucProducts.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucProducts.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance34.BackColor = System.Drawing.SystemColors.Window
        Me.ucProducts.DisplayLayout.Override.CardAreaAppearance = Appearance34
        Appearance35.BorderColor = System.Drawing.Color.Silver
        Appearance35.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucProducts.DisplayLayout.Override.CellAppearance = Appearance35
        Me.ucProducts.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucProducts.DisplayLayout.Override.CellPadding = 0
        Appearance36.BackColor = System.Drawing.SystemColors.Control
        Appearance36.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance36.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance36.BorderColor = System.Drawing.SystemColors.Window
        Me.ucProducts.DisplayLayout.Override.GroupByRowAppearance = Appearance36
        Appearance37.TextHAlignAsString = "Left"
        Me.ucProducts.DisplayLayout.Override.HeaderAppearance = Appearance37
        Me.ucProducts.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucProducts.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance38.BackColor = System.Drawing.SystemColors.Window
        Appearance38.BorderColor = System.Drawing.Color.Silver
        Me.ucProducts.DisplayLayout.Override.RowAppearance = Appearance38
        Me.ucProducts.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance39.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucProducts.DisplayLayout.Override.TemplateAddRowAppearance = Appearance39
        Me.ucProducts.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucProducts.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucProducts.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucProducts.Location = New System.Drawing.Point(103, 97)
        Me.ucProducts.Name = "ucProducts"
        Me.ucProducts.Size = New System.Drawing.Size(100, 22)
        Me.ucProducts.TabIndex = 34
        '
        'ucDestinations
        '
        Me.ucDestinations.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance40.BackColor = System.Drawing.SystemColors.Window
        Appearance40.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucDestinations.DisplayLayout.Appearance = Appearance40
        Me.ucDestinations.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucDestinations.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance41.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance41.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance41.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestinations.DisplayLayout.GroupByBox.Appearance = Appearance41
        Appearance42.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestinations.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance42
        Me.ucDestinations.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance43.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance43.BackColor2 = System.Drawing.SystemColors.Control
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance43.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestinations.DisplayLayout.GroupByBox.PromptAppearance = Appearance43
        Me.ucDestinations.DisplayLayout.MaxColScrollRegions = 1
        Me.ucDestinations.DisplayLayout.MaxRowScrollRegions = 1
        Appearance44.BackColor = System.Drawing.SystemColors.Window
        Appearance44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucDestinations.DisplayLayout.Override.ActiveCellAppearance = Appearance44
        Appearance45.BackColor = System.Drawing.SystemColors.Highlight
        Appearance45.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucDestinations.DisplayLayout.Override.ActiveRowAppearance = Appearance45
        Me.ucDestinations.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucDestinations.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance46.BackColor = System.Drawing.SystemColors.Window
        Me.ucDestinations.DisplayLayout.Override.CardAreaAppearance = Appearance46
        Appearance47.BorderColor = System.Drawing.Color.Silver
        Appearance47.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucDestinations.DisplayLayout.Override.CellAppearance = Appearance47
        Me.ucDestinations.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucDestinations.DisplayLayout.Override.CellPadding = 0
        Appearance48.BackColor = System.Drawing.SystemColors.Control
        Appearance48.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance48.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance48.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestinations.DisplayLayout.Override.GroupByRowAppearance = Appearance48
        Appearance49.TextHAlignAsString = "Left"
        Me.ucDestinations.DisplayLayout.Override.HeaderAppearance = Appearance49
        Me.ucDestinations.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucDestinations.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance50.BackColor = System.Drawing.SystemColors.Window
        Appearance50.BorderColor = System.Drawing.Color.Silver
        Me.ucDestinations.DisplayLayout.Override.RowAppearance = Appearance50
        Me.ucDestinations.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance51.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucDestinations.DisplayLayout.Override.TemplateAddRowAppearance = Appearance51
        Me.ucDestinations.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucDestinations.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucDestinations.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucDestinations.Location = New System.Drawing.Point(103, 70)
        Me.ucDestinations.Name = "ucDestinations"
        Me.ucDestinations.Size = New System.Drawing.Size(100, 22)
        Me.ucDestinations.TabIndex = 33
        '
        'ucBoats
        '
        Me.ucBoats.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance52.BackColor = System.Drawing.SystemColors.Window
        Appearance52.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucBoats.DisplayLayout.Appearance = Appearance52
        Me.ucBoats.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucBoats.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance53.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance53.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance53.BorderColor = System.Drawing.SystemColors.Window
        Me.ucBoats.DisplayLayout.GroupByBox.Appearance = Appearance53
        Appearance54.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucBoats.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance54
        Me.ucBoats.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance55.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance55.BackColor2 = System.Drawing.SystemColors.Control
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance55.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucBoats.DisplayLayout.GroupByBox.PromptAppearance = Appearance55
        Me.ucBoats.DisplayLayout.MaxColScrollRegions = 1
        Me.ucBoats.DisplayLayout.MaxRowScrollRegions = 1
        Appearance56.BackColor = System.Drawing.SystemColors.Window
        Appearance56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucBoats.DisplayLayout.Override.ActiveCellAppearance = Appearance56
        Appearance57.BackColor = System.Drawing.SystemColors.Highlight
        Appearance57.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucBoats.DisplayLayout.Override.ActiveRowAppearance = Appearance57
        Me.ucBoats.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucBoats.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance58.BackColor = System.Drawing.SystemColors.Window
        Me.ucBoats.DisplayLayout.Override.CardAreaAppearance = Appearance58
        Appearance59.BorderColor = System.Drawing.Color.Silver
        Appearance59.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucBoats.DisplayLayout.Override.CellAppearance = Appearance59
        Me.ucBoats.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucBoats.DisplayLayout.Override.CellPadding = 0
        Appearance60.BackColor = System.Drawing.SystemColors.Control
        Appearance60.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance60.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance60.BorderColor = System.Drawing.SystemColors.Window
        Me.ucBoats.DisplayLayout.Override.GroupByRowAppearance = Appearance60
        Appearance61.TextHAlignAsString = "Left"
        Me.ucBoats.DisplayLayout.Override.HeaderAppearance = Appearance61
        Me.ucBoats.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucBoats.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance62.BackColor = System.Drawing.SystemColors.Window
        Appearance62.BorderColor = System.Drawing.Color.Silver
        Me.ucBoats.DisplayLayout.Override.RowAppearance = Appearance62
        Me.ucBoats.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance63.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucBoats.DisplayLayout.Override.TemplateAddRowAppearance = Appearance63
        Me.ucBoats.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucBoats.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucBoats.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucBoats.Location = New System.Drawing.Point(103, 43)
        Me.ucBoats.Name = "ucBoats"
        Me.ucBoats.Size = New System.Drawing.Size(100, 22)
        Me.ucBoats.TabIndex = 32
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lblPrompt)
        Me.GroupBox2.Controls.Add(Me.txtPrintQty)
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Controls.Add(Me.lblPrintQTY)
        Me.GroupBox2.Controls.Add(Me.btnAbortPrint)
        Me.GroupBox2.Controls.Add(Me.btnStartPrint)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 317)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(489, 136)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        '
        'lblPrompt
        '
        Me.lblPrompt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPrompt.Location = New System.Drawing.Point(5, 106)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(476, 23)
        Me.lblPrompt.TabIndex = 36
        '
        'txtPrintQty
        '
        Me.txtPrintQty.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPrintQty.Location = New System.Drawing.Point(101, 21)
        Me.txtPrintQty.Name = "txtPrintQty"
        Me.txtPrintQty.Size = New System.Drawing.Size(100, 20)
        Me.txtPrintQty.TabIndex = 32
        Me.txtPrintQty.Text = "0"
        Me.txtPrintQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance64.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Appearance = Appearance64
        Me.btnClose.Location = New System.Drawing.Point(361, 60)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(120, 40)
        Me.btnClose.TabIndex = 35
        Me.btnClose.Text = "Close"
        '
        'lblPrintQTY
        '
        Me.lblPrintQTY.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance65.ForeColor = System.Drawing.Color.White
        Me.lblPrintQTY.Appearance = Appearance65
        Me.lblPrintQTY.Location = New System.Drawing.Point(4, 21)
        Me.lblPrintQTY.Name = "lblPrintQTY"
        Me.lblPrintQTY.Size = New System.Drawing.Size(74, 20)
        Me.lblPrintQTY.TabIndex = 31
        Me.lblPrintQTY.Text = "Print QTY :"
        '
        'btnAbortPrint
        '
        Me.btnAbortPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance66.ForeColor = System.Drawing.Color.Black
        Me.btnAbortPrint.Appearance = Appearance66
        Me.btnAbortPrint.Location = New System.Drawing.Point(140, 60)
        Me.btnAbortPrint.Name = "btnAbortPrint"
        Me.btnAbortPrint.Size = New System.Drawing.Size(120, 40)
        Me.btnAbortPrint.TabIndex = 34
        Me.btnAbortPrint.Text = "Abort Print"
        '
        'btnStartPrint
        '
        Me.btnStartPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance67.ForeColor = System.Drawing.Color.Black
        Me.btnStartPrint.Appearance = Appearance67
        Me.btnStartPrint.Location = New System.Drawing.Point(4, 60)
        Me.btnStartPrint.Name = "btnStartPrint"
        Me.btnStartPrint.Size = New System.Drawing.Size(120, 40)
        Me.btnStartPrint.TabIndex = 33
        Me.btnStartPrint.Text = "Start Print"
        '
        'frmBulkPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(513, 494)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBulkPrint"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ucSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucProducts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucDestinations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBoats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSheet As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBoatLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestinationLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProductLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSpecieLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMin As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPallet As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBinWeight As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBinCount As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabelNote As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtSheet As System.Windows.Forms.TextBox
    Friend WithEvents lblBoat As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProduct As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSpecie As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtMin As System.Windows.Forms.TextBox
    Friend WithEvents txtPallet As System.Windows.Forms.TextBox
    Friend WithEvents txtBinWeight As System.Windows.Forms.TextBox
    Friend WithEvents txtBinCount As System.Windows.Forms.TextBox
    Friend WithEvents txtLabelNote As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ucSpecies As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucProducts As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucDestinations As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucBoats As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents chkLabelNote As System.Windows.Forms.CheckBox
    Friend WithEvents lblPrompt As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPrintQty As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblPrintQTY As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnAbortPrint As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnStartPrint As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblMax As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtMax As System.Windows.Forms.TextBox
End Class
