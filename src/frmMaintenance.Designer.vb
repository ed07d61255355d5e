<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaintenance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaintenance))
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
        Me.lblTitle = New Infragistics.Win.Misc.UltraLabel()
        Me.btnMemo = New Infragistics.Win.Misc.UltraButton()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnViewPalletStockValue = New Infragistics.Win.Misc.UltraButton()
        Me.btnTripArea = New Infragistics.Win.Misc.UltraButton()
        Me.btnSpecies = New Infragistics.Win.Misc.UltraButton()
        Me.btnPalletSetup = New Infragistics.Win.Misc.UltraButton()
        Me.btnProductionWarning = New Infragistics.Win.Misc.UltraButton()
        Me.btnLabel = New Infragistics.Win.Misc.UltraButton()
        Me.btnBoats = New Infragistics.Win.Misc.UltraButton()
        Me.btnDestination = New Infragistics.Win.Misc.UltraButton()
        Me.btnProducts = New Infragistics.Win.Misc.UltraButton()
        Me.btnMoonPhases = New Infragistics.Win.Misc.UltraButton()
        Me.btnEmployee = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnArchiveDatabase = New Infragistics.Win.Misc.UltraButton()
        Me.btnCreateNewDatabaseFile = New Infragistics.Win.Misc.UltraButton()
        Me.btnOpenCurrent = New Infragistics.Win.Misc.UltraButton()
        Me.btnOpenArchive = New Infragistics.Win.Misc.UltraButton()
        Me.btnExportSoldToArchive = New Infragistics.Win.Misc.UltraButton()
        Me.btnSetupandDebuggging = New Infragistics.Win.Misc.UltraButton()
        Me.btnSoftwareRegistration = New Infragistics.Win.Misc.UltraButton()
        Me.btnCompactDatabase = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.ForeColor = System.Drawing.Color.White
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblTitle.Appearance = Appearance1
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(352, 40)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Maintenance Form"
        '
        'btnMemo
        '
        Me.btnMemo.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnMemo.Appearance = Appearance2
        Me.btnMemo.Location = New System.Drawing.Point(691, 12)
        Me.btnMemo.Name = "btnMemo"
        Me.btnMemo.Size = New System.Drawing.Size(40, 40)
        Me.btnMemo.TabIndex = 37
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnClose.Appearance = Appearance3
        Me.btnClose.Location = New System.Drawing.Point(737, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 36
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.Controls.Add(Me.btnViewPalletStockValue)
        Me.GroupBox1.Controls.Add(Me.btnTripArea)
        Me.GroupBox1.Controls.Add(Me.btnSpecies)
        Me.GroupBox1.Controls.Add(Me.btnPalletSetup)
        Me.GroupBox1.Controls.Add(Me.btnProductionWarning)
        Me.GroupBox1.Controls.Add(Me.btnLabel)
        Me.GroupBox1.Controls.Add(Me.btnBoats)
        Me.GroupBox1.Controls.Add(Me.btnDestination)
        Me.GroupBox1.Controls.Add(Me.btnProducts)
        Me.GroupBox1.Controls.Add(Me.btnMoonPhases)
        Me.GroupBox1.Controls.Add(Me.btnEmployee)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(49, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(698, 386)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Add/Edit Drop Down Data"
        '
        'btnViewPalletStockValue
        '
        Me.btnViewPalletStockValue.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance4.ForeColor = System.Drawing.Color.Black
        Me.btnViewPalletStockValue.Appearance = Appearance4
        Me.btnViewPalletStockValue.Location = New System.Drawing.Point(242, 107)
        Me.btnViewPalletStockValue.Name = "btnViewPalletStockValue"
        Me.btnViewPalletStockValue.Size = New System.Drawing.Size(189, 38)
        Me.btnViewPalletStockValue.TabIndex = 50
        Me.btnViewPalletStockValue.Text = "View Pallet Stock Value"
        '
        'btnTripArea
        '
        Me.btnTripArea.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.btnTripArea.Appearance = Appearance5
        Me.btnTripArea.Location = New System.Drawing.Point(242, 63)
        Me.btnTripArea.Name = "btnTripArea"
        Me.btnTripArea.Size = New System.Drawing.Size(189, 38)
        Me.btnTripArea.TabIndex = 49
        Me.btnTripArea.Text = "Add/Edit Trip Area"
        '
        'btnSpecies
        '
        Me.btnSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.btnSpecies.Appearance = Appearance6
        Me.btnSpecies.Location = New System.Drawing.Point(28, 107)
        Me.btnSpecies.Name = "btnSpecies"
        Me.btnSpecies.Size = New System.Drawing.Size(189, 38)
        Me.btnSpecies.TabIndex = 48
        Me.btnSpecies.Text = "Add/Edit Species"
        '
        'btnPalletSetup
        '
        Me.btnPalletSetup.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.btnPalletSetup.Appearance = Appearance7
        Me.btnPalletSetup.Location = New System.Drawing.Point(28, 327)
        Me.btnPalletSetup.Name = "btnPalletSetup"
        Me.btnPalletSetup.Size = New System.Drawing.Size(189, 38)
        Me.btnPalletSetup.TabIndex = 47
        Me.btnPalletSetup.Text = "Add/Edit Pallet Setup"
        '
        'btnProductionWarning
        '
        Me.btnProductionWarning.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance8.ForeColor = System.Drawing.Color.Black
        Me.btnProductionWarning.Appearance = Appearance8
        Me.btnProductionWarning.Location = New System.Drawing.Point(28, 283)
        Me.btnProductionWarning.Name = "btnProductionWarning"
        Me.btnProductionWarning.Size = New System.Drawing.Size(189, 38)
        Me.btnProductionWarning.TabIndex = 46
        Me.btnProductionWarning.Text = "Add/Edit Production Warnings"
        '
        'btnLabel
        '
        Me.btnLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance9.ForeColor = System.Drawing.Color.Black
        Me.btnLabel.Appearance = Appearance9
        Me.btnLabel.Location = New System.Drawing.Point(28, 239)
        Me.btnLabel.Name = "btnLabel"
        Me.btnLabel.Size = New System.Drawing.Size(189, 38)
        Me.btnLabel.TabIndex = 45
        Me.btnLabel.Text = "Add/Edit Label Format"
        '
        'btnBoats
        '
        Me.btnBoats.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance10.ForeColor = System.Drawing.Color.Black
        Me.btnBoats.Appearance = Appearance10
        Me.btnBoats.Location = New System.Drawing.Point(28, 195)
        Me.btnBoats.Name = "btnBoats"
        Me.btnBoats.Size = New System.Drawing.Size(189, 38)
        Me.btnBoats.TabIndex = 44
        Me.btnBoats.Text = "Add/Edit Boats"
        '
        'btnDestination
        '
        Me.btnDestination.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance11.ForeColor = System.Drawing.Color.Black
        Me.btnDestination.Appearance = Appearance11
        Me.btnDestination.Location = New System.Drawing.Point(28, 151)
        Me.btnDestination.Name = "btnDestination"
        Me.btnDestination.Size = New System.Drawing.Size(189, 38)
        Me.btnDestination.TabIndex = 43
        Me.btnDestination.Text = "Add/Edit Destinations"
        '
        'btnProducts
        '
        Me.btnProducts.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance12.ForeColor = System.Drawing.Color.Black
        Me.btnProducts.Appearance = Appearance12
        Me.btnProducts.Location = New System.Drawing.Point(28, 63)
        Me.btnProducts.Name = "btnProducts"
        Me.btnProducts.Size = New System.Drawing.Size(189, 38)
        Me.btnProducts.TabIndex = 42
        Me.btnProducts.Text = "Add/Edit Products"
        '
        'btnMoonPhases
        '
        Me.btnMoonPhases.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance13.ForeColor = System.Drawing.Color.Black
        Me.btnMoonPhases.Appearance = Appearance13
        Me.btnMoonPhases.Location = New System.Drawing.Point(242, 19)
        Me.btnMoonPhases.Name = "btnMoonPhases"
        Me.btnMoonPhases.Size = New System.Drawing.Size(189, 38)
        Me.btnMoonPhases.TabIndex = 41
        Me.btnMoonPhases.Text = "Add/Edit Moon Phases"
        '
        'btnEmployee
        '
        Me.btnEmployee.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance14.ForeColor = System.Drawing.Color.Black
        Me.btnEmployee.Appearance = Appearance14
        Me.btnEmployee.Location = New System.Drawing.Point(28, 19)
        Me.btnEmployee.Name = "btnEmployee"
        Me.btnEmployee.Size = New System.Drawing.Size(189, 38)
        Me.btnEmployee.TabIndex = 40
        Me.btnEmployee.Text = "Add/Edit Employee"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.Controls.Add(Me.btnArchiveDatabase)
        Me.GroupBox2.Controls.Add(Me.btnCreateNewDatabaseFile)
        Me.GroupBox2.Controls.Add(Me.btnOpenCurrent)
        Me.GroupBox2.Controls.Add(Me.btnOpenArchive)
        Me.GroupBox2.Controls.Add(Me.btnExportSoldToArchive)
        Me.GroupBox2.Controls.Add(Me.btnSetupandDebuggging)
        Me.GroupBox2.Controls.Add(Me.btnSoftwareRegistration)
        Me.GroupBox2.Controls.Add(Me.btnCompactDatabase)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(456, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(242, 386)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Database Utilities"
        '
        'btnArchiveDatabase
        '
        Me.btnArchiveDatabase.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance15.ForeColor = System.Drawing.Color.Black
        Me.btnArchiveDatabase.Appearance = Appearance15
        Me.btnArchiveDatabase.Enabled = False
        Me.btnArchiveDatabase.Location = New System.Drawing.Point(20, 327)
        Me.btnArchiveDatabase.Name = "btnArchiveDatabase"
        Me.btnArchiveDatabase.Size = New System.Drawing.Size(199, 38)
        Me.btnArchiveDatabase.TabIndex = 58
        Me.btnArchiveDatabase.Text = "Archive Database"
        '
        'btnCreateNewDatabaseFile
        '
        Me.btnCreateNewDatabaseFile.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance16.ForeColor = System.Drawing.Color.Black
        Me.btnCreateNewDatabaseFile.Appearance = Appearance16
        Me.btnCreateNewDatabaseFile.Enabled = False
        Me.btnCreateNewDatabaseFile.Location = New System.Drawing.Point(20, 283)
        Me.btnCreateNewDatabaseFile.Name = "btnCreateNewDatabaseFile"
        Me.btnCreateNewDatabaseFile.Size = New System.Drawing.Size(199, 38)
        Me.btnCreateNewDatabaseFile.TabIndex = 57
        Me.btnCreateNewDatabaseFile.Text = "Create New Database File"
        '
        'btnOpenCurrent
        '
        Me.btnOpenCurrent.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance17.ForeColor = System.Drawing.Color.Black
        Me.btnOpenCurrent.Appearance = Appearance17
        Me.btnOpenCurrent.Location = New System.Drawing.Point(20, 239)
        Me.btnOpenCurrent.Name = "btnOpenCurrent"
        Me.btnOpenCurrent.Size = New System.Drawing.Size(199, 38)
        Me.btnOpenCurrent.TabIndex = 56
        Me.btnOpenCurrent.Text = "Open Current File"
        '
        'btnOpenArchive
        '
        Me.btnOpenArchive.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance18.ForeColor = System.Drawing.Color.Black
        Me.btnOpenArchive.Appearance = Appearance18
        Me.btnOpenArchive.Location = New System.Drawing.Point(20, 195)
        Me.btnOpenArchive.Name = "btnOpenArchive"
        Me.btnOpenArchive.Size = New System.Drawing.Size(199, 38)
        Me.btnOpenArchive.TabIndex = 55
        Me.btnOpenArchive.Text = "Open Archive File"
        '
        'btnExportSoldToArchive
        '
        Me.btnExportSoldToArchive.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance19.ForeColor = System.Drawing.Color.Black
        Me.btnExportSoldToArchive.Appearance = Appearance19
        Me.btnExportSoldToArchive.Location = New System.Drawing.Point(20, 151)
        Me.btnExportSoldToArchive.Name = "btnExportSoldToArchive"
        Me.btnExportSoldToArchive.Size = New System.Drawing.Size(199, 38)
        Me.btnExportSoldToArchive.TabIndex = 54
        Me.btnExportSoldToArchive.Text = "Export To Archive"
        '
        'btnSetupandDebuggging
        '
        Me.btnSetupandDebuggging.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance20.ForeColor = System.Drawing.Color.Black
        Me.btnSetupandDebuggging.Appearance = Appearance20
        Me.btnSetupandDebuggging.Location = New System.Drawing.Point(20, 107)
        Me.btnSetupandDebuggging.Name = "btnSetupandDebuggging"
        Me.btnSetupandDebuggging.Size = New System.Drawing.Size(199, 38)
        Me.btnSetupandDebuggging.TabIndex = 53
        Me.btnSetupandDebuggging.Text = "Setup and Debugging"
        '
        'btnSoftwareRegistration
        '
        Me.btnSoftwareRegistration.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance21.ForeColor = System.Drawing.Color.Black
        Me.btnSoftwareRegistration.Appearance = Appearance21
        Me.btnSoftwareRegistration.Location = New System.Drawing.Point(20, 63)
        Me.btnSoftwareRegistration.Name = "btnSoftwareRegistration"
        Me.btnSoftwareRegistration.Size = New System.Drawing.Size(199, 38)
        Me.btnSoftwareRegistration.TabIndex = 52
        Me.btnSoftwareRegistration.Text = "Software Registration"
        '
        'btnCompactDatabase
        '
        Me.btnCompactDatabase.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance22.ForeColor = System.Drawing.Color.Black
        Me.btnCompactDatabase.Appearance = Appearance22
        Me.btnCompactDatabase.Location = New System.Drawing.Point(20, 19)
        Me.btnCompactDatabase.Name = "btnCompactDatabase"
        Me.btnCompactDatabase.Size = New System.Drawing.Size(199, 38)
        Me.btnCompactDatabase.TabIndex = 51
        Me.btnCompactDatabase.Text = "Compact and Repair Database"
        '
        'frmMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(789, 522)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnMemo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMaintenance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Maintenance"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnMemo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSpecies As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPalletSetup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnProductionWarning As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnLabel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnBoats As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDestination As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnProducts As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnMoonPhases As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnEmployee As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnViewPalletStockValue As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTripArea As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCompactDatabase As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnArchiveDatabase As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCreateNewDatabaseFile As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnOpenCurrent As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnOpenArchive As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExportSoldToArchive As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSetupandDebuggging As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSoftwareRegistration As Infragistics.Win.Misc.UltraButton
End Class
