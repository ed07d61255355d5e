<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogonUnsuccessfull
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogonUnsuccessfull))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.gbLogonStatus = New System.Windows.Forms.GroupBox()
        Me.imgSad = New System.Windows.Forms.PictureBox()
        Me.lblPleaseWait = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUnSuccessfulLogon = New Infragistics.Win.Misc.UltraLabel()
        Me.gbLogonStatus.SuspendLayout()
        CType(Me.imgSad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbLogonStatus
        '
        Me.gbLogonStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbLogonStatus.Controls.Add(Me.imgSad)
        Me.gbLogonStatus.Controls.Add(Me.lblPleaseWait)
        Me.gbLogonStatus.Controls.Add(Me.lblUnSuccessfulLogon)
        Me.gbLogonStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLogonStatus.Location = New System.Drawing.Point(31, 23)
        Me.gbLogonStatus.Name = "gbLogonStatus"
        Me.gbLogonStatus.Size = New System.Drawing.Size(363, 174)
        Me.gbLogonStatus.TabIndex = 1
        Me.gbLogonStatus.TabStop = False
        Me.gbLogonStatus.Text = "Logon Status"
        '
        'imgSad
        '
        Me.imgSad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgSad.Image = CType(resources.GetObject("imgSad.Image"), System.Drawing.Image)
        Me.imgSad.Location = New System.Drawing.Point(153, 106)
        Me.imgSad.Name = "imgSad"
        Me.imgSad.Size = New System.Drawing.Size(47, 47)
        Me.imgSad.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgSad.TabIndex = 2
        Me.imgSad.TabStop = False
        '
        'lblPleaseWait
        '
        Me.lblPleaseWait.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblPleaseWait.Appearance = Appearance1
        Me.lblPleaseWait.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPleaseWait.Location = New System.Drawing.Point(14, 57)
        Me.lblPleaseWait.Name = "lblPleaseWait"
        Me.lblPleaseWait.Size = New System.Drawing.Size(329, 23)
        Me.lblPleaseWait.TabIndex = 1
        Me.lblPleaseWait.Text = "Please Wait... Quiting Program."
        '
        'lblUnSuccessfulLogon
        '
        Me.lblUnSuccessfulLogon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance2.TextVAlignAsString = "Middle"
        Me.lblUnSuccessfulLogon.Appearance = Appearance2
        Me.lblUnSuccessfulLogon.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnSuccessfulLogon.Location = New System.Drawing.Point(14, 37)
        Me.lblUnSuccessfulLogon.Name = "lblUnSuccessfulLogon"
        Me.lblUnSuccessfulLogon.Size = New System.Drawing.Size(329, 23)
        Me.lblUnSuccessfulLogon.TabIndex = 0
        Me.lblUnSuccessfulLogon.Text = "3 Unsuccessful  Logon's !"
        '
        'frmLogonUnsuccessfull
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 221)
        Me.Controls.Add(Me.gbLogonStatus)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(440, 260)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(440, 260)
        Me.Name = "frmLogonUnsuccessfull"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.gbLogonStatus.ResumeLayout(False)
        CType(Me.imgSad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbLogonStatus As System.Windows.Forms.GroupBox
    Friend WithEvents imgSad As System.Windows.Forms.PictureBox
    Friend WithEvents lblPleaseWait As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblUnSuccessfulLogon As Infragistics.Win.Misc.UltraLabel
End Class
