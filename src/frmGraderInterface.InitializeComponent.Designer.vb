Partial Class frmGraderInterface
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.lblMasterUser = New Infragistics.Win.Misc.UltraLabel()
        Me.lblGraderTitle = New Infragistics.Win.Misc.UltraLabel()
        Me.btnMinimize = New Infragistics.Win.Misc.UltraButton()
        Me.gbOperation = New System.Windows.Forms.GroupBox()
        Me.chkdisableBin5 = New System.Windows.Forms.CheckBox()
        Me.btnBoatSplits = New Infragistics.Win.Misc.UltraButton()
        Me.btnExit = New Infragistics.Win.Misc.UltraButton()
        Me.chkDisableBin9 = New System.Windows.Forms.CheckBox()
        Me.btnStop = New Infragistics.Win.Misc.UltraButton()
        Me.btnStart = New Infragistics.Win.Misc.UltraButton()
        Me.imgGrader = New System.Windows.Forms.PictureBox()
        Me.lblInterfacePrompt = New Infragistics.Win.Misc.UltraLabel()
        Me.gbSelection = New System.Windows.Forms.GroupBox()
        Me.lblSpecies = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProduct = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBoat = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPalletingMessage = New Infragistics.Win.Misc.UltraLabel()
        Me.cmbSpecies = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbProduct = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbBoat = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.txtSheetNo = New System.Windows.Forms.TextBox()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtEventWindow = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblDestination9 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination8 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination7 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination6 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination5 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination4 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination3 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDestination1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtLabelSizes = New System.Windows.Forms.TextBox()
        Me.UltraLabel33 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel32 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtLabelNote = New System.Windows.Forms.TextBox()
        Me.txtOffsetWeight = New System.Windows.Forms.TextBox()
        Me.chkBin9RndWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin8RndWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin7RndWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin6RndWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin5RndWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin4RndWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin3RndWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin2RndWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin1RndWeight = New System.Windows.Forms.CheckBox()
        Me.txtPalletBins9 = New System.Windows.Forms.TextBox()
        Me.txtPalletBins8 = New System.Windows.Forms.TextBox()
        Me.txtPalletBins7 = New System.Windows.Forms.TextBox()
        Me.txtPalletBins6 = New System.Windows.Forms.TextBox()
        Me.txtPalletBins5 = New System.Windows.Forms.TextBox()
        Me.txtPalletBins4 = New System.Windows.Forms.TextBox()
        Me.txtPalletBins3 = New System.Windows.Forms.TextBox()
        Me.txtPalletBins2 = New System.Windows.Forms.TextBox()
        Me.txtPalletBins1 = New System.Windows.Forms.TextBox()
        Me.txtPallet9 = New System.Windows.Forms.TextBox()
        Me.txtPallet8 = New System.Windows.Forms.TextBox()
        Me.txtPallet7 = New System.Windows.Forms.TextBox()
        Me.txtPallet6 = New System.Windows.Forms.TextBox()
        Me.txtPallet5 = New System.Windows.Forms.TextBox()
        Me.txtPallet4 = New System.Windows.Forms.TextBox()
        Me.txtPallet3 = New System.Windows.Forms.TextBox()
        Me.txtPallet2 = New System.Windows.Forms.TextBox()
        Me.txtPallet1 = New System.Windows.Forms.TextBox()
        Me.chkNote9 = New System.Windows.Forms.CheckBox()
        Me.chkNote8 = New System.Windows.Forms.CheckBox()
        Me.chkNote7 = New System.Windows.Forms.CheckBox()
        Me.chkNote6 = New System.Windows.Forms.CheckBox()
        Me.chkNote5 = New System.Windows.Forms.CheckBox()
        Me.chkNote4 = New System.Windows.Forms.CheckBox()
        Me.chkNote3 = New System.Windows.Forms.CheckBox()
        Me.chkNote2 = New System.Windows.Forms.CheckBox()
        Me.chkNote1 = New System.Windows.Forms.CheckBox()
        Me.chkPalletBay9 = New System.Windows.Forms.CheckBox()
        Me.chkPalletBay8 = New System.Windows.Forms.CheckBox()
        Me.chkPalletBay7 = New System.Windows.Forms.CheckBox()
        Me.chkPalletBay6 = New System.Windows.Forms.CheckBox()
        Me.chkPalletBay5 = New System.Windows.Forms.CheckBox()
        Me.chkPalletBay4 = New System.Windows.Forms.CheckBox()
        Me.chkPalletBay3 = New System.Windows.Forms.CheckBox()
        Me.chkPalletBay2 = New System.Windows.Forms.CheckBox()
        Me.chkPalletBay1 = New System.Windows.Forms.CheckBox()
        Me.cmbDestination9 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbDestination8 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbDestination7 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbDestination6 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbDestination5 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbDestination4 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbDestination3 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbDestination2 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbDestination1 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.chkSex9 = New System.Windows.Forms.CheckBox()
        Me.chkSex8 = New System.Windows.Forms.CheckBox()
        Me.chkSex7 = New System.Windows.Forms.CheckBox()
        Me.chkSex6 = New System.Windows.Forms.CheckBox()
        Me.chkSex5 = New System.Windows.Forms.CheckBox()
        Me.chkSex4 = New System.Windows.Forms.CheckBox()
        Me.chkSex3 = New System.Windows.Forms.CheckBox()
        Me.chkSex2 = New System.Windows.Forms.CheckBox()
        Me.chkSex1 = New System.Windows.Forms.CheckBox()
        Me.chkBin9FixWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin8FixWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin7FixWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin6FixWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin5FixWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin4FixWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin3FixWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin2FixWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin1FixWeight = New System.Windows.Forms.CheckBox()
        Me.chkBin9Tag = New System.Windows.Forms.CheckBox()
        Me.chkBin8Tag = New System.Windows.Forms.CheckBox()
        Me.chkBin7Tag = New System.Windows.Forms.CheckBox()
        Me.chkBin6Tag = New System.Windows.Forms.CheckBox()
        Me.chkBin5Tag = New System.Windows.Forms.CheckBox()
        Me.chkBin4Tag = New System.Windows.Forms.CheckBox()
        Me.chkBin3Tag = New System.Windows.Forms.CheckBox()
        Me.chkBin2Tag = New System.Windows.Forms.CheckBox()
        Me.chkBin1Tag = New System.Windows.Forms.CheckBox()
        Me.chkBin9Print = New System.Windows.Forms.CheckBox()
        Me.chkBin8Print = New System.Windows.Forms.CheckBox()
        Me.chkBin7Print = New System.Windows.Forms.CheckBox()
        Me.chkBin6Print = New System.Windows.Forms.CheckBox()
        Me.chkBin5Print = New System.Windows.Forms.CheckBox()
        Me.chkBin4Print = New System.Windows.Forms.CheckBox()
        Me.chkBin3Print = New System.Windows.Forms.CheckBox()
        Me.chkBin2Print = New System.Windows.Forms.CheckBox()
        Me.chkBin1Print = New System.Windows.Forms.CheckBox()
        Me.UltraLabel31 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel30 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBin9 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBin8 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBin7 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBin6 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBin5 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBin4 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBin3 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBin2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBin1 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
        Me.SerialComm = New System.IO.Ports.SerialPort(Me.components)
        Me.gbOperation.SuspendLayout()
        CType(Me.imgGrader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelection.SuspendLayout()
        CType(Me.cmbSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBoat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cmbDestination9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDestination8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDestination7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDestination6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDestination5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDestination4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDestination3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDestination2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDestination1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMasterUser
        '
        Me.lblMasterUser.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance104.ForeColor = System.Drawing.Color.Red
        Appearance104.TextHAlignAsString = "Center"
        Appearance104.TextVAlignAsString = "Middle"
        Me.lblMasterUser.Appearance = Appearance104
        Me.lblMasterUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMasterUser.Location = New System.Drawing.Point(12, 12)
        Me.lblMasterUser.Name = "lblMasterUser"
        Me.lblMasterUser.Size = New System.Drawing.Size(100, 15)
        Me.lblMasterUser.TabIndex = 0
        Me.lblMasterUser.Text = "Master User"
        '
        'lblGraderTitle
        '
        Me.lblGraderTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance112.ForeColor = System.Drawing.Color.Red
        Appearance112.TextHAlignAsString = "Center"
        Appearance112.TextVAlignAsString = "Middle"
        Me.lblGraderTitle.Appearance = Appearance112
        Me.lblGraderTitle.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraderTitle.Location = New System.Drawing.Point(2, 5)
        Me.lblGraderTitle.Name = "lblGraderTitle"
        Me.lblGraderTitle.Size = New System.Drawing.Size(844, 44)
        Me.lblGraderTitle.TabIndex = 1
        Me.lblGraderTitle.Text = "8 Bin Grader"
        '
        'btnMinimize
        '
        Me.btnMinimize.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMinimize.Location = New System.Drawing.Point(739, 7)
        Me.btnMinimize.Name = "btnMinimize"
        Me.btnMinimize.Size = New System.Drawing.Size(107, 23)
        Me.btnMinimize.TabIndex = 15
        Me.btnMinimize.Text = "Minimize"
        '
        'gbOperation
        '
        Me.gbOperation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gbOperation.Controls.Add(Me.chkdisableBin5)
        Me.gbOperation.Controls.Add(Me.btnBoatSplits)
        Me.gbOperation.Controls.Add(Me.btnExit)
        Me.gbOperation.Controls.Add(Me.chkDisableBin9)
        Me.gbOperation.Controls.Add(Me.btnStop)
        Me.gbOperation.Controls.Add(Me.btnStart)
        Me.gbOperation.Controls.Add(Me.imgGrader)
        Me.gbOperation.Controls.Add(Me.lblInterfacePrompt)
        Me.gbOperation.Location = New System.Drawing.Point(12, 42)
        Me.gbOperation.Name = "gbOperation"
        Me.gbOperation.Size = New System.Drawing.Size(153, 467)
        Me.gbOperation.TabIndex = 3
        Me.gbOperation.TabStop = False
        Me.gbOperation.Text = "Operation"
        '
        'chkdisableBin5
        '
        Me.chkdisableBin5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkdisableBin5.AutoSize = True
        Me.chkdisableBin5.Checked = True
        Me.chkdisableBin5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdisableBin5.Location = New System.Drawing.Point(138, 333)
        Me.chkdisableBin5.Name = "chkdisableBin5"
        Me.chkdisableBin5.Size = New System.Drawing.Size(15, 14)
        Me.chkdisableBin5.TabIndex = 4
        Me.chkdisableBin5.TabStop = False
        Me.chkdisableBin5.UseVisualStyleBackColor = True
        Me.chkdisableBin5.Visible = False
        '
        'btnBoatSplits
        '
        Me.btnBoatSplits.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBoatSplits.Location = New System.Drawing.Point(16, 421)
        Me.btnBoatSplits.Name = "btnBoatSplits"
        Me.btnBoatSplits.Size = New System.Drawing.Size(120, 40)
        Me.btnBoatSplits.TabIndex = 0
        Me.btnBoatSplits.TabStop = False
        Me.btnBoatSplits.Text = "F4 - Boat Splits"
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.Location = New System.Drawing.Point(16, 375)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(120, 40)
        Me.btnExit.TabIndex = 0
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "F3 - Exit"
        '
        'chkDisableBin9
        '
        Me.chkDisableBin9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkDisableBin9.AutoSize = True
        Me.chkDisableBin9.Checked = True
        Me.chkDisableBin9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisableBin9.Location = New System.Drawing.Point(138, 425)
        Me.chkDisableBin9.Name = "chkDisableBin9"
        Me.chkDisableBin9.Size = New System.Drawing.Size(15, 14)
        Me.chkDisableBin9.TabIndex = 9
        Me.chkDisableBin9.TabStop = False
        Me.chkDisableBin9.UseVisualStyleBackColor = True
        Me.chkDisableBin9.Visible = False
        '
        'btnStop
        '
        Me.btnStop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStop.Location = New System.Drawing.Point(16, 329)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(120, 40)
        Me.btnStop.TabIndex = 0
        Me.btnStop.TabStop = False
        Me.btnStop.Text = "F2 - Stop"
        '
        'btnStart
        '
        Me.btnStart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStart.Location = New System.Drawing.Point(16, 283)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(120, 40)
        Me.btnStart.TabIndex = 0
        Me.btnStart.TabStop = False
        Me.btnStart.Text = "F1 - Start"
        '
        'imgGrader
        '
        Me.imgGrader.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.imgGrader.Image = My.Resources.Resources.ELVINIX
        Me.imgGrader.Location = New System.Drawing.Point(6, 126)
        Me.imgGrader.Name = "imgGrader"
        Me.imgGrader.Size = New System.Drawing.Size(141, 140)
        Me.imgGrader.TabIndex = 5
        Me.imgGrader.TabStop = False
        '
        'lblInterfacePrompt
        '
        Me.lblInterfacePrompt.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance78.ForeColor = System.Drawing.Color.Red
        Appearance78.TextHAlignAsString = "Center"
        Appearance78.TextVAlignAsString = "Top"
        Me.lblInterfacePrompt.Appearance = Appearance78
        Me.lblInterfacePrompt.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterfacePrompt.Location = New System.Drawing.Point(6, 19)
        Me.lblInterfacePrompt.Name = "lblInterfacePrompt"
        Me.lblInterfacePrompt.Size = New System.Drawing.Size(141, 101)
        Me.lblInterfacePrompt.TabIndex = 4
        Me.lblInterfacePrompt.Text = "Grader Interface Stopped !!!"
        '
        'gbSelection
        '
        Me.gbSelection.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gbSelection.Controls.Add(Me.lblSpecies)
        Me.gbSelection.Controls.Add(Me.lblProduct)
        Me.gbSelection.Controls.Add(Me.lblBoat)
        Me.gbSelection.Controls.Add(Me.lblPalletingMessage)
        Me.gbSelection.Controls.Add(Me.cmbSpecies)
        Me.gbSelection.Controls.Add(Me.cmbProduct)
        Me.gbSelection.Controls.Add(Me.cmbBoat)
        Me.gbSelection.Controls.Add(Me.txtDate)
        Me.gbSelection.Controls.Add(Me.txtSheetNo)
        Me.gbSelection.Controls.Add(Me.UltraLabel7)
        Me.gbSelection.Controls.Add(Me.UltraLabel6)
        Me.gbSelection.Controls.Add(Me.UltraLabel5)
        Me.gbSelection.Controls.Add(Me.UltraLabel4)
        Me.gbSelection.Controls.Add(Me.UltraLabel3)
        Me.gbSelection.Controls.Add(Me.UltraLabel2)
        Me.gbSelection.Location = New System.Drawing.Point(171, 42)
        Me.gbSelection.Name = "gbSelection"
        Me.gbSelection.Size = New System.Drawing.Size(438, 203)
        Me.gbSelection.TabIndex = 10
        Me.gbSelection.TabStop = False
        Me.gbSelection.Text = "Selection"
        '
        'lblSpecies
        '
        Me.lblSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance87.ForeColor = System.Drawing.Color.Black
        Appearance87.TextHAlignAsString = "Left"
        Appearance87.TextVAlignAsString = "Middle"
        Me.lblSpecies.Appearance = Appearance87
        Me.lblSpecies.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecies.Location = New System.Drawing.Point(195, 126)
        Me.lblSpecies.Name = "lblSpecies"
        Me.lblSpecies.Size = New System.Drawing.Size(225, 22)
        Me.lblSpecies.TabIndex = 24
        '
        'lblProduct
        '
        Me.lblProduct.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance4.ForeColor = System.Drawing.Color.Black
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.TextVAlignAsString = "Middle"
        Me.lblProduct.Appearance = Appearance4
        Me.lblProduct.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduct.Location = New System.Drawing.Point(195, 105)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(225, 22)
        Me.lblProduct.TabIndex = 23
        '
        'lblBoat
        '
        Me.lblBoat.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance88.ForeColor = System.Drawing.Color.Black
        Appearance88.TextHAlignAsString = "Left"
        Appearance88.TextVAlignAsString = "Middle"
        Me.lblBoat.Appearance = Appearance88
        Me.lblBoat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBoat.Location = New System.Drawing.Point(195, 82)
        Me.lblBoat.Name = "lblBoat"
        Me.lblBoat.Size = New System.Drawing.Size(225, 22)
        Me.lblBoat.TabIndex = 22
        '
        'lblPalletingMessage
        '
        Me.lblPalletingMessage.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance83.ForeColor = System.Drawing.Color.Red
        Appearance83.TextHAlignAsString = "Center"
        Appearance83.TextVAlignAsString = "Top"
        Me.lblPalletingMessage.Appearance = Appearance83
        Me.lblPalletingMessage.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPalletingMessage.Location = New System.Drawing.Point(6, 154)
        Me.lblPalletingMessage.Name = "lblPalletingMessage"
        Me.lblPalletingMessage.Size = New System.Drawing.Size(426, 41)
        Me.lblPalletingMessage.TabIndex = 9
        Me.lblPalletingMessage.Text = "Only one grader at a time can have palletising mode running !!!"
        '
        'cmbSpecies
        '
        Me.cmbSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance85.BackColor = System.Drawing.SystemColors.Window
        Appearance85.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbSpecies.DisplayLayout.Appearance = Appearance85
        Me.cmbSpecies.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbSpecies.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance92.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance92.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance92.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance92.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbSpecies.DisplayLayout.GroupByBox.Appearance = Appearance92
        Appearance81.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbSpecies.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance81
        Me.cmbSpecies.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance91.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance91.BackColor2 = System.Drawing.SystemColors.Control
        Appearance91.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance91.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbSpecies.DisplayLayout.GroupByBox.PromptAppearance = Appearance91
        Me.cmbSpecies.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbSpecies.DisplayLayout.MaxRowScrollRegions = 1
        Appearance84.BackColor = System.Drawing.SystemColors.Window
        Appearance84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbSpecies.DisplayLayout.Override.ActiveCellAppearance = Appearance84
        Appearance89.BackColor = System.Drawing.SystemColors.Highlight
        Appearance89.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbSpecies.DisplayLayout.Override.ActiveRowAppearance = Appearance89
        Me.cmbSpecies.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbSpecies.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance86.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSpecies.DisplayLayout.Override.CardAreaAppearance = Appearance86
        Appearance93.BorderColor = System.Drawing.Color.Silver
        Appearance93.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbSpecies.DisplayLayout.Override.CellAppearance = Appearance93
        Me.cmbSpecies.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.cmbSpecies.DisplayLayout.Override.CellPadding = 0
        Appearance82.BackColor = System.Drawing.SystemColors.Control
        Appearance82.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance82.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance82.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance82.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbSpecies.DisplayLayout.Override.GroupByRowAppearance = Appearance82
        Appearance79.TextHAlignAsString = "Left"
        Me.cmbSpecies.DisplayLayout.Override.HeaderAppearance = Appearance79
        Me.cmbSpecies.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbSpecies.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance90.BackColor = System.Drawing.SystemColors.Window
        Appearance90.BorderColor = System.Drawing.Color.Silver
        Me.cmbSpecies.DisplayLayout.Override.RowAppearance = Appearance90
        Me.cmbSpecies.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance80.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbSpecies.DisplayLayout.Override.TemplateAddRowAppearance = Appearance80
        Me.cmbSpecies.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbSpecies.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbSpecies.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbSpecies.Location = New System.Drawing.Point(89, 126)
        Me.cmbSpecies.Name = "cmbSpecies"
        Me.cmbSpecies.Size = New System.Drawing.Size(100, 22)
        Me.cmbSpecies.TabIndex = 2
        '
        'cmbProduct
        '
        Me.cmbProduct.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance95.BackColor = System.Drawing.SystemColors.Window
        Appearance95.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbProduct.DisplayLayout.Appearance = Appearance95
        Me.cmbProduct.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbProduct.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance102.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance102.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance102.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance102.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbProduct.DisplayLayout.GroupByBox.Appearance = Appearance102
        Appearance106.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbProduct.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance106
        Me.cmbProduct.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance109.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance109.BackColor2 = System.Drawing.SystemColors.Control
        Appearance109.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance109.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbProduct.DisplayLayout.GroupByBox.PromptAppearance = Appearance109
        Me.cmbProduct.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbProduct.DisplayLayout.MaxRowScrollRegions = 1
        Appearance107.BackColor = System.Drawing.SystemColors.Window
        Appearance107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbProduct.DisplayLayout.Override.ActiveCellAppearance = Appearance107
        Appearance96.BackColor = System.Drawing.SystemColors.Highlight
        Appearance96.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbProduct.DisplayLayout.Override.ActiveRowAppearance = Appearance96
        Me.cmbProduct.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbProduct.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance101.BackColor = System.Drawing.SystemColors.Window
        Me.cmbProduct.DisplayLayout.Override.CardAreaAppearance = Appearance101
        Appearance99.BorderColor = System.Drawing.Color.Silver
        Appearance99.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbProduct.DisplayLayout.Override.CellAppearance = Appearance99
        Me.cmbProduct.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.cmbProduct.DisplayLayout.Override.CellPadding = 0
        Appearance110.BackColor = System.Drawing.SystemColors.Control
        Appearance110.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance110.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance110.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance110.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbProduct.DisplayLayout.Override.GroupByRowAppearance = Appearance110
        Appearance98.TextHAlignAsString = "Left"
        Me.cmbProduct.DisplayLayout.Override.HeaderAppearance = Appearance98
        Me.cmbProduct.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbProduct.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance105.BackColor = System.Drawing.SystemColors.Window
        Appearance105.BorderColor = System.Drawing.Color.Silver
        Me.cmbProduct.DisplayLayout.Override.RowAppearance = Appearance105
        Me.cmbProduct.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance111.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbProduct.DisplayLayout.Override.TemplateAddRowAppearance = Appearance111
        Me.cmbProduct.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbProduct.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbProduct.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbProduct.Location = New System.Drawing.Point(89, 105)
        Me.cmbProduct.Name = "cmbProduct"
        Me.cmbProduct.Size = New System.Drawing.Size(100, 22)
        Me.cmbProduct.TabIndex = 1
        '
        'cmbBoat
        '
        Me.cmbBoat.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance108.BackColor = System.Drawing.SystemColors.Window
        Appearance108.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbBoat.DisplayLayout.Appearance = Appearance108
        Me.cmbBoat.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbBoat.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance100.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance100.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance100.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance100.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbBoat.DisplayLayout.GroupByBox.Appearance = Appearance100
        Appearance97.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbBoat.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance97
        Me.cmbBoat.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance103.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance103.BackColor2 = System.Drawing.SystemColors.Control
        Appearance103.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance103.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbBoat.DisplayLayout.GroupByBox.PromptAppearance = Appearance103
        Me.cmbBoat.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbBoat.DisplayLayout.MaxRowScrollRegions = 1
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbBoat.DisplayLayout.Override.ActiveCellAppearance = Appearance1
        Appearance2.BackColor = System.Drawing.SystemColors.Highlight
        Appearance2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbBoat.DisplayLayout.Override.ActiveRowAppearance = Appearance2
        Me.cmbBoat.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbBoat.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBoat.DisplayLayout.Override.CardAreaAppearance = Appearance3
        Appearance5.BorderColor = System.Drawing.Color.Silver
        Appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbBoat.DisplayLayout.Override.CellAppearance = Appearance5
        Me.cmbBoat.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.cmbBoat.DisplayLayout.Override.CellPadding = 0
        Appearance6.BackColor = System.Drawing.SystemColors.Control
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbBoat.DisplayLayout.Override.GroupByRowAppearance = Appearance6
        Appearance7.TextHAlignAsString = "Left"
        Me.cmbBoat.DisplayLayout.Override.HeaderAppearance = Appearance7
        Me.cmbBoat.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbBoat.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Me.cmbBoat.DisplayLayout.Override.RowAppearance = Appearance8
        Me.cmbBoat.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance9.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbBoat.DisplayLayout.Override.TemplateAddRowAppearance = Appearance9
        Me.cmbBoat.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbBoat.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbBoat.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbBoat.Location = New System.Drawing.Point(89, 82)
        Me.cmbBoat.Name = "cmbBoat"
        Me.cmbBoat.Size = New System.Drawing.Size(100, 22)
        Me.cmbBoat.TabIndex = 0
        '
        'txtDate
        '
        Me.txtDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtDate.Location = New System.Drawing.Point(89, 62)
        Me.txtDate.Multiline = True
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(100, 20)
        Me.txtDate.TabIndex = 0
        Me.txtDate.TabStop = False
        '
        'txtSheetNo
        '
        Me.txtSheetNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtSheetNo.Location = New System.Drawing.Point(89, 41)
        Me.txtSheetNo.Multiline = True
        Me.txtSheetNo.Name = "txtSheetNo"
        Me.txtSheetNo.Size = New System.Drawing.Size(100, 20)
        Me.txtSheetNo.TabIndex = 0
        Me.txtSheetNo.TabStop = False
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance10.ForeColor = System.Drawing.Color.Black
        Appearance10.TextHAlignAsString = "Left"
        Appearance10.TextVAlignAsString = "Middle"
        Me.UltraLabel7.Appearance = Appearance10
        Me.UltraLabel7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(6, 126)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(77, 22)
        Me.UltraLabel7.TabIndex = 16
        Me.UltraLabel7.Text = "Species:"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance11.ForeColor = System.Drawing.Color.Black
        Appearance11.TextHAlignAsString = "Left"
        Appearance11.TextVAlignAsString = "Middle"
        Me.UltraLabel6.Appearance = Appearance11
        Me.UltraLabel6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(6, 82)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(77, 22)
        Me.UltraLabel6.TabIndex = 15
        Me.UltraLabel6.Text = "Boat:"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance12.ForeColor = System.Drawing.Color.Black
        Appearance12.TextHAlignAsString = "Left"
        Appearance12.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance12
        Me.UltraLabel5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(6, 110)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(77, 17)
        Me.UltraLabel5.TabIndex = 14
        Me.UltraLabel5.Text = "Product:"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance13.ForeColor = System.Drawing.Color.Black
        Appearance13.TextHAlignAsString = "Left"
        Appearance13.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance13
        Me.UltraLabel4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(6, 64)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(77, 17)
        Me.UltraLabel4.TabIndex = 13
        Me.UltraLabel4.Text = "Date:"
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance14.ForeColor = System.Drawing.Color.Black
        Appearance14.TextHAlignAsString = "Left"
        Appearance14.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance14
        Me.UltraLabel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(6, 41)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(77, 17)
        Me.UltraLabel3.TabIndex = 12
        Me.UltraLabel3.Text = "Sheet No:"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance15.ForeColor = System.Drawing.Color.Black
        Appearance15.TextHAlignAsString = "Left"
        Appearance15.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance15
        Me.UltraLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(6, 19)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(426, 16)
        Me.UltraLabel2.TabIndex = 11
        Me.UltraLabel2.Text = "Data will be entered to the following sheet with the following pre selected data."
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.Controls.Add(Me.txtEventWindow)
        Me.GroupBox1.Location = New System.Drawing.Point(615, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(231, 203)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Events"
        '
        'txtEventWindow
        '
        Me.txtEventWindow.Location = New System.Drawing.Point(6, 19)
        Me.txtEventWindow.Name = "txtEventWindow"
        Me.txtEventWindow.Size = New System.Drawing.Size(219, 176)
        Me.txtEventWindow.TabIndex = 0
        Me.txtEventWindow.TabStop = False
        Me.txtEventWindow.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.Controls.Add(Me.lblDestination9)
        Me.GroupBox2.Controls.Add(Me.lblDestination8)
        Me.GroupBox2.Controls.Add(Me.lblDestination7)
        Me.GroupBox2.Controls.Add(Me.lblDestination6)
        Me.GroupBox2.Controls.Add(Me.lblDestination5)
        Me.GroupBox2.Controls.Add(Me.lblDestination4)
        Me.GroupBox2.Controls.Add(Me.lblDestination3)
        Me.GroupBox2.Controls.Add(Me.lblDestination2)
        Me.GroupBox2.Controls.Add(Me.lblDestination1)
        Me.GroupBox2.Controls.Add(Me.txtLabelSizes)
        Me.GroupBox2.Controls.Add(Me.UltraLabel33)
        Me.GroupBox2.Controls.Add(Me.UltraLabel32)
        Me.GroupBox2.Controls.Add(Me.txtLabelNote)
        Me.GroupBox2.Controls.Add(Me.txtOffsetWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin9RndWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin8RndWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin7RndWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin6RndWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin5RndWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin4RndWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin3RndWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin2RndWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin1RndWeight)
        Me.GroupBox2.Controls.Add(Me.txtPalletBins9)
        Me.GroupBox2.Controls.Add(Me.txtPalletBins8)
        Me.GroupBox2.Controls.Add(Me.txtPalletBins7)
        Me.GroupBox2.Controls.Add(Me.txtPalletBins6)
        Me.GroupBox2.Controls.Add(Me.txtPalletBins5)
        Me.GroupBox2.Controls.Add(Me.txtPalletBins4)
        Me.GroupBox2.Controls.Add(Me.txtPalletBins3)
        Me.GroupBox2.Controls.Add(Me.txtPalletBins2)
        Me.GroupBox2.Controls.Add(Me.txtPalletBins1)
        Me.GroupBox2.Controls.Add(Me.txtPallet9)
        Me.GroupBox2.Controls.Add(Me.txtPallet8)
        Me.GroupBox2.Controls.Add(Me.txtPallet7)
        Me.GroupBox2.Controls.Add(Me.txtPallet6)
        Me.GroupBox2.Controls.Add(Me.txtPallet5)
        Me.GroupBox2.Controls.Add(Me.txtPallet4)
        Me.GroupBox2.Controls.Add(Me.txtPallet3)
        Me.GroupBox2.Controls.Add(Me.txtPallet2)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
End Class
