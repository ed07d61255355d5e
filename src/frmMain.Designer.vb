<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.uebMenu = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.upTopPanel = New Infragistics.Win.Misc.UltraPanel()
        Me.llUpdaterLabel = New System.Windows.Forms.LinkLabel()
        Me.lblMasterUser = New Infragistics.Win.Misc.UltraLabel()
        Me.txtCurrentUser = New System.Windows.Forms.TextBox()
        Me.lblCurrentUser = New Infragistics.Win.Misc.UltraLabel()
        Me.utMdiManager = New Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager(Me.components)
        Me.tUpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tUpdatePalletSpeciesTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.uebMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.upTopPanel.ClientArea.SuspendLayout()
        Me.upTopPanel.SuspendLayout()
        CType(Me.utMdiManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uebMenu
        '
        Me.uebMenu.Dock = System.Windows.Forms.DockStyle.Left
        UltraExplorerBarItem1.Key = "Sheets"
        UltraExplorerBarItem1.Text = "Sheets"
        UltraExplorerBarItem2.Key = "Stock Pallets"
        UltraExplorerBarItem2.Text = "Pallets"
        UltraExplorerBarItem3.Key = "Reports"
        UltraExplorerBarItem3.Text = "Reports"
        UltraExplorerBarItem4.Key = "Maintenance"
        UltraExplorerBarItem4.Text = "Maintenance"
        UltraExplorerBarItem5.Key = "Stock Bins"
        UltraExplorerBarItem5.Text = "Stock Bins"
        UltraExplorerBarItem6.Key = "Boat Absent"
        UltraExplorerBarItem6.Text = "Boat Absent"
        UltraExplorerBarItem7.Key = "Production Warning"
        UltraExplorerBarItem7.Text = "Warning"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem2, UltraExplorerBarItem3, UltraExplorerBarItem4, UltraExplorerBarItem5, UltraExplorerBarItem6, UltraExplorerBarItem7})
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        UltraExplorerBarGroup1.ItemSettings.AppearancesSmall.Appearance = Appearance1
        UltraExplorerBarGroup1.Text = "Main Menu"
        UltraExplorerBarItem8.Key = "Support"
        UltraExplorerBarItem8.Text = "Support"
        UltraExplorerBarItem9.Key = "Logoff"
        UltraExplorerBarItem9.Text = "Logoff"
        UltraExplorerBarItem10.Key = "Exit"
        UltraExplorerBarItem10.Text = "Exit"
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem8, UltraExplorerBarItem9, UltraExplorerBarItem10})
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        UltraExplorerBarGroup2.ItemSettings.AppearancesSmall.Appearance = Appearance2
        UltraExplorerBarGroup2.Text = "Settings"
        Me.uebMenu.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
        Me.uebMenu.GroupSettings.Style = CType(2, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.uebMenu.Location = New System.Drawing.Point(0, 0)
        Me.uebMenu.Name = "uebMenu"
        Me.uebMenu.Size = New System.Drawing.Size(117, 687)
        Me.uebMenu.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
        Me.uebMenu.TabIndex = 1
        Me.uebMenu.TabStop = False
        Me.uebMenu.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'upTopPanel
        '
        '
        'upTopPanel.ClientArea
        '
        Me.upTopPanel.ClientArea.Controls.Add(Me.llUpdaterLabel)
        Me.upTopPanel.ClientArea.Controls.Add(Me.lblMasterUser)
        Me.upTopPanel.ClientArea.Controls.Add(Me.txtCurrentUser)
        Me.upTopPanel.ClientArea.Controls.Add(Me.lblCurrentUser)
        Me.upTopPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.upTopPanel.Location = New System.Drawing.Point(117, 662)
        Me.upTopPanel.Name = "upTopPanel"
        Me.upTopPanel.Size = New System.Drawing.Size(989, 25)
        Me.upTopPanel.TabIndex = 3
        '
        'llUpdaterLabel
        '
        Me.llUpdaterLabel.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.llUpdaterLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llUpdaterLabel.LinkColor = System.Drawing.Color.White
        Me.llUpdaterLabel.Location = New System.Drawing.Point(730, 5)
        Me.llUpdaterLabel.Name = "llUpdaterLabel"
        Me.llUpdaterLabel.Size = New System.Drawing.Size(247, 13)
        Me.llUpdaterLabel.TabIndex = 3
        Me.llUpdaterLabel.TabStop = True
        Me.llUpdaterLabel.Text = "SMS is up to date"
        Me.llUpdaterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMasterUser
        '
        Appearance4.ForeColor = System.Drawing.Color.White
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.TextVAlignAsString = "Middle"
        Me.lblMasterUser.Appearance = Appearance4
        Me.lblMasterUser.Location = New System.Drawing.Point(241, 3)
        Me.lblMasterUser.Name = "lblMasterUser"
        Me.lblMasterUser.Size = New System.Drawing.Size(100, 19)
        Me.lblMasterUser.TabIndex = 2
        Me.lblMasterUser.Text = "Master User"
        '
        'txtCurrentUser
        '
        Me.txtCurrentUser.Location = New System.Drawing.Point(113, 2)
        Me.txtCurrentUser.Name = "txtCurrentUser"
        Me.txtCurrentUser.Size = New System.Drawing.Size(122, 20)
        Me.txtCurrentUser.TabIndex = 1
        '
        'lblCurrentUser
        '
        Appearance3.ForeColor = System.Drawing.Color.White
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.TextVAlignAsString = "Middle"
        Me.lblCurrentUser.Appearance = Appearance3
        Me.lblCurrentUser.Location = New System.Drawing.Point(7, 3)
        Me.lblCurrentUser.Name = "lblCurrentUser"
        Me.lblCurrentUser.Size = New System.Drawing.Size(100, 19)
        Me.lblCurrentUser.TabIndex = 0
        Me.lblCurrentUser.Text = "Current User :"
        '
        'utMdiManager
        '
        Me.utMdiManager.AllowMaximize = True
        Me.utMdiManager.MdiParent = Me
        Me.utMdiManager.TabSettings.AllowClose = Infragistics.Win.DefaultableBoolean.[True]
        Me.utMdiManager.TabSettings.AllowDrag = CType(2, Infragistics.Win.UltraWinTabbedMdi.MdiTabDragStyle)
        Me.utMdiManager.TabSettings.DisplayFormIcon = Infragistics.Win.DefaultableBoolean.[True]
        '
        'tUpdateTimer
        '
        Me.tUpdateTimer.Interval = 3600000
        '
        'tUpdatePalletSpeciesTimer
        '
        Me.tUpdatePalletSpeciesTimer.Enabled = True
        Me.tUpdatePalletSpeciesTimer.Interval = 60000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(1106, 687)
        Me.Controls.Add(Me.upTopPanel)
        Me.Controls.Add(Me.uebMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seafood Management System"
        CType(Me.uebMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.upTopPanel.ClientArea.ResumeLayout(False)
        Me.upTopPanel.ClientArea.PerformLayout()
        Me.upTopPanel.ResumeLayout(False)
        CType(Me.utMdiManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uebMenu As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents upTopPanel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblCurrentUser As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtCurrentUser As System.Windows.Forms.TextBox
    Friend WithEvents lblMasterUser As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents utMdiManager As Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager
    Friend WithEvents llUpdaterLabel As LinkLabel
    Friend WithEvents tUpdateTimer As Timer
    Friend WithEvents tUpdatePalletSpeciesTimer As Timer
End Class
