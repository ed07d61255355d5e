<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.WmfPicture2 = New Seafood_Management_System.WmfPicture()
        Me.WmfPicture1 = New Seafood_Management_System.WmfPicture()
        Me.lblCompany = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCopyright = New Infragistics.Win.Misc.UltraLabel()
        Me.lblWarning = New Infragistics.Win.Misc.UltraLabel()
        Me.lblVersion = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPlatform = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDesignedFor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProduct = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCompanyProduct = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLicenseTo = New Infragistics.Win.Misc.UltraLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.WmfPicture2)
        Me.GroupBox1.Controls.Add(Me.WmfPicture1)
        Me.GroupBox1.Controls.Add(Me.lblCompany)
        Me.GroupBox1.Controls.Add(Me.lblCopyright)
        Me.GroupBox1.Controls.Add(Me.lblWarning)
        Me.GroupBox1.Controls.Add(Me.lblVersion)
        Me.GroupBox1.Controls.Add(Me.lblPlatform)
        Me.GroupBox1.Controls.Add(Me.lblDesignedFor)
        Me.GroupBox1.Controls.Add(Me.lblProduct)
        Me.GroupBox1.Controls.Add(Me.lblCompanyProduct)
        Me.GroupBox1.Controls.Add(Me.lblLicenseTo)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(570, 295)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'WmfPicture2
        '
        Me.WmfPicture2.ImageResource = "Fishes"
        Me.WmfPicture2.Location = New System.Drawing.Point(6, 134)
        Me.WmfPicture2.Name = "WmfPicture2"
        Me.WmfPicture2.Size = New System.Drawing.Size(100, 97)
        Me.WmfPicture2.TabIndex = 12
        Me.WmfPicture2.Text = "imgFishes"
        '
        'WmfPicture1
        '
        Me.WmfPicture1.ImageResource = "Crab1"
        Me.WmfPicture1.Location = New System.Drawing.Point(6, 41)
        Me.WmfPicture1.Name = "WmfPicture1"
        Me.WmfPicture1.Size = New System.Drawing.Size(100, 87)
        Me.WmfPicture1.TabIndex = 11
        Me.WmfPicture1.Text = "imgCrab"
        '
        'lblCompany
        '
        Appearance1.ForeColor = System.Drawing.Color.White
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblCompany.Appearance = Appearance1
        Me.lblCompany.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(362, 268)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(138, 15)
        Me.lblCompany.TabIndex = 10
        Me.lblCompany.Text = "Company"
        '
        'lblCopyright
        '
        Appearance2.ForeColor = System.Drawing.Color.White
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.TextVAlignAsString = "Middle"
        Me.lblCopyright.Appearance = Appearance2
        Me.lblCopyright.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.Location = New System.Drawing.Point(362, 247)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(138, 15)
        Me.lblCopyright.TabIndex = 9
        Me.lblCopyright.Text = "Copyright"
        '
        'lblWarning
        '
        Appearance3.ForeColor = System.Drawing.Color.White
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.TextVAlignAsString = "Top"
        Me.lblWarning.Appearance = Appearance3
        Me.lblWarning.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.Location = New System.Drawing.Point(6, 247)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(350, 42)
        Me.lblWarning.TabIndex = 8
        Me.lblWarning.Text = "Warning"
        '
        'lblVersion
        '
        Appearance5.ForeColor = System.Drawing.Color.White
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.TextVAlignAsString = "Top"
        Me.lblVersion.Appearance = Appearance5
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(362, 178)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(193, 53)
        Me.lblVersion.TabIndex = 7
        Me.lblVersion.Text = "Version"
        '
        'lblPlatform
        '
        Appearance4.ForeColor = System.Drawing.Color.White
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.TextVAlignAsString = "Top"
        Me.lblPlatform.Appearance = Appearance4
        Me.lblPlatform.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlatform.Location = New System.Drawing.Point(362, 67)
        Me.lblPlatform.Name = "lblPlatform"
        Me.lblPlatform.Size = New System.Drawing.Size(193, 105)
        Me.lblPlatform.TabIndex = 6
        Me.lblPlatform.Text = "Platform"
        '
        'lblDesignedFor
        '
        Appearance6.ForeColor = System.Drawing.Color.White
        Appearance6.TextHAlignAsString = "Left"
        Appearance6.TextVAlignAsString = "Middle"
        Me.lblDesignedFor.Appearance = Appearance6
        Me.lblDesignedFor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesignedFor.Location = New System.Drawing.Point(362, 41)
        Me.lblDesignedFor.Name = "lblDesignedFor"
        Me.lblDesignedFor.Size = New System.Drawing.Size(193, 20)
        Me.lblDesignedFor.TabIndex = 5
        Me.lblDesignedFor.Text = "Designed For"
        '
        'lblProduct
        '
        Appearance8.ForeColor = System.Drawing.Color.White
        Appearance8.TextHAlignAsString = "Left"
        Appearance8.TextVAlignAsString = "Top"
        Me.lblProduct.Appearance = Appearance8
        Me.lblProduct.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduct.Location = New System.Drawing.Point(112, 67)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(244, 164)
        Me.lblProduct.TabIndex = 4
        Me.lblProduct.Text = "Product"
        '
        'lblCompanyProduct
        '
        Appearance7.ForeColor = System.Drawing.Color.White
        Appearance7.TextHAlignAsString = "Left"
        Appearance7.TextVAlignAsString = "Middle"
        Me.lblCompanyProduct.Appearance = Appearance7
        Me.lblCompanyProduct.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyProduct.Location = New System.Drawing.Point(112, 41)
        Me.lblCompanyProduct.Name = "lblCompanyProduct"
        Me.lblCompanyProduct.Size = New System.Drawing.Size(244, 20)
        Me.lblCompanyProduct.TabIndex = 1
        Me.lblCompanyProduct.Text = "CompanyProduct"
        '
        'lblLicenseTo
        '
        Appearance9.ForeColor = System.Drawing.Color.White
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.TextVAlignAsString = "Middle"
        Me.lblLicenseTo.Appearance = Appearance9
        Me.lblLicenseTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseTo.Location = New System.Drawing.Point(6, 19)
        Me.lblLicenseTo.Name = "lblLicenseTo"
        Me.lblLicenseTo.Size = New System.Drawing.Size(539, 16)
        Me.lblLicenseTo.TabIndex = 0
        Me.lblLicenseTo.Text = "LicenseTo"
        '
        'Timer1
        '
        Me.Timer1.Interval = 4000
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(594, 311)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLicenseTo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCompanyProduct As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProduct As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDesignedFor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPlatform As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblVersion As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblWarning As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCompany As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCopyright As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents WmfPicture2 As Seafood_Management_System.WmfPicture
    Friend WithEvents WmfPicture1 As Seafood_Management_System.WmfPicture
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
