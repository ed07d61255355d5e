Partial Class frmSheets
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSheets))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance128 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance129 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance130 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance133 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance134 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance135 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance136 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance137 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance138 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance141 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance142 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance143 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance144 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance146 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance147 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance148 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance149 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance150 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance158 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance153 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance161 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance162 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance165 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance166 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance167 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance168 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance169 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance170 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance171 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance172 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance173 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance174 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance175 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance176 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance177 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance178 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance179 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance180 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance181 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance182 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance183 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance184 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance185 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance186 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance187 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance192 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance188 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance189 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance190 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance191 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.btnMemo = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grsRecordSelectorBinDetails = New Seafood_Management_System.GridRecordSelector()
        Me.grsRecordSelectorBinListing = New Seafood_Management_System.GridRecordSelector()
        Me.ugSheetDestTotals = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ugSheetBoatTotals = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ugSheetBinDetailsSubForm = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ugSheetBinSubForm = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRefreshTotals = New Infragistics.Win.Misc.UltraButton()
        Me.lblBoats = New Infragistics.Win.Misc.UltraLabel()
        Me.lblF10 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblF6 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblF5 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblF4 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblF3 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblF2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblF1 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnPrintSheetReport = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintLabel = New Infragistics.Win.Misc.UltraButton()
        Me.txtTotalBinCount = New System.Windows.Forms.TextBox()
        Me.txtTotalBinWeight = New System.Windows.Forms.TextBox()
        Me.lblBinCount = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBinWeight = New Infragistics.Win.Misc.UltraLabel()
        Me.btnBulkPrint = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintTag = New Infragistics.Win.Misc.UltraButton()
        Me.btnDestinationLabels = New Infragistics.Win.Misc.UltraButton()
        Me.lblBinDetails = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBinListings = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ugSheetsTotalAll = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ugSheetsTotalStock = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ugSheetTotalsNonStock = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.lblAll = New Infragistics.Win.Misc.UltraLabel()
        Me.lblStock = New Infragistics.Win.Misc.UltraLabel()
        Me.lblNonStock = New Infragistics.Win.Misc.UltraLabel()
        Me.btnDeleteCurrentBin = New Infragistics.Win.Misc.UltraButton()
        Me.btnSnapshot = New Infragistics.Win.Misc.UltraButton()
        Me.btnBoatTripInfo = New Infragistics.Win.Misc.UltraButton()
        Me.lblSnapshot = New System.Windows.Forms.Label()
        Me.chkSnapshot = New System.Windows.Forms.CheckBox()
        Me.btnFindSheets = New Infragistics.Win.Misc.UltraButton()
        Me.btnFindBin = New Infragistics.Win.Misc.UltraButton()
        Me.btnNew = New Infragistics.Win.Misc.UltraButton()
        Me.btnLast = New Infragistics.Win.Misc.UltraButton()
        Me.btnNext = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrevious = New Infragistics.Win.Misc.UltraButton()
        Me.btnFirst = New Infragistics.Win.Misc.UltraButton()
        Me.ucEmployees = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtDailyStaff = New System.Windows.Forms.TextBox()
        Me.txtSheetDate = New System.Windows.Forms.TextBox()
        Me.txtSheetNo = New System.Windows.Forms.TextBox()
        Me.lblDailyStaff = New Infragistics.Win.Misc.UltraLabel()
        Me.lblEmployee = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDate = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSheetNo = New Infragistics.Win.Misc.UltraLabel()
        Me.brnOpenPallets = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ugSheetDestTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugSheetBoatTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugSheetBinDetailsSubForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugSheetBinSubForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ugSheetsTotalAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugSheetsTotalStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugSheetTotalsNonStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnClose.Appearance = Appearance1
        Me.btnClose.Location = New System.Drawing.Point(832, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 32
        '
        'btnMemo
        '
        Me.btnMemo.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Appearance2.ImageBackground = CType(resources.GetObject("Appearance2.ImageBackground"), System.Drawing.Image)
        Appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnMemo.Appearance = Appearance2
        Me.btnMemo.Location = New System.Drawing.Point(786, 12)
        Me.btnMemo.Name = "btnMemo"
        Me.btnMemo.Size = New System.Drawing.Size(40, 40)
        Me.btnMemo.TabIndex = 33
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.btnDeleteCurrentBin)
        Me.GroupBox1.Controls.Add(Me.btnSnapshot)
        Me.GroupBox1.Controls.Add(Me.btnBoatTripInfo)
        Me.GroupBox1.Controls.Add(Me.lblSnapshot)
        Me.GroupBox1.Controls.Add(Me.chkSnapshot)
        Me.GroupBox1.Controls.Add(Me.btnFindSheets)
        Me.GroupBox1.Controls.Add(Me.btnFindBin)
        Me.GroupBox1.Controls.Add(Me.btnNew)
        Me.GroupBox1.Controls.Add(Me.btnLast)
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Controls.Add(Me.btnPrevious)
        Me.GroupBox1.Controls.Add(Me.btnFirst)
        Me.GroupBox1.Controls.Add(Me.ucEmployees)
        Me.GroupBox1.Controls.Add(Me.txtDailyStaff)
        Me.GroupBox1.Controls.Add(Me.txtSheetDate)
        Me.GroupBox1.Controls.Add(Me.txtSheetNo)
        Me.GroupBox1.Controls.Add(Me.lblDailyStaff)
        Me.GroupBox1.Controls.Add(Me.lblEmployee)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.lblSheetNo)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(860, 545)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sheet"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.Controls.Add(Me.grsRecordSelectorBinDetails)
        Me.GroupBox2.Controls.Add(Me.grsRecordSelectorBinListing)
        Me.GroupBox2.Controls.Add(Me.ugSheetDestTotals)
        Me.GroupBox2.Controls.Add(Me.ugSheetBoatTotals)
        Me.GroupBox2.Controls.Add(Me.ugSheetBinDetailsSubForm)
        Me.GroupBox2.Controls.Add(Me.ugSheetBinSubForm)
        Me.GroupBox2.Controls.Add(Me.UltraLabel2)
        Me.GroupBox2.Controls.Add(Me.btnRefreshTotals)
        Me.GroupBox2.Controls.Add(Me.lblBoats)
        Me.GroupBox2.Controls.Add(Me.lblF10)
        Me.GroupBox2.Controls.Add(Me.lblF6)
        Me.GroupBox2.Controls.Add(Me.lblF5)
        Me.GroupBox2.Controls.Add(Me.lblF4)
        Me.GroupBox2.Controls.Add(Me.lblF3)
        Me.GroupBox2.Controls.Add(Me.lblF2)
        Me.GroupBox2.Controls.Add(Me.lblF1)
        Me.GroupBox2.Controls.Add(Me.UltraLabel1)
        Me.GroupBox2.Controls.Add(Me.btnPrintSheetReport)
        Me.GroupBox2.Controls.Add(Me.btnPrintLabel)
        Me.GroupBox2.Controls.Add(Me.txtTotalBinCount)
        Me.GroupBox2.Controls.Add(Me.txtTotalBinWeight)
        Me.GroupBox2.Controls.Add(Me.lblBinCount)
        Me.GroupBox2.Controls.Add(Me.lblBinWeight)
        Me.GroupBox2.Controls.Add(Me.btnBulkPrint)
        Me.GroupBox2.Controls.Add(Me.btnPrintTag)
        Me.GroupBox2.Controls.Add(Me.btnDestinationLabels)
        Me.GroupBox2.Controls.Add(Me.lblBinDetails)
        Me.GroupBox2.Controls.Add(Me.lblBinListings)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 121)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(860, 424)
        Me.GroupBox2.TabIndex = 46
        Me.GroupBox2.TabStop = False
        '
        'grsRecordSelectorBinDetails
        '
        Me.grsRecordSelectorBinDetails.BackColor = System.Drawing.Color.White
        Me.grsRecordSelectorBinDetails.Location = New System.Drawing.Point(605, 108)
        Me.grsRecordSelectorBinDetails.Name = "grsRecordSelectorBinDetails"
        Me.grsRecordSelectorBinDetails.ShowCount = True
        Me.grsRecordSelectorBinDetails.Size = New System.Drawing.Size(246, 30)
        Me.grsRecordSelectorBinDetails.TabIndex = 73
        '
        'grsRecordSelectorBinListing
        '
        Me.grsRecordSelectorBinListing.BackColor = System.Drawing.Color.White
        Me.grsRecordSelectorBinListing.Location = New System.Drawing.Point(7, 270)
        Me.grsRecordSelectorBinListing.Name = "grsRecordSelectorBinListing"
        Me.grsRecordSelectorBinListing.ShowCount = True
        Me.grsRecordSelectorBinListing.Size = New System.Drawing.Size(589, 30)
        Me.grsRecordSelectorBinListing.TabIndex = 72
        '
        'ugSheetDestTotals
        '
        Appearance52.BackColor = System.Drawing.SystemColors.Window
        Appearance52.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugSheetDestTotals.DisplayLayout.Appearance = Appearance52
        Me.ugSheetDestTotals.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugSheetDestTotals.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance53.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance53.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance53.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetDestTotals.DisplayLayout.GroupByBox.Appearance = Appearance53
        Appearance54.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetDestTotals.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance54
        Me.ugSheetDestTotals.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance55.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance55.BackColor2 = System.Drawing.SystemColors.Control
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance55.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetDestTotals.DisplayLayout.GroupByBox.PromptAppearance = Appearance55
        Me.ugSheetDestTotals.DisplayLayout.MaxColScrollRegions = 1
        Me.ugSheetDestTotals.DisplayLayout.MaxRowScrollRegions = 1
        Appearance56.BackColor = System.Drawing.SystemColors.Window
        Appearance56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugSheetDestTotals.DisplayLayout.Override.ActiveCellAppearance = Appearance56
        Appearance57.BackColor = System.Drawing.SystemColors.Highlight
        Appearance57.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugSheetDestTotals.DisplayLayout.Override.ActiveRowAppearance = Appearance57
        Me.ugSheetDestTotals.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugSheetDestTotals.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance58.BackColor = System.Drawing.SystemColors.Window
        Me.ugSheetDestTotals.DisplayLayout.Override.CardAreaAppearance = Appearance58
        Appearance59.BorderColor = System.Drawing.Color.Silver
        Appearance59.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugSheetDestTotals.DisplayLayout.Override.CellAppearance = Appearance59
        Me.ugSheetDestTotals.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugSheetDestTotals.DisplayLayout.Override.CellPadding = 0
        Appearance60.BackColor = System.Drawing.SystemColors.Control
        Appearance60.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance60.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance60.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetDestTotals.DisplayLayout.Override.GroupByRowAppearance = Appearance60
        Appearance61.TextHAlignAsString = "Left"
        Me.ugSheetDestTotals.DisplayLayout.Override.HeaderAppearance = Appearance61
        Me.ugSheetDestTotals.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugSheetDestTotals.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance62.BackColor = System.Drawing.SystemColors.Window
        Appearance62.BorderColor = System.Drawing.Color.Silver
        Me.ugSheetDestTotals.DisplayLayout.Override.RowAppearance = Appearance62
        Me.ugSheetDestTotals.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance63.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugSheetDestTotals.DisplayLayout.Override.TemplateAddRowAppearance = Appearance63
        Me.ugSheetDestTotals.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugSheetDestTotals.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugSheetDestTotals.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugSheetDestTotals.Location = New System.Drawing.Point(366, 308)
        Me.ugSheetDestTotals.Name = "ugSheetDestTotals"
        Me.ugSheetDestTotals.Size = New System.Drawing.Size(228, 110)
        Me.ugSheetDestTotals.TabIndex = 71
        Me.ugSheetDestTotals.Text = "UltraGrid1"
        '
        'ugSheetBoatTotals
        '
        Appearance64.BackColor = System.Drawing.SystemColors.Window
        Appearance64.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugSheetBoatTotals.DisplayLayout.Appearance = Appearance64
        Me.ugSheetBoatTotals.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugSheetBoatTotals.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance65.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance65.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance65.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance65.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetBoatTotals.DisplayLayout.GroupByBox.Appearance = Appearance65
        Appearance68.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetBoatTotals.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance68
        Me.ugSheetBoatTotals.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance69.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance69.BackColor2 = System.Drawing.SystemColors.Control
        Appearance69.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance69.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetBoatTotals.DisplayLayout.GroupByBox.PromptAppearance = Appearance69
        Me.ugSheetBoatTotals.DisplayLayout.MaxColScrollRegions = 1
        Me.ugSheetBoatTotals.DisplayLayout.MaxRowScrollRegions = 1
        Appearance70.BackColor = System.Drawing.SystemColors.Window
        Appearance70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugSheetBoatTotals.DisplayLayout.Override.ActiveCellAppearance = Appearance70
        Appearance71.BackColor = System.Drawing.SystemColors.Highlight
        Appearance71.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugSheetBoatTotals.DisplayLayout.Override.ActiveRowAppearance = Appearance71
        Me.ugSheetBoatTotals.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugSheetBoatTotals.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance72.BackColor = System.Drawing.SystemColors.Window
        Me.ugSheetBoatTotals.DisplayLayout.Override.CardAreaAppearance = Appearance72
        Appearance73.BorderColor = System.Drawing.Color.Silver
        Appearance73.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugSheetBoatTotals.DisplayLayout.Override.CellAppearance = Appearance73
        Me.ugSheetBoatTotals.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugSheetBoatTotals.DisplayLayout.Override.CellPadding = 0
        Appearance74.BackColor = System.Drawing.SystemColors.Control
        Appearance74.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance74.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance74.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance74.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetBoatTotals.DisplayLayout.Override.GroupByRowAppearance = Appearance74
        Appearance75.TextHAlignAsString = "Left"
        Me.ugSheetBoatTotals.DisplayLayout.Override.HeaderAppearance = Appearance75
        Me.ugSheetBoatTotals.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugSheetBoatTotals.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance76.BackColor = System.Drawing.SystemColors.Window
        Appearance76.BorderColor = System.Drawing.Color.Silver
        Me.ugSheetBoatTotals.DisplayLayout.Override.RowAppearance = Appearance76
        Me.ugSheetBoatTotals.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance77.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugSheetBoatTotals.DisplayLayout.Override.TemplateAddRowAppearance = Appearance77
        Me.ugSheetBoatTotals.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugSheetBoatTotals.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugSheetBoatTotals.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugSheetBoatTotals.Location = New System.Drawing.Point(58, 308)
        Me.ugSheetBoatTotals.Name = "ugSheetBoatTotals"
        Me.ugSheetBoatTotals.Size = New System.Drawing.Size(228, 110)
        Me.ugSheetBoatTotals.TabIndex = 70
        Me.ugSheetBoatTotals.Text = "UltraGrid1"
        '
        'ugSheetBinDetailsSubForm
        '
        Appearance78.BackColor = System.Drawing.SystemColors.Window
        Appearance78.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Appearance = Appearance78
        Me.ugSheetBinDetailsSubForm.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugSheetBinDetailsSubForm.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance79.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance79.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance79.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance79.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetBinDetailsSubForm.DisplayLayout.GroupByBox.Appearance = Appearance79
        Appearance80.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetBinDetailsSubForm.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance80
        Me.ugSheetBinDetailsSubForm.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance81.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance81.BackColor2 = System.Drawing.SystemColors.Control
        Appearance81.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance81.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetBinDetailsSubForm.DisplayLayout.GroupByBox.PromptAppearance = Appearance81
        Me.ugSheetBinDetailsSubForm.DisplayLayout.MaxColScrollRegions = 1
        Me.ugSheetBinDetailsSubForm.DisplayLayout.MaxRowScrollRegions = 1
        Appearance82.BackColor = System.Drawing.SystemColors.Window
        Appearance82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.ActiveCellAppearance = Appearance82
        Appearance83.BackColor = System.Drawing.SystemColors.Highlight
        Appearance83.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.ActiveRowAppearance = Appearance83
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance84.BackColor = System.Drawing.SystemColors.Window
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.CardAreaAppearance = Appearance84
        Appearance85.BorderColor = System.Drawing.Color.Silver
        Appearance85.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.CellAppearance = Appearance85
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.CellPadding = 0
        Appearance86.BackColor = System.Drawing.SystemColors.Control
        Appearance86.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance86.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance86.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance86.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.GroupByRowAppearance = Appearance86
        Appearance87.TextHAlignAsString = "Left"
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.HeaderAppearance = Appearance87
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance88.BackColor = System.Drawing.SystemColors.Window
        Appearance88.BorderColor = System.Drawing.Color.Silver
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.RowAppearance = Appearance88
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance89.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugSheetBinDetailsSubForm.DisplayLayout.Override.TemplateAddRowAppearance = Appearance89
        Me.ugSheetBinDetailsSubForm.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugSheetBinDetailsSubForm.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugSheetBinDetailsSubForm.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugSheetBinDetailsSubForm.Location = New System.Drawing.Point(605, 30)
        Me.ugSheetBinDetailsSubForm.Name = "ugSheetBinDetailsSubForm"
        Me.ugSheetBinDetailsSubForm.Size = New System.Drawing.Size(246, 76)
        Me.ugSheetBinDetailsSubForm.TabIndex = 5
        Me.ugSheetBinDetailsSubForm.Text = "UltraGrid1"
        '
        'ugSheetBinSubForm
        '
        Appearance90.BackColor = System.Drawing.SystemColors.Window
        Appearance90.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugSheetBinSubForm.DisplayLayout.Appearance = Appearance90
        Me.ugSheetBinSubForm.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugSheetBinSubForm.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance91.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance91.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance91.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance91.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetBinSubForm.DisplayLayout.GroupByBox.Appearance = Appearance91
        Appearance92.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetBinSubForm.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance92
        Me.ugSheetBinSubForm.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance93.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance93.BackColor2 = System.Drawing.SystemColors.Control
        Appearance93.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance93.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetBinSubForm.DisplayLayout.GroupByBox.PromptAppearance = Appearance93
        Me.ugSheetBinSubForm.DisplayLayout.MaxColScrollRegions = 1
        Me.ugSheetBinSubForm.DisplayLayout.MaxRowScrollRegions = 1
        Appearance94.BackColor = System.Drawing.SystemColors.Window
        Appearance94.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugSheetBinSubForm.DisplayLayout.Override.ActiveCellAppearance = Appearance94
        Appearance95.BackColor = System.Drawing.SystemColors.Highlight
        Appearance95.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugSheetBinSubForm.DisplayLayout.Override.ActiveRowAppearance = Appearance95
        Me.ugSheetBinSubForm.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop
        Me.ugSheetBinSubForm.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugSheetBinSubForm.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugSheetBinSubForm.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugSheetBinSubForm.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance96.BackColor = System.Drawing.SystemColors.Window
        Me.ugSheetBinSubForm.DisplayLayout.Override.CardAreaAppearance = Appearance96
        Appearance97.BorderColor = System.Drawing.Color.Silver
        Appearance97.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugSheetBinSubForm.DisplayLayout.Override.CellAppearance = Appearance97
        Me.ugSheetBinSubForm.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugSheetBinSubForm.DisplayLayout.Override.CellPadding = 0
        Me.ugSheetBinSubForm.DisplayLayout.Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn
        Appearance98.BackColor = System.Drawing.SystemColors.Control
        Appearance98.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance98.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance98.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance98.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetBinSubForm.DisplayLayout.Override.GroupByRowAppearance = Appearance98
        Appearance99.TextHAlignAsString = "Left"
        Me.ugSheetBinSubForm.DisplayLayout.Override.HeaderAppearance = Appearance99
        Me.ugSheetBinSubForm.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugSheetBinSubForm.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance100.BackColor = System.Drawing.SystemColors.Window
        Appearance100.BorderColor = System.Drawing.Color.Silver
        Me.ugSheetBinSubForm.DisplayLayout.Override.RowAppearance = Appearance100
        Me.ugSheetBinSubForm.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance101.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugSheetBinSubForm.DisplayLayout.Override.TemplateAddRowAppearance = Appearance101
        Me.ugSheetBinSubForm.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugSheetBinSubForm.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugSheetBinSubForm.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugSheetBinSubForm.Location = New System.Drawing.Point(7, 30)
        Me.ugSheetBinSubForm.Name = "ugSheetBinSubForm"
        Me.ugSheetBinSubForm.Size = New System.Drawing.Size(589, 239)
        Me.ugSheetBinSubForm.TabIndex = 0
        Me.ugSheetBinSubForm.Text = "UltraGrid1"
        '
        'UltraLabel2
        '
        Appearance102.TextHAlignAsString = "Center"
        Appearance102.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance102
        Me.UltraLabel2.Location = New System.Drawing.Point(287, 309)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(73, 20)
        Me.UltraLabel2.TabIndex = 64
        Me.UltraLabel2.Text = "Destination"
        '
        'btnRefreshTotals
        '
        Me.btnRefreshTotals.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance103.ForeColor = System.Drawing.Color.Black
        Me.btnRefreshTotals.Appearance = Appearance103
        Me.btnRefreshTotals.Location = New System.Drawing.Point(292, 335)
        Me.btnRefreshTotals.Name = "btnRefreshTotals"
        Me.btnRefreshTotals.Size = New System.Drawing.Size(68, 83)
        Me.btnRefreshTotals.TabIndex = 36
        Me.btnRefreshTotals.Text = "Refresh Totals"
        '
        'lblBoats
        '
        Appearance104.TextVAlignAsString = "Middle"
        Me.lblBoats.Appearance = Appearance104
        Me.lblBoats.Location = New System.Drawing.Point(6, 306)
        Me.lblBoats.Name = "lblBoats"
        Me.lblBoats.Size = New System.Drawing.Size(46, 20)
        Me.lblBoats.TabIndex = 61
        Me.lblBoats.Text = "Boats:"
        '
        'lblF10
        '
        Appearance105.BackColor = System.Drawing.Color.Transparent
        Appearance105.ForeColor = System.Drawing.Color.White
        Appearance105.TextVAlignAsString = "Middle"
        Me.lblF10.Appearance = Appearance105
        Me.lblF10.Location = New System.Drawing.Point(605, 395)
        Me.lblF10.Name = "lblF10"
        Me.lblF10.Size = New System.Drawing.Size(246, 14)
        Me.lblF10.TabIndex = 59
        Me.lblF10.Text = "F10 : Toggle Bin Listing - Bin Details"
        '
        'lblF6
        '
        Appearance106.BackColor = System.Drawing.Color.Transparent
        Appearance106.ForeColor = System.Drawing.Color.White
        Appearance106.TextVAlignAsString = "Middle"
        Me.lblF6.Appearance = Appearance106
        Me.lblF6.Location = New System.Drawing.Point(605, 375)
        Me.lblF6.Name = "lblF6"
        Me.lblF6.Size = New System.Drawing.Size(246, 14)
        Me.lblF6.TabIndex = 58
        Me.lblF6.Text = "F6 : Go Back to Bin Listing, Destination - New"
        '
        'lblF5
        '
        Appearance107.BackColor = System.Drawing.Color.Transparent
        Appearance107.ForeColor = System.Drawing.Color.White
        Appearance107.TextVAlignAsString = "Middle"
        Me.lblF5.Appearance = Appearance107
        Me.lblF5.Location = New System.Drawing.Point(605, 355)
        Me.lblF5.Name = "lblF5"
        Me.lblF5.Size = New System.Drawing.Size(246, 14)
        Me.lblF5.TabIndex = 57
        Me.lblF5.Text = "F5 : Print Current Bin"
        '
        'lblF4
        '
        Appearance108.BackColor = System.Drawing.Color.Transparent
        Appearance108.ForeColor = System.Drawing.Color.White
        Appearance108.TextVAlignAsString = "Middle"
        Me.lblF4.Appearance = Appearance108
        Me.lblF4.Location = New System.Drawing.Point(605, 335)
        Me.lblF4.Name = "lblF4"
        Me.lblF4.Size = New System.Drawing.Size(246, 14)
        Me.lblF4.TabIndex = 56
        Me.lblF4.Text = "F4 : Print Label, New Bin , Same  Destination"
        '
        'lblF3
        '
        Appearance109.BackColor = System.Drawing.Color.Black
        Appearance109.ForeColor = System.Drawing.Color.Yellow
        Appearance109.TextVAlignAsString = "Middle"
        Me.lblF3.Appearance = Appearance109
        Me.lblF3.Location = New System.Drawing.Point(605, 315)
        Me.lblF3.Name = "lblF3"
        Me.lblF3.Size = New System.Drawing.Size(246, 14)
        Me.lblF3.TabIndex = 55
        Me.lblF3.Text = "F3 : Print Label, New Bin, New Destination"
        '
        'lblF2
        '
        Appearance110.BackColor = System.Drawing.Color.Transparent
        Appearance110.ForeColor = System.Drawing.Color.White
        Appearance110.TextVAlignAsString = "Middle"
        Me.lblF2.Appearance = Appearance110
        Me.lblF2.Location = New System.Drawing.Point(605, 295)
        Me.lblF2.Name = "lblF2"
        Me.lblF2.Size = New System.Drawing.Size(246, 14)
        Me.lblF2.TabIndex = 54
        Me.lblF2.Text = "F2 : Print Label and  Add Temp to Bin"
        '
        'lblF1
        '
        Appearance111.BackColor = System.Drawing.Color.Black
        Appearance111.ForeColor = System.Drawing.Color.Yellow
        Appearance111.TextVAlignAsString = "Middle"
        Me.lblF1.Appearance = Appearance111
        Me.lblF1.Location = New System.Drawing.Point(605, 275)
        Me.lblF1.Name = "lblF1"
        Me.lblF1.Size = New System.Drawing.Size(246, 14)
        Me.lblF1.TabIndex = 53
        Me.lblF1.Text = "F1 : Grader Interface Operation"
        '
        'UltraLabel1
        '
        Appearance112.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance112
        Me.UltraLabel1.Location = New System.Drawing.Point(605, 259)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(246, 10)
        Me.UltraLabel1.TabIndex = 47
        Me.UltraLabel1.Text = "While in Bin Details use the following keys :"
        '
        'btnPrintSheetReport
        '
        Me.btnPrintSheetReport.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance113.ForeColor = System.Drawing.Color.Black
        Me.btnPrintSheetReport.Appearance = Appearance113
        Me.btnPrintSheetReport.Location = New System.Drawing.Point(731, 223)
        Me.btnPrintSheetReport.Name = "btnPrintSheetReport"
        Me.btnPrintSheetReport.Size = New System.Drawing.Size(120, 30)
        Me.btnPrintSheetReport.TabIndex = 52
        Me.btnPrintSheetReport.Text = "Print Sheet Report"
        '
        'btnPrintLabel
        '
        Me.btnPrintLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance114.ForeColor = System.Drawing.Color.Black
        Me.btnPrintLabel.Appearance = Appearance114
        Me.btnPrintLabel.Location = New System.Drawing.Point(731, 187)
        Me.btnPrintLabel.Name = "btnPrintLabel"
        Me.btnPrintLabel.Size = New System.Drawing.Size(120, 30)
        Me.btnPrintLabel.TabIndex = 51
        Me.btnPrintLabel.Text = "Print Label"
        '
        'txtTotalBinCount
        '
        Me.txtTotalBinCount.Location = New System.Drawing.Point(799, 164)
        Me.txtTotalBinCount.Name = "txtTotalBinCount"
        Me.txtTotalBinCount.Size = New System.Drawing.Size(52, 20)
        Me.txtTotalBinCount.TabIndex = 50
        '
        'txtTotalBinWeight
        '
        Me.txtTotalBinWeight.Location = New System.Drawing.Point(799, 141)
        Me.txtTotalBinWeight.Name = "txtTotalBinWeight"
        Me.txtTotalBinWeight.Size = New System.Drawing.Size(52, 20)
        Me.txtTotalBinWeight.TabIndex = 49
        '
        'lblBinCount
        '
        Appearance115.BackColor = System.Drawing.Color.Transparent
        Appearance115.TextVAlignAsString = "Middle"
        Me.lblBinCount.Appearance = Appearance115
        Me.lblBinCount.Location = New System.Drawing.Point(731, 164)
        Me.lblBinCount.Name = "lblBinCount"
        Me.lblBinCount.Size = New System.Drawing.Size(62, 14)
        Me.lblBinCount.TabIndex = 48
        Me.lblBinCount.Text = "Bin Count:"
        '
        'lblBinWeight
        '
        Appearance116.BackColor = System.Drawing.Color.Transparent
        Appearance116.TextVAlignAsString = "Middle"
        Me.lblBinWeight.Appearance = Appearance116
        Me.lblBinWeight.Location = New System.Drawing.Point(731, 144)
        Me.lblBinWeight.Name = "lblBinWeight"
        Me.lblBinWeight.Size = New System.Drawing.Size(62, 14)
        Me.lblBinWeight.TabIndex = 47
        Me.lblBinWeight.Text = "Bin Weight:"
        '
        'btnBulkPrint
        '
        Me.btnBulkPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance117.ForeColor = System.Drawing.Color.Black
        Me.btnBulkPrint.Appearance = Appearance117
        Me.btnBulkPrint.Location = New System.Drawing.Point(605, 223)
        Me.btnBulkPrint.Name = "btnBulkPrint"
        Me.btnBulkPrint.Size = New System.Drawing.Size(120, 30)
        Me.btnBulkPrint.TabIndex = 38
        Me.btnBulkPrint.Text = "Bulk Print"
        '
        'btnPrintTag
        '
        Me.btnPrintTag.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance118.ForeColor = System.Drawing.Color.Black
        Me.btnPrintTag.Appearance = Appearance118
        Me.btnPrintTag.Location = New System.Drawing.Point(605, 187)
        Me.btnPrintTag.Name = "btnPrintTag"
        Me.btnPrintTag.Size = New System.Drawing.Size(120, 30)
        Me.btnPrintTag.TabIndex = 37
        Me.btnPrintTag.Text = "Print Tag"
        '
        'btnDestinationLabels
        '
        Me.btnDestinationLabels.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance119.ForeColor = System.Drawing.Color.Black
        Me.btnDestinationLabels.Appearance = Appearance119
        Me.btnDestinationLabels.Location = New System.Drawing.Point(605, 151)
        Me.btnDestinationLabels.Name = "btnDestinationLabels"
        Me.btnDestinationLabels.Size = New System.Drawing.Size(120, 30)
        Me.btnDestinationLabels.TabIndex = 36
        Me.btnDestinationLabels.Text = "Destination Labels"
        '
        'lblBinDetails
        '
        Appearance120.TextVAlignAsString = "Middle"
        Me.lblBinDetails.Appearance = Appearance120
        Me.lblBinDetails.Location = New System.Drawing.Point(605, 11)
        Me.lblBinDetails.Name = "lblBinDetails"
        Me.lblBinDetails.Size = New System.Drawing.Size(72, 20)
        Me.lblBinDetails.TabIndex = 2
        Me.lblBinDetails.Text = "Bin Details"
        '
        'lblBinListings
        '
        Appearance121.TextVAlignAsString = "Middle"
        Me.lblBinListings.Appearance = Appearance121
        Me.lblBinListings.Location = New System.Drawing.Point(6, 11)
        Me.lblBinListings.Name = "lblBinListings"
        Me.lblBinListings.Size = New System.Drawing.Size(72, 20)
        Me.lblBinListings.TabIndex = 1
        Me.lblBinListings.Text = "Bin Listings"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ugSheetsTotalAll)
        Me.GroupBox3.Controls.Add(Me.ugSheetsTotalStock)
        Me.GroupBox3.Controls.Add(Me.ugSheetTotalsNonStock)
        Me.GroupBox3.Controls.Add(Me.lblAll)
        Me.GroupBox3.Controls.Add(Me.lblStock)
        Me.GroupBox3.Controls.Add(Me.lblNonStock)
        Me.GroupBox3.Location = New System.Drawing.Point(473, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(387, 132)
        Me.GroupBox3.TabIndex = 45
        Me.GroupBox3.TabStop = False
        '
        'ugSheetsTotalAll
        '
        Appearance122.BackColor = System.Drawing.SystemColors.Window
        Appearance122.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugSheetsTotalAll.DisplayLayout.Appearance = Appearance122
        Me.ugSheetsTotalAll.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugSheetsTotalAll.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance123.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance123.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance123.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance123.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetsTotalAll.DisplayLayout.GroupByBox.Appearance = Appearance123
        Appearance124.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetsTotalAll.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance124
        Me.ugSheetsTotalAll.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance125.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance125.BackColor2 = System.Drawing.SystemColors.Control
        Appearance125.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance125.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetsTotalAll.DisplayLayout.GroupByBox.PromptAppearance = Appearance125
        Me.ugSheetsTotalAll.DisplayLayout.MaxColScrollRegions = 1
        Me.ugSheetsTotalAll.DisplayLayout.MaxRowScrollRegions = 1
        Appearance128.BackColor = System.Drawing.SystemColors.Window
        Appearance128.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugSheetsTotalAll.DisplayLayout.Override.ActiveCellAppearance = Appearance128
        Appearance129.BackColor = System.Drawing.SystemColors.Highlight
        Appearance129.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugSheetsTotalAll.DisplayLayout.Override.ActiveRowAppearance = Appearance129
        Me.ugSheetsTotalAll.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugSheetsTotalAll.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance130.BackColor = System.Drawing.SystemColors.Window
        Me.ugSheetsTotalAll.DisplayLayout.Override.CardAreaAppearance = Appearance130
        Appearance131.BorderColor = System.Drawing.Color.Silver
        Appearance131.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugSheetsTotalAll.DisplayLayout.Override.CellAppearance = Appearance131
        Me.ugSheetsTotalAll.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugSheetsTotalAll.DisplayLayout.Override.CellPadding = 0
        Appearance132.BackColor = System.Drawing.SystemColors.Control
        Appearance132.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance132.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance132.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance132.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetsTotalAll.DisplayLayout.Override.GroupByRowAppearance = Appearance132
        Appearance133.TextHAlignAsString = "Left"
        Me.ugSheetsTotalAll.DisplayLayout.Override.HeaderAppearance = Appearance133
        Me.ugSheetsTotalAll.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugSheetsTotalAll.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance134.BackColor = System.Drawing.SystemColors.Window
        Appearance134.BorderColor = System.Drawing.Color.Silver
        Me.ugSheetsTotalAll.DisplayLayout.Override.RowAppearance = Appearance134
        Me.ugSheetsTotalAll.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance135.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugSheetsTotalAll.DisplayLayout.Override.TemplateAddRowAppearance = Appearance135
        Me.ugSheetsTotalAll.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugSheetsTotalAll.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugSheetsTotalAll.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugSheetsTotalAll.Location = New System.Drawing.Point(258, 58)
        Me.ugSheetsTotalAll.Name = "ugSheetsTotalAll"
        Me.ugSheetsTotalAll.Size = New System.Drawing.Size(120, 57)
        Me.ugSheetsTotalAll.TabIndex = 18
        Me.ugSheetsTotalAll.Text = "UltraGrid1"
        '
        'ugSheetsTotalStock
        '
        Appearance136.BackColor = System.Drawing.SystemColors.Window
        Appearance136.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugSheetsTotalStock.DisplayLayout.Appearance = Appearance136
        Me.ugSheetsTotalStock.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugSheetsTotalStock.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance137.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance137.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance137.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance137.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetsTotalStock.DisplayLayout.GroupByBox.Appearance = Appearance137
        Appearance138.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetsTotalStock.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance138
        Me.ugSheetsTotalStock.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance139.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance139.BackColor2 = System.Drawing.SystemColors.Control
        Appearance139.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance139.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetsTotalStock.DisplayLayout.GroupByBox.PromptAppearance = Appearance139
        Me.ugSheetsTotalStock.DisplayLayout.MaxColScrollRegions = 1
        Me.ugSheetsTotalStock.DisplayLayout.MaxRowScrollRegions = 1
        Appearance140.BackColor = System.Drawing.SystemColors.Window
        Appearance140.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugSheetsTotalStock.DisplayLayout.Override.ActiveCellAppearance = Appearance140
        Appearance141.BackColor = System.Drawing.SystemColors.Highlight
        Appearance141.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugSheetsTotalStock.DisplayLayout.Override.ActiveRowAppearance = Appearance141
        Me.ugSheetsTotalStock.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugSheetsTotalStock.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance142.BackColor = System.Drawing.SystemColors.Window
        Me.ugSheetsTotalStock.DisplayLayout.Override.CardAreaAppearance = Appearance142
        Appearance143.BorderColor = System.Drawing.Color.Silver
        Appearance143.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugSheetsTotalStock.DisplayLayout.Override.CellAppearance = Appearance143
        Me.ugSheetsTotalStock.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugSheetsTotalStock.DisplayLayout.Override.CellPadding = 0
        Appearance144.BackColor = System.Drawing.SystemColors.Control
        Appearance144.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance144.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance144.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance144.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetsTotalStock.DisplayLayout.Override.GroupByRowAppearance = Appearance144
        Appearance145.TextHAlignAsString = "Left"
        Me.ugSheetsTotalStock.DisplayLayout.Override.HeaderAppearance = Appearance145
        Me.ugSheetsTotalStock.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugSheetsTotalStock.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance146.BackColor = System.Drawing.SystemColors.Window
        Appearance146.BorderColor = System.Drawing.Color.Silver
        Me.ugSheetsTotalStock.DisplayLayout.Override.RowAppearance = Appearance146
        Me.ugSheetsTotalStock.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance147.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugSheetsTotalStock.DisplayLayout.Override.TemplateAddRowAppearance = Appearance147
        Me.ugSheetsTotalStock.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugSheetsTotalStock.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugSheetsTotalStock.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugSheetsTotalStock.Location = New System.Drawing.Point(132, 58)
        Me.ugSheetsTotalStock.Name = "ugSheetsTotalStock"
        Me.ugSheetsTotalStock.Size = New System.Drawing.Size(120, 57)
        Me.ugSheetsTotalStock.TabIndex = 17
        Me.ugSheetsTotalStock.Text = "UltraGrid1"
        '
        'ugSheetTotalsNonStock
        '
        Appearance148.BackColor = System.Drawing.SystemColors.Window
        Appearance148.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugSheetTotalsNonStock.DisplayLayout.Appearance = Appearance148
        Me.ugSheetTotalsNonStock.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugSheetTotalsNonStock.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance149.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance149.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance149.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance149.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetTotalsNonStock.DisplayLayout.GroupByBox.Appearance = Appearance149
        Appearance150.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetTotalsNonStock.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance150
        Me.ugSheetTotalsNonStock.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance151.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance151.BackColor2 = System.Drawing.SystemColors.Control
        Appearance151.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance151.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugSheetTotalsNonStock.DisplayLayout.GroupByBox.PromptAppearance = Appearance151
        Me.ugSheetTotalsNonStock.DisplayLayout.MaxColScrollRegions = 1
        Me.ugSheetTotalsNonStock.DisplayLayout.MaxRowScrollRegions = 1
        Appearance158.BackColor = System.Drawing.SystemColors.Window
        Appearance158.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.ActiveCellAppearance = Appearance158
        Appearance153.BackColor = System.Drawing.SystemColors.Highlight
        Appearance153.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.ActiveRowAppearance = Appearance153
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance152.BackColor = System.Drawing.SystemColors.Window
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.CardAreaAppearance = Appearance152
        Appearance159.BorderColor = System.Drawing.Color.Silver
        Appearance159.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.CellAppearance = Appearance159
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.CellPadding = 0
        Appearance160.BackColor = System.Drawing.SystemColors.Control
        Appearance160.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance160.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance160.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance160.BorderColor = System.Drawing.SystemColors.Window
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.GroupByRowAppearance = Appearance160
        Appearance161.TextHAlignAsString = "Left"
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.HeaderAppearance = Appearance161
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance162.BackColor = System.Drawing.SystemColors.Window
        Appearance162.BorderColor = System.Drawing.Color.Silver
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.RowAppearance = Appearance162
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance163.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugSheetTotalsNonStock.DisplayLayout.Override.TemplateAddRowAppearance = Appearance163
        Me.ugSheetTotalsNonStock.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugSheetTotalsNonStock.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugSheetTotalsNonStock.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugSheetTotalsNonStock.Location = New System.Drawing.Point(6, 58)
        Me.ugSheetTotalsNonStock.Name = "ugSheetTotalsNonStock"
        Me.ugSheetTotalsNonStock.Size = New System.Drawing.Size(120, 57)
        Me.ugSheetTotalsNonStock.TabIndex = 16
        Me.ugSheetTotalsNonStock.Text = "UltraGrid1"
        '
        'lblAll
        '
        Appearance164.TextHAlignAsString = "Center"
        Appearance164.TextVAlignAsString = "Middle"
        Me.lblAll.Appearance = Appearance164
        Me.lblAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAll.Location = New System.Drawing.Point(258, 24)
        Me.lblAll.Name = "lblAll"
        Me.lblAll.Size = New System.Drawing.Size(120, 20)
        Me.lblAll.TabIndex = 38
        Me.lblAll.Text = "All"
        '
        'lblStock
        '
        Appearance165.TextHAlignAsString = "Center"
        Appearance165.TextVAlignAsString = "Middle"
        Me.lblStock.Appearance = Appearance165
        Me.lblStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStock.Location = New System.Drawing.Point(132, 24)
        Me.lblStock.Name = "lblStock"
        Me.lblStock.Size = New System.Drawing.Size(120, 20)
        Me.lblStock.TabIndex = 37
        Me.lblStock.Text = "Stock"
        '
        'lblNonStock
        '
        Appearance166.TextHAlignAsString = "Center"
        Appearance166.TextVAlignAsString = "Middle"
        Me.lblNonStock.Appearance = Appearance166
        Me.lblNonStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonStock.Location = New System.Drawing.Point(3, 24)
        Me.lblNonStock.Name = "lblNonStock"
        Me.lblNonStock.Size = New System.Drawing.Size(120, 20)
        Me.lblNonStock.TabIndex = 36
        Me.lblNonStock.Text = "Non Stock"
        '
        'btnDeleteCurrentBin
        '
        Me.btnDeleteCurrentBin.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance167.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteCurrentBin.Appearance = Appearance167
        Me.btnDeleteCurrentBin.Location = New System.Drawing.Point(349, 85)
        Me.btnDeleteCurrentBin.Name = "btnDeleteCurrentBin"
        Me.btnDeleteCurrentBin.Size = New System.Drawing.Size(118, 30)
        Me.btnDeleteCurrentBin.TabIndex = 15
        Me.btnDeleteCurrentBin.TabStop = False
        Me.btnDeleteCurrentBin.Text = "Delete Current Bin"
        '
        'btnSnapshot
        '
        Me.btnSnapshot.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance168.ForeColor = System.Drawing.Color.Black
        Me.btnSnapshot.Appearance = Appearance168
        Me.btnSnapshot.Location = New System.Drawing.Point(349, 51)
        Me.btnSnapshot.Name = "btnSnapshot"
        Me.btnSnapshot.Size = New System.Drawing.Size(118, 30)
        Me.btnSnapshot.TabIndex = 14
        Me.btnSnapshot.TabStop = False
        Me.btnSnapshot.Text = "Take Snapshot"
        '
        'btnBoatTripInfo
        '
        Me.btnBoatTripInfo.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance169.ForeColor = System.Drawing.Color.Red
        Me.btnBoatTripInfo.Appearance = Appearance169
        Me.btnBoatTripInfo.Location = New System.Drawing.Point(349, 19)
        Me.btnBoatTripInfo.Name = "btnBoatTripInfo"
        Me.btnBoatTripInfo.Size = New System.Drawing.Size(118, 30)
        Me.btnBoatTripInfo.TabIndex = 13
        Me.btnBoatTripInfo.TabStop = False
        Me.btnBoatTripInfo.Text = "Boat Trip Info"
        '
        'lblSnapshot
        '
        Me.lblSnapshot.AutoSize = True
        Me.lblSnapshot.Location = New System.Drawing.Point(163, 93)
        Me.lblSnapshot.Name = "lblSnapshot"
        Me.lblSnapshot.Size = New System.Drawing.Size(52, 13)
        Me.lblSnapshot.TabIndex = 44
        Me.lblSnapshot.Text = "Snapshot"
        '
        'chkSnapshot
        '
        Me.chkSnapshot.AutoSize = True
        Me.chkSnapshot.Location = New System.Drawing.Point(221, 93)
        Me.chkSnapshot.Name = "chkSnapshot"
        Me.chkSnapshot.Size = New System.Drawing.Size(15, 14)
        Me.chkSnapshot.TabIndex = 15
        Me.chkSnapshot.TabStop = False
        Me.chkSnapshot.UseVisualStyleBackColor = True
        '
        'btnFindSheets
        '
        Me.btnFindSheets.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance170.ForeColor = System.Drawing.Color.Black
        Me.btnFindSheets.Appearance = Appearance170
        Me.btnFindSheets.Location = New System.Drawing.Point(251, 49)
        Me.btnFindSheets.Name = "btnFindSheets"
        Me.btnFindSheets.Size = New System.Drawing.Size(92, 35)
        Me.btnFindSheets.TabIndex = 12
        Me.btnFindSheets.TabStop = False
        Me.btnFindSheets.Text = "Find Sheets"
        '
        'btnFindBin
        '
        Me.btnFindBin.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance171.ForeColor = System.Drawing.Color.Black
        Me.btnFindBin.Appearance = Appearance171
        Me.btnFindBin.Location = New System.Drawing.Point(161, 49)
        Me.btnFindBin.Name = "btnFindBin"
        Me.btnFindBin.Size = New System.Drawing.Size(92, 35)
        Me.btnFindBin.TabIndex = 11
        Me.btnFindBin.TabStop = False
        Me.btnFindBin.Text = "Find Bin"
        '
        'btnNew
        '
        Me.btnNew.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance172.ForeColor = System.Drawing.Color.Navy
        Appearance172.Image = CType(resources.GetObject("Appearance115.Image"), Object)
        Appearance172.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance172.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance172.TextHAlignAsString = "Right"
        Appearance172.TextVAlignAsString = "Middle"
        Me.btnNew.Appearance = Appearance172
        Me.btnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.Location = New System.Drawing.Point(303, 17)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(40, 35)
        Me.btnNew.TabIndex = 10
        Me.btnNew.TabStop = False
        Me.btnNew.Text = "*"
        '
        'btnLast
        '
        Me.btnLast.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance173.ForeColor = System.Drawing.Color.Black
        Appearance173.Image = CType(resources.GetObject("Appearance116.Image"), Object)
        Appearance173.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance173.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnLast.Appearance = Appearance173
        Me.btnLast.Location = New System.Drawing.Point(268, 17)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(40, 35)
        Me.btnLast.TabIndex = 9
        Me.btnLast.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance174.ForeColor = System.Drawing.Color.Black
        Appearance174.Image = CType(resources.GetObject("Appearance117.Image"), Object)
        Appearance174.ImageBackground = CType(resources.GetObject("Appearance117.ImageBackground"), System.Drawing.Image)
        Appearance174.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance174.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnNext.Appearance = Appearance174
        Me.btnNext.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnNext.Location = New System.Drawing.Point(233, 17)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(40, 35)
        Me.btnNext.TabIndex = 8
        Me.btnNext.TabStop = False
        '
        'btnPrevious
        '
        Me.btnPrevious.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance175.ForeColor = System.Drawing.Color.Black
        Appearance175.Image = CType(resources.GetObject("Appearance118.Image"), Object)
        Appearance175.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance175.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnPrevious.Appearance = Appearance175
        Me.btnPrevious.Location = New System.Drawing.Point(196, 17)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(40, 35)
        Me.btnPrevious.TabIndex = 7
        Me.btnPrevious.TabStop = False
        '
        'btnFirst
        '
        Me.btnFirst.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance176.ForeColor = System.Drawing.Color.Black
        Appearance176.Image = CType(resources.GetObject("Appearance119.Image"), Object)
        Appearance176.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance176.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnFirst.Appearance = Appearance176
        Me.btnFirst.Location = New System.Drawing.Point(161, 17)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(40, 35)
        Me.btnFirst.TabIndex = 6
        Me.btnFirst.TabStop = False
        '
        'ucEmployees
        '
        Appearance177.BackColor = System.Drawing.SystemColors.Window
        Appearance177.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucEmployees.DisplayLayout.Appearance = Appearance177
        Me.ucEmployees.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ucEmployees.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance178.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance178.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance178.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance178.BorderColor = System.Drawing.SystemColors.Window
        Me.ucEmployees.DisplayLayout.GroupByBox.Appearance = Appearance178
        Appearance179.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucEmployees.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance179
        Me.ucEmployees.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance180.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance180.BackColor2 = System.Drawing.SystemColors.Control
        Appearance180.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance180.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ucEmployees.DisplayLayout.GroupByBox.PromptAppearance = Appearance180
        Me.ucEmployees.DisplayLayout.MaxColScrollRegions = 1
        Me.ucEmployees.DisplayLayout.MaxRowScrollRegions = 1
        Appearance181.BackColor = System.Drawing.SystemColors.Window
        Appearance181.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ucEmployees.DisplayLayout.Override.ActiveCellAppearance = Appearance181
        Appearance182.BackColor = System.Drawing.SystemColors.Highlight
        Appearance182.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ucEmployees.DisplayLayout.Override.ActiveRowAppearance = Appearance182
        Me.ucEmployees.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ucEmployees.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance183.BackColor = System.Drawing.SystemColors.Window
        Me.ucEmployees.DisplayLayout.Override.CardAreaAppearance = Appearance183
        Appearance184.BorderColor = System.Drawing.Color.Silver
        Appearance184.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ucEmployees.DisplayLayout.Override.CellAppearance = Appearance184
        Me.ucEmployees.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ucEmployees.DisplayLayout.Override.CellPadding = 0
        Appearance185.BackColor = System.Drawing.SystemColors.Control
        Appearance185.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance185.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance185.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance185.BorderColor = System.Drawing.SystemColors.Window
        Me.ucEmployees.DisplayLayout.Override.GroupByRowAppearance = Appearance185
        Appearance186.TextHAlignAsString = "Left"
        Me.ucEmployees.DisplayLayout.Override.HeaderAppearance = Appearance186
        Me.ucEmployees.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ucEmployees.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance187.BackColor = System.Drawing.SystemColors.Window
        Appearance187.BorderColor = System.Drawing.Color.Silver
        Me.ucEmployees.DisplayLayout.Override.RowAppearance = Appearance187
        Me.ucEmployees.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance192.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ucEmployees.DisplayLayout.Override.TemplateAddRowAppearance = Appearance192
        Me.ucEmployees.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ucEmployees.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ucEmployees.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ucEmployees.Location = New System.Drawing.Point(72, 67)
        Me.ucEmployees.Name = "ucEmployees"
        Me.ucEmployees.Size = New System.Drawing.Size(83, 22)
        Me.ucEmployees.TabIndex = 4
        '
        'txtDailyStaff
        '
        Me.txtDailyStaff.Location = New System.Drawing.Point(72, 95)
        Me.txtDailyStaff.Name = "txtDailyStaff"
        Me.txtDailyStaff.Size = New System.Drawing.Size(83, 20)
        Me.txtDailyStaff.TabIndex = 16
        '
        'txtSheetDate
        '
        Me.txtSheetDate.Location = New System.Drawing.Point(72, 43)
        Me.txtSheetDate.Name = "txtSheetDate"
        Me.txtSheetDate.Size = New System.Drawing.Size(83, 20)
        Me.txtSheetDate.TabIndex = 3
        '
        'txtSheetNo
        '
        Me.txtSheetNo.Location = New System.Drawing.Point(72, 17)
        Me.txtSheetNo.Name = "txtSheetNo"
        Me.txtSheetNo.Size = New System.Drawing.Size(83, 20)
        Me.txtSheetNo.TabIndex = 2
        '
        'lblDailyStaff
        '
        Appearance188.TextVAlignAsString = "Middle"
        Me.lblDailyStaff.Appearance = Appearance188
        Me.lblDailyStaff.Location = New System.Drawing.Point(7, 95)
        Me.lblDailyStaff.Name = "lblDailyStaff"
        Me.lblDailyStaff.Size = New System.Drawing.Size(59, 20)
        Me.lblDailyStaff.TabIndex = 38
        Me.lblDailyStaff.Text = "Daily Staff"
        '
        'lblEmployee
        '
        Appearance189.TextVAlignAsString = "Middle"
        Me.lblEmployee.Appearance = Appearance189
        Me.lblEmployee.Location = New System.Drawing.Point(6, 72)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(59, 12)
        Me.lblEmployee.TabIndex = 37
        Me.lblEmployee.Text = "Employee"
        '
        'lblDate
        '
        Appearance190.TextVAlignAsString = "Middle"
        Me.lblDate.Appearance = Appearance190
        Me.lblDate.Location = New System.Drawing.Point(6, 43)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(59, 20)
        Me.lblDate.TabIndex = 36
        Me.lblDate.Text = "Date"
        '
        'lblSheetNo
        '
        Appearance191.TextVAlignAsString = "Middle"
        Me.lblSheetNo.Appearance = Appearance191
        Me.lblSheetNo.Location = New System.Drawing.Point(7, 19)
        Me.lblSheetNo.Name = "lblSheetNo"
        Me.lblSheetNo.Size = New System.Drawing.Size(59, 20)
        Me.lblSheetNo.TabIndex = 0
        Me.lblSheetNo.Text = "Sheet No"
        '
        'brnOpenPallets
        '
        Me.brnOpenPallets.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.brnOpenPallets.Location = New System.Drawing.Point(12, 12)
        Me.brnOpenPallets.Name = "brnOpenPallets"
        Me.brnOpenPallets.Size = New System.Drawing.Size(91, 40)
        Me.brnOpenPallets.TabIndex = 35
        Me.brnOpenPallets.Text = "Open Pallets"
        '
        'frmSheets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(884, 640)
        Me.Controls.Add(Me.brnOpenPallets)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnMemo)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSheets"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sheets Form"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ugSheetDestTotals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugSheetBoatTotals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugSheetBinDetailsSubForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugSheetBinSubForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.ugSheetsTotalAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugSheetsTotalStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugSheetTotalsNonStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
