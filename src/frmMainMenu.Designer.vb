<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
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
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Me.lblWarning = New Infragistics.Win.Misc.UltraLabel()
        Me.btnBoatAbsent = New Infragistics.Win.Misc.UltraButton()
        Me.btnReports = New Infragistics.Win.Misc.UltraButton()
        Me.btnMaintenance = New Infragistics.Win.Misc.UltraButton()
        Me.btnProductionWarning = New Infragistics.Win.Misc.UltraButton()
        Me.btnStockBins = New Infragistics.Win.Misc.UltraButton()
        Me.btnStockPallets = New Infragistics.Win.Misc.UltraButton()
        Me.btnSheets = New Infragistics.Win.Misc.UltraButton()
        Me.txtCurrentUserID = New System.Windows.Forms.TextBox()
        Me.lblCurrentUserID = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCurrentUser = New Infragistics.Win.Misc.UltraLabel()
        Me.txtCurrentUser = New System.Windows.Forms.TextBox()
        Me.lblMasterUser = New Infragistics.Win.Misc.UltraLabel()
        Me.btnSupport = New Infragistics.Win.Misc.UltraButton()
        Me.btnLogoff = New Infragistics.Win.Misc.UltraButton()
        Me.btnExit = New Infragistics.Win.Misc.UltraButton()
        Me.pbTitle = New System.Windows.Forms.PictureBox()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblVersion = New Infragistics.Win.Misc.UltraLabel()
        Me.WmfPicture4 = New Seafood_Management_System.WmfPicture()
        Me.WmfPicture3 = New Seafood_Management_System.WmfPicture()
        Me.WmfPicture2 = New Seafood_Management_System.WmfPicture()
        Me.WmfPicture1 = New Seafood_Management_System.WmfPicture()
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblWarning
        '
        Me.lblWarning.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance1.TextHAlignAsString = "Center"
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblWarning.Appearance = Appearance1
        Me.lblWarning.Font = New System.Drawing.Font("Arial", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.Location = New System.Drawing.Point(12, 195)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(810, 55)
        Me.lblWarning.TabIndex = 3
        Me.lblWarning.Text = "..."
        '
        'btnBoatAbsent
        '
        Me.btnBoatAbsent.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBoatAbsent.Enabled = False
        Me.btnBoatAbsent.Location = New System.Drawing.Point(358, 278)
        Me.btnBoatAbsent.Name = "btnBoatAbsent"
        Me.btnBoatAbsent.Size = New System.Drawing.Size(120, 40)
        Me.btnBoatAbsent.TabIndex = 4
        Me.btnBoatAbsent.Text = "Boat Absent"
        Me.btnBoatAbsent.Visible = False
        '
        'btnReports
        '
        Me.btnReports.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnReports.Location = New System.Drawing.Point(358, 324)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(120, 40)
        Me.btnReports.TabIndex = 5
        Me.btnReports.Text = "Reports"
        Me.btnReports.Visible = False
        '
        'btnMaintenance
        '
        Me.btnMaintenance.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMaintenance.Location = New System.Drawing.Point(515, 324)
        Me.btnMaintenance.Name = "btnMaintenance"
        Me.btnMaintenance.Size = New System.Drawing.Size(120, 40)
        Me.btnMaintenance.TabIndex = 6
        Me.btnMaintenance.Text = "Maintenance"
        Me.btnMaintenance.Visible = False
        '
        'btnProductionWarning
        '
        Me.btnProductionWarning.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnProductionWarning.Enabled = False
        Me.btnProductionWarning.Location = New System.Drawing.Point(515, 370)
        Me.btnProductionWarning.Name = "btnProductionWarning"
        Me.btnProductionWarning.Size = New System.Drawing.Size(120, 40)
        Me.btnProductionWarning.TabIndex = 7
        Me.btnProductionWarning.Text = "Production Warning"
        Me.btnProductionWarning.Visible = False
        '
        'btnStockBins
        '
        Me.btnStockBins.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStockBins.Enabled = False
        Me.btnStockBins.Location = New System.Drawing.Point(358, 370)
        Me.btnStockBins.Name = "btnStockBins"
        Me.btnStockBins.Size = New System.Drawing.Size(120, 40)
        Me.btnStockBins.TabIndex = 8
        Me.btnStockBins.Text = "Stock Bins"
        Me.btnStockBins.Visible = False
        '
        'btnStockPallets
        '
        Me.btnStockPallets.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStockPallets.Location = New System.Drawing.Point(200, 370)
        Me.btnStockPallets.Name = "btnStockPallets"
        Me.btnStockPallets.Size = New System.Drawing.Size(120, 40)
        Me.btnStockPallets.TabIndex = 9
        Me.btnStockPallets.Text = "Stock Pallets"
        Me.btnStockPallets.Visible = False
        '
        'btnSheets
        '
        Me.btnSheets.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSheets.Location = New System.Drawing.Point(200, 324)
        Me.btnSheets.Name = "btnSheets"
        Me.btnSheets.Size = New System.Drawing.Size(120, 40)
        Me.btnSheets.TabIndex = 10
        Me.btnSheets.Text = "Sheets"
        Me.btnSheets.Visible = False
        '
        'txtCurrentUserID
        '
        Me.txtCurrentUserID.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCurrentUserID.Location = New System.Drawing.Point(147, 456)
        Me.txtCurrentUserID.Name = "txtCurrentUserID"
        Me.txtCurrentUserID.Size = New System.Drawing.Size(123, 20)
        Me.txtCurrentUserID.TabIndex = 11
        Me.txtCurrentUserID.Visible = False
        '
        'lblCurrentUserID
        '
        Me.lblCurrentUserID.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.ForeColor = System.Drawing.Color.White
        Appearance2.TextVAlignAsString = "Middle"
        Me.lblCurrentUserID.Appearance = Appearance2
        Me.lblCurrentUserID.Location = New System.Drawing.Point(41, 456)
        Me.lblCurrentUserID.Name = "lblCurrentUserID"
        Me.lblCurrentUserID.Size = New System.Drawing.Size(100, 20)
        Me.lblCurrentUserID.TabIndex = 12
        Me.lblCurrentUserID.Text = "Current User ID :"
        Me.lblCurrentUserID.Visible = False
        '
        'lblCurrentUser
        '
        Me.lblCurrentUser.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance4.ForeColor = System.Drawing.Color.White
        Appearance4.TextVAlignAsString = "Middle"
        Me.lblCurrentUser.Appearance = Appearance4
        Me.lblCurrentUser.Location = New System.Drawing.Point(289, 456)
        Me.lblCurrentUser.Name = "lblCurrentUser"
        Me.lblCurrentUser.Size = New System.Drawing.Size(80, 20)
        Me.lblCurrentUser.TabIndex = 14
        Me.lblCurrentUser.Text = "Current User :"
        Me.lblCurrentUser.Visible = False
        '
        'txtCurrentUser
        '
        Me.txtCurrentUser.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCurrentUser.Location = New System.Drawing.Point(375, 456)
        Me.txtCurrentUser.Name = "txtCurrentUser"
        Me.txtCurrentUser.Size = New System.Drawing.Size(117, 20)
        Me.txtCurrentUser.TabIndex = 13
        Me.txtCurrentUser.Visible = False
        '
        'lblMasterUser
        '
        Me.lblMasterUser.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance5.ForeColor = System.Drawing.Color.White
        Appearance5.TextVAlignAsString = "Middle"
        Me.lblMasterUser.Appearance = Appearance5
        Me.lblMasterUser.Location = New System.Drawing.Point(498, 456)
        Me.lblMasterUser.Name = "lblMasterUser"
        Me.lblMasterUser.Size = New System.Drawing.Size(80, 20)
        Me.lblMasterUser.TabIndex = 15
        Me.lblMasterUser.Text = "Master User"
        Me.lblMasterUser.Visible = False
        '
        'btnSupport
        '
        Me.btnSupport.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSupport.Enabled = False
        Me.btnSupport.Location = New System.Drawing.Point(200, 512)
        Me.btnSupport.Name = "btnSupport"
        Me.btnSupport.Size = New System.Drawing.Size(120, 40)
        Me.btnSupport.TabIndex = 16
        Me.btnSupport.Text = "Support"
        Me.btnSupport.Visible = False
        '
        'btnLogoff
        '
        Me.btnLogoff.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnLogoff.Location = New System.Drawing.Point(358, 512)
        Me.btnLogoff.Name = "btnLogoff"
        Me.btnLogoff.Size = New System.Drawing.Size(120, 40)
        Me.btnLogoff.TabIndex = 17
        Me.btnLogoff.Text = "Logoff"
        Me.btnLogoff.Visible = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.Location = New System.Drawing.Point(515, 512)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(120, 40)
        Me.btnExit.TabIndex = 18
        Me.btnExit.Text = "Exit"
        Me.btnExit.Visible = False
        '
        'pbTitle
        '
        Me.pbTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pbTitle.Location = New System.Drawing.Point(114, 1)
        Me.pbTitle.Name = "pbTitle"
        Me.pbTitle.Size = New System.Drawing.Size(599, 188)
        Me.pbTitle.TabIndex = 19
        Me.pbTitle.TabStop = False
        Me.pbTitle.Visible = False
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance6.ForeColor = System.Drawing.Color.White
        Appearance6.TextHAlignAsString = "Center"
        Appearance6.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance6
        Me.UltraLabel1.Font = New System.Drawing.Font("Arial", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(114, 1)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(599, 54)
        Me.UltraLabel1.TabIndex = 28
        Me.UltraLabel1.Text = "Bluewater Harbour Seafoods"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.ForeColor = System.Drawing.Color.White
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance3
        Me.UltraLabel2.Font = New System.Drawing.Font("Arial", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(114, 61)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(599, 64)
        Me.UltraLabel2.TabIndex = 29
        Me.UltraLabel2.Text = "Seafood Management System"
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance7.ForeColor = System.Drawing.Color.White
        Appearance7.TextHAlignAsString = "Center"
        Appearance7.TextVAlignAsString = "Middle"
        Me.lblVersion.Appearance = Appearance7
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(114, 149)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(599, 40)
        Me.lblVersion.TabIndex = 30
        Me.lblVersion.Text = "Version"
        '
        'WmfPicture4
        '
        Me.WmfPicture4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WmfPicture4.ImageResource = "Crab2"
        Me.WmfPicture4.Location = New System.Drawing.Point(641, 324)
        Me.WmfPicture4.Name = "WmfPicture4"
        Me.WmfPicture4.Size = New System.Drawing.Size(84, 92)
        Me.WmfPicture4.TabIndex = 27
        Me.WmfPicture4.Text = "WmfPicture4"
        Me.WmfPicture4.Visible = False
        '
        'WmfPicture3
        '
        Me.WmfPicture3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WmfPicture3.ImageResource = "Shark"
        Me.WmfPicture3.Location = New System.Drawing.Point(110, 324)
        Me.WmfPicture3.Name = "WmfPicture3"
        Me.WmfPicture3.Size = New System.Drawing.Size(84, 92)
        Me.WmfPicture3.TabIndex = 26
        Me.WmfPicture3.Text = "WmfPicture3"
        Me.WmfPicture3.Visible = False
        '
        'WmfPicture2
        '
        Me.WmfPicture2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WmfPicture2.ImageResource = "Fishes"
        Me.WmfPicture2.Location = New System.Drawing.Point(719, 33)
        Me.WmfPicture2.Name = "WmfPicture2"
        Me.WmfPicture2.Size = New System.Drawing.Size(84, 92)
        Me.WmfPicture2.TabIndex = 25
        Me.WmfPicture2.Text = "WmfPicture2"
        '
        'WmfPicture1
        '
        Me.WmfPicture1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WmfPicture1.ImageResource = "Crab1"
        Me.WmfPicture1.Location = New System.Drawing.Point(24, 33)
        Me.WmfPicture1.Name = "WmfPicture1"
        Me.WmfPicture1.Size = New System.Drawing.Size(84, 92)
        Me.WmfPicture1.TabIndex = 24
        Me.WmfPicture1.Text = "WmfPicture1"
        '
        'frmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(834, 591)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.WmfPicture4)
        Me.Controls.Add(Me.WmfPicture3)
        Me.Controls.Add(Me.WmfPicture2)
        Me.Controls.Add(Me.WmfPicture1)
        Me.Controls.Add(Me.pbTitle)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnLogoff)
        Me.Controls.Add(Me.btnSupport)
        Me.Controls.Add(Me.lblMasterUser)
        Me.Controls.Add(Me.lblCurrentUser)
        Me.Controls.Add(Me.txtCurrentUser)
        Me.Controls.Add(Me.lblCurrentUserID)
        Me.Controls.Add(Me.txtCurrentUserID)
        Me.Controls.Add(Me.btnSheets)
        Me.Controls.Add(Me.btnStockPallets)
        Me.Controls.Add(Me.btnStockBins)
        Me.Controls.Add(Me.btnProductionWarning)
        Me.Controls.Add(Me.btnMaintenance)
        Me.Controls.Add(Me.btnReports)
        Me.Controls.Add(Me.btnBoatAbsent)
        Me.Controls.Add(Me.lblWarning)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMainMenu"
        Me.Text = "Seafood Management System"
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblWarning As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnBoatAbsent As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnReports As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnMaintenance As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnProductionWarning As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnStockBins As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnStockPallets As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSheets As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtCurrentUserID As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrentUserID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCurrentUser As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtCurrentUser As System.Windows.Forms.TextBox
    Friend WithEvents lblMasterUser As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnSupport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnLogoff As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents pbTitle As System.Windows.Forms.PictureBox
    Friend WithEvents WmfPicture1 As Seafood_Management_System.WmfPicture
    Friend WithEvents WmfPicture2 As Seafood_Management_System.WmfPicture
    Friend WithEvents WmfPicture3 As Seafood_Management_System.WmfPicture
    Friend WithEvents WmfPicture4 As Seafood_Management_System.WmfPicture
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblVersion As Infragistics.Win.Misc.UltraLabel
End Class
