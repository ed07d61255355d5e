<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPalletBins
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPalletBins))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Me.pbTitle = New System.Windows.Forms.PictureBox()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.btnAddSelectedToPallet = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnClearAll = New Infragistics.Win.Misc.UltraButton()
        Me.btnClearFilter = New Infragistics.Win.Misc.UltraButton()
        Me.btnFilter = New Infragistics.Win.Misc.UltraButton()
        Me.btnSelectAll = New Infragistics.Win.Misc.UltraButton()
        Me.txtMaxWeight = New System.Windows.Forms.TextBox()
        Me.txtMinWeight = New System.Windows.Forms.TextBox()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProduct = New Infragistics.Win.Misc.UltraLabel()
        Me.lblishSpecies = New Infragistics.Win.Misc.UltraLabel()
        Me.ucDestinations = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucProducts = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.ucSpecies = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ugBins = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.grsRecordSelector = New Seafood_Management_System.GridRecordSelector()
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ucDestinations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ugBins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbTitle
        '
        Me.pbTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbTitle.Location = New System.Drawing.Point(12, 12)
        Me.pbTitle.Name = "pbTitle"
        Me.pbTitle.Size = New System.Drawing.Size(446, 52)
        Me.pbTitle.TabIndex = 0
        Me.pbTitle.TabStop = False
        Me.pbTitle.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnClose.Appearance = Appearance1
        Me.btnClose.Location = New System.Drawing.Point(820, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 35
        '
        'btnAddSelectedToPallet
        '
        Me.btnAddSelectedToPallet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAddSelectedToPallet.Location = New System.Drawing.Point(706, 12)
        Me.btnAddSelectedToPallet.Name = "btnAddSelectedToPallet"
        Me.btnAddSelectedToPallet.Size = New System.Drawing.Size(108, 40)
        Me.btnAddSelectedToPallet.TabIndex = 36
        Me.btnAddSelectedToPallet.Text = "Add Selected to Pallet"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.Controls.Add(Me.btnClearAll)
        Me.GroupBox1.Controls.Add(Me.btnClearFilter)
        Me.GroupBox1.Controls.Add(Me.btnFilter)
        Me.GroupBox1.Controls.Add(Me.btnSelectAll)
        Me.GroupBox1.Controls.Add(Me.txtMaxWeight)
        Me.GroupBox1.Controls.Add(Me.txtMinWeight)
        Me.GroupBox1.Controls.Add(Me.UltraLabel5)
        Me.GroupBox1.Controls.Add(Me.UltraLabel4)
        Me.GroupBox1.Controls.Add(Me.lblDestination)
        Me.GroupBox1.Controls.Add(Me.lblProduct)
        Me.GroupBox1.Controls.Add(Me.lblishSpecies)
        Me.GroupBox1.Controls.Add(Me.ucDestinations)
        Me.GroupBox1.Controls.Add(Me.ucProducts)
        Me.GroupBox1.Controls.Add(Me.ucSpecies)
        Me.GroupBox1.Controls.Add(Me.UltraLabel3)
        Me.GroupBox1.Controls.Add(Me.UltraLabel2)
        Me.GroupBox1.Controls.Add(Me.UltraLabel1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 70)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(848, 94)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bins Filters"
        '
        'btnClearAll
        '
        Me.btnClearAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.ForeColor = System.Drawing.Color.Black
        Me.btnClearAll.Appearance = Appearance2
        Me.btnClearAll.Location = New System.Drawing.Point(658, 48)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(89, 32)
        Me.btnClearAll.TabIndex = 42
        Me.btnClearAll.Text = "Clear All"
        '
        'btnClearFilter
        '
        Me.btnClearFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.btnClearFilter.Appearance = Appearance7
        Me.btnClearFilter.Location = New System.Drawing.Point(753, 48)
        Me.btnClearFilter.Name = "btnClearFilter"
        Me.btnClearFilter.Size = New System.Drawing.Size(89, 32)
        Me.btnClearFilter.TabIndex = 41
        Me.btnClearFilter.Text = "Clear Filter"
        '
        'btnFilter
        '
        Me.btnFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.ForeColor = System.Drawing.Color.Black
        Me.btnFilter.Appearance = Appearance3
        Me.btnFilter.Location = New System.Drawing.Point(753, 10)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(89, 32)
        Me.btnFilter.TabIndex = 40
        Me.btnFilter.Text = "Filter"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance4.ForeColor = System.Drawing.Color.Black
        Me.btnSelectAll.Appearance = Appearance4
        Me.btnSelectAll.Location = New System.Drawing.Point(658, 11)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(89, 32)
        Me.btnSelectAll.TabIndex = 39
        Me.btnSelectAll.Text = "Select All"
        '
        'txtMaxWeight
        '
        Me.txtMaxWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMaxWeight.Location = New System.Drawing.Point(558, 43)
        Me.txtMaxWeight.Name = "txtMaxWeight"
        Me.txtMaxWeight.Size = New System.Drawing.Size(81, 20)
        Me.txtMaxWeight.TabIndex = 12
        '
        'txtMinWeight
        '
        Me.txtMinWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMinWeight.Location = New System.Drawing.Point(558, 21)
        Me.txtMinWeight.Name = "txtMinWeight"
        Me.txtMinWeight.Size = New System.Drawing.Size(81, 20)
        Me.txtMinWeight.TabIndex = 11
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance5.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance5
        Me.UltraLabel5.Location = New System.Drawing.Point(452, 42)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel5.TabIndex = 10
        Me.UltraLabel5.Text = "Max Weight"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance6.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance6
        Me.UltraLabel4.Location = New System.Drawing.Point(452, 19)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel4.TabIndex = 9
        Me.UltraLabel4.Text = "Min Weight"
        '
        'lblDestination
        '
        Me.lblDestination.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance8.TextVAlignAsString = "Middle"
        Me.lblDestination.Appearance = Appearance8
        Me.lblDestination.Location = New System.Drawing.Point(173, 66)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(154, 22)
        Me.lblDestination.TabIndex = 8
        '
        'lblProduct
        '
        Me.lblProduct.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance9.TextVAlignAsString = "Middle"
        Me.lblProduct.Appearance = Appearance9
        Me.lblProduct.Location = New System.Drawing.Point(173, 42)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(273, 22)
        Me.lblProduct.TabIndex = 7
        '
        'lblishSpecies
        '
        Me.lblishSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance10.TextVAlignAsString = "Middle"
        Me.lblishSpecies.Appearance = Appearance10
        Me.lblishSpecies.Location = New System.Drawing.Point(173, 20)
        Me.lblishSpecies.Name = "lblishSpecies"
        Me.lblishSpecies.Size = New System.Drawing.Size(273, 22)
        Me.lblishSpecies.TabIndex = 6
        '
        'ucDestinations
        '
        Me.ucDestinations.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucDestinations.DisplayLayout.Appearance = Appearance11
        Me.ucDestinations.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucDestinations.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance12.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestinations.DisplayLayout.GroupByBox.Appearance = Appearance12
        Appearance13.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestinations.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance13
        Me.ucDestinations.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance14.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance14.BackColor2 = System.Drawing.SystemColors.Control
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance14.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucDestinations.DisplayLayout.GroupByBox.PromptAppearance = Appearance14
        Me.ucDestinations.DisplayLayout.MaxColScrollRegions = 1
        Me.ucDestinations.DisplayLayout.MaxRowScrollRegions = 1
        Appearance15.BackColor = System.Drawing.SystemColors.Window
        Appearance15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucDestinations.DisplayLayout.Override.ActiveCellAppearance = Appearance15
        Appearance16.BackColor = System.Drawing.SystemColors.Highlight
        Appearance16.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucDestinations.DisplayLayout.Override.ActiveRowAppearance = Appearance16
        Me.ucDestinations.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucDestinations.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Me.ucDestinations.DisplayLayout.Override.CardAreaAppearance = Appearance17
        Appearance18.BorderColor = System.Drawing.Color.Silver
        Appearance18.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucDestinations.DisplayLayout.Override.CellAppearance = Appearance18
        Me.ucDestinations.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucDestinations.DisplayLayout.Override.CellPadding = 0
        Appearance19.BackColor = System.Drawing.SystemColors.Control
        Appearance19.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance19.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance19.BorderColor = System.Drawing.SystemColors.Window
        Me.ucDestinations.DisplayLayout.Override.GroupByRowAppearance = Appearance19
        Appearance20.TextHAlignAsString = "Left"
        Me.ucDestinations.DisplayLayout.Override.HeaderAppearance = Appearance20
        Me.ucDestinations.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucDestinations.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance21.BackColor = System.Drawing.SystemColors.Window
        Appearance21.BorderColor = System.Drawing.Color.Silver
        Me.ucDestinations.DisplayLayout.Override.RowAppearance = Appearance21
        Me.ucDestinations.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance22.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucDestinations.DisplayLayout.Override.TemplateAddRowAppearance = Appearance22
        Me.ucDestinations.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ucDestinations.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucDestinations.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucDestinations.Location = New System.Drawing.Point(112, 66)
        Me.ucDestinations.Name = "ucDestinations"
        Me.ucDestinations.Size = New System.Drawing.Size(55, 22)
        Me.ucDestinations.TabIndex = 5
        '
        'ucProducts
        '
        Me.ucProducts.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucProducts.DisplayLayout.Appearance = Appearance23
        Me.ucProducts.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucProducts.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance24.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance24.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance24.BorderColor = System.Drawing.SystemColors.Window
        Me.ucProducts.DisplayLayout.GroupByBox.Appearance = Appearance24
        Appearance25.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucProducts.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance25
        Me.ucProducts.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance26.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance26.BackColor2 = System.Drawing.SystemColors.Control
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance26.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucProducts.DisplayLayout.GroupByBox.PromptAppearance = Appearance26
        Me.ucProducts.DisplayLayout.MaxColScrollRegions = 1
        Me.ucProducts.DisplayLayout.MaxRowScrollRegions = 1
        Appearance27.BackColor = System.Drawing.SystemColors.Window
        Appearance27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucProducts.DisplayLayout.Override.ActiveCellAppearance = Appearance27
        Appearance28.BackColor = System.Drawing.SystemColors.Highlight
        Appearance28.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucProducts.DisplayLayout.Override.ActiveRowAppearance = Appearance28
        Me.ucProducts.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucProducts.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Me.ucProducts.DisplayLayout.Override.CardAreaAppearance = Appearance29
        Appearance30.BorderColor = System.Drawing.Color.Silver
        Appearance30.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucProducts.DisplayLayout.Override.CellAppearance = Appearance30
        Me.ucProducts.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucProducts.DisplayLayout.Override.CellPadding = 0
        Appearance31.BackColor = System.Drawing.SystemColors.Control
        Appearance31.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance31.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance31.BorderColor = System.Drawing.SystemColors.Window
        Me.ucProducts.DisplayLayout.Override.GroupByRowAppearance = Appearance31
        Appearance32.TextHAlignAsString = "Left"
        Me.ucProducts.DisplayLayout.Override.HeaderAppearance = Appearance32
        Me.ucProducts.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucProducts.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance33.BackColor = System.Drawing.SystemColors.Window
        Appearance33.BorderColor = System.Drawing.Color.Silver
        Me.ucProducts.DisplayLayout.Override.RowAppearance = Appearance33
        Me.ucProducts.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance34.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucProducts.DisplayLayout.Override.TemplateAddRowAppearance = Appearance34
        Me.ucProducts.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ucProducts.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucProducts.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucProducts.Location = New System.Drawing.Point(112, 43)
        Me.ucProducts.Name = "ucProducts"
        Me.ucProducts.Size = New System.Drawing.Size(55, 22)
        Me.ucProducts.TabIndex = 4
        '
        'ucSpecies
        '
        Me.ucSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucSpecies.DisplayLayout.Appearance = Appearance35
        Me.ucSpecies.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucSpecies.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance36.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance36.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance36.BorderColor = System.Drawing.SystemColors.Window
        Me.ucSpecies.DisplayLayout.GroupByBox.Appearance = Appearance36
        Appearance37.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucSpecies.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance37
        Me.ucSpecies.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance38.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance38.BackColor2 = System.Drawing.SystemColors.Control
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance38.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucSpecies.DisplayLayout.GroupByBox.PromptAppearance = Appearance38
        Me.ucSpecies.DisplayLayout.MaxColScrollRegions = 1
        Me.ucSpecies.DisplayLayout.MaxRowScrollRegions = 1
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucSpecies.DisplayLayout.Override.ActiveCellAppearance = Appearance39
        Appearance40.BackColor = System.Drawing.SystemColors.Highlight
        Appearance40.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucSpecies.DisplayLayout.Override.ActiveRowAppearance = Appearance40
        Me.ucSpecies.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucSpecies.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance41.BackColor = System.Drawing.SystemColors.Window
        Me.ucSpecies.DisplayLayout.Override.CardAreaAppearance = Appearance41
        Appearance42.BorderColor = System.Drawing.Color.Silver
        Appearance42.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucSpecies.DisplayLayout.Override.CellAppearance = Appearance42
        Me.ucSpecies.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ucSpecies.DisplayLayout.Override.CellPadding = 0
        Appearance43.BackColor = System.Drawing.SystemColors.Control
        Appearance43.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance43.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance43.BorderColor = System.Drawing.SystemColors.Window
        Me.ucSpecies.DisplayLayout.Override.GroupByRowAppearance = Appearance43
        Appearance44.TextHAlignAsString = "Left"
        Me.ucSpecies.DisplayLayout.Override.HeaderAppearance = Appearance44
        Me.ucSpecies.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ucSpecies.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Appearance45.BorderColor = System.Drawing.Color.Silver
        Me.ucSpecies.DisplayLayout.Override.RowAppearance = Appearance45
        Me.ucSpecies.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance46.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucSpecies.DisplayLayout.Override.TemplateAddRowAppearance = Appearance46
        Me.ucSpecies.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ucSpecies.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucSpecies.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucSpecies.Location = New System.Drawing.Point(112, 20)
        Me.ucSpecies.Name = "ucSpecies"
        Me.ucSpecies.Size = New System.Drawing.Size(55, 22)
        Me.ucSpecies.TabIndex = 3
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance47.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance47
        Me.UltraLabel3.Location = New System.Drawing.Point(6, 65)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(100, 17)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Destination"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance48.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance48
        Me.UltraLabel2.Location = New System.Drawing.Point(6, 42)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(100, 17)
        Me.UltraLabel2.TabIndex = 1
        Me.UltraLabel2.Text = "Product"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance49.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance49
        Me.UltraLabel1.Location = New System.Drawing.Point(6, 19)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(100, 17)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Species"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.Controls.Add(Me.grsRecordSelector)
        Me.GroupBox2.Controls.Add(Me.ugBins)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(12, 158)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(848, 305)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bins"
        '
        'ugBins
        '
        Me.ugBins.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance50.BackColor = System.Drawing.SystemColors.Window
        Appearance50.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugBins.DisplayLayout.Appearance = Appearance50
        Me.ugBins.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugBins.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance51.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance51.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance51.BorderColor = System.Drawing.SystemColors.Window
        Me.ugBins.DisplayLayout.GroupByBox.Appearance = Appearance51
        Appearance52.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugBins.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance52
        Me.ugBins.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance53.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance53.BackColor2 = System.Drawing.SystemColors.Control
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance53.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugBins.DisplayLayout.GroupByBox.PromptAppearance = Appearance53
        Me.ugBins.DisplayLayout.MaxColScrollRegions = 1
        Me.ugBins.DisplayLayout.MaxRowScrollRegions = 1
        Appearance54.BackColor = System.Drawing.SystemColors.Window
        Appearance54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugBins.DisplayLayout.Override.ActiveCellAppearance = Appearance54
        Appearance55.BackColor = System.Drawing.SystemColors.Highlight
        Appearance55.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugBins.DisplayLayout.Override.ActiveRowAppearance = Appearance55
        Me.ugBins.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugBins.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance56.BackColor = System.Drawing.SystemColors.Window
        Me.ugBins.DisplayLayout.Override.CardAreaAppearance = Appearance56
        Appearance57.BorderColor = System.Drawing.Color.Silver
        Appearance57.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugBins.DisplayLayout.Override.CellAppearance = Appearance57
        Me.ugBins.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugBins.DisplayLayout.Override.CellPadding = 0
        Appearance58.BackColor = System.Drawing.SystemColors.Control
        Appearance58.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance58.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance58.BorderColor = System.Drawing.SystemColors.Window
        Me.ugBins.DisplayLayout.Override.GroupByRowAppearance = Appearance58
        Appearance59.TextHAlignAsString = "Left"
        Me.ugBins.DisplayLayout.Override.HeaderAppearance = Appearance59
        Me.ugBins.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugBins.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance60.BackColor = System.Drawing.SystemColors.Window
        Appearance60.BorderColor = System.Drawing.Color.Silver
        Me.ugBins.DisplayLayout.Override.RowAppearance = Appearance60
        Me.ugBins.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance61.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugBins.DisplayLayout.Override.TemplateAddRowAppearance = Appearance61
        Me.ugBins.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugBins.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugBins.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugBins.Location = New System.Drawing.Point(6, 19)
        Me.ugBins.Name = "ugBins"
        Me.ugBins.Size = New System.Drawing.Size(836, 252)
        Me.ugBins.TabIndex = 0
        Me.ugBins.Text = "UltraGrid1"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance62.ForeColor = System.Drawing.Color.White
        Appearance62.TextVAlignAsString = "Middle"
        Me.UltraLabel6.Appearance = Appearance62
        Me.UltraLabel6.Font = New System.Drawing.Font("Arial", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(12, 12)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(446, 52)
        Me.UltraLabel6.TabIndex = 43
        Me.UltraLabel6.Text = "UnAlocated Bins Form"
        '
        'grsRecordSelector
        '
        Me.grsRecordSelector.BackColor = System.Drawing.Color.White
        Me.grsRecordSelector.Location = New System.Drawing.Point(6, 271)
        Me.grsRecordSelector.Name = "grsRecordSelector"
        Me.grsRecordSelector.ShowCount = True
        Me.grsRecordSelector.Size = New System.Drawing.Size(836, 28)
        Me.grsRecordSelector.TabIndex = 69
        '
        'frmPalletBins
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(872, 475)
        Me.Controls.Add(Me.UltraLabel6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnAddSelectedToPallet)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pbTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPalletBins"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pallet Bins"
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ucDestinations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucProducts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.ugBins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbTitle As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAddSelectedToPallet As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDestination As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProduct As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblishSpecies As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ucDestinations As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucProducts As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents ucSpecies As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtMaxWeight As System.Windows.Forms.TextBox
    Friend WithEvents txtMinWeight As System.Windows.Forms.TextBox
    Friend WithEvents btnClearAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClearFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnFilter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSelectAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ugBins As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents grsRecordSelector As GridRecordSelector
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
End Class
