<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccessDenied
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccessDenied))
        Me.lblRestricted = New Infragistics.Win.Misc.UltraLabel()
        Me.lblOnlyMaster = New Infragistics.Win.Misc.UltraLabel()
        Me.imgStop = New System.Windows.Forms.PictureBox()
        Me.btnOk = New Infragistics.Win.Misc.UltraButton()
        CType(Me.imgStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRestricted
        '
        Me.lblRestricted.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.ForeColor = System.Drawing.Color.White
        Me.lblRestricted.Appearance = Appearance1
        Me.lblRestricted.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestricted.Location = New System.Drawing.Point(68, 24)
        Me.lblRestricted.Name = "lblRestricted"
        Me.lblRestricted.Size = New System.Drawing.Size(244, 23)
        Me.lblRestricted.TabIndex = 0
        Me.lblRestricted.Text = "Restricted !"
        '
        'lblOnlyMaster
        '
        Me.lblOnlyMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.lblOnlyMaster.Appearance = Appearance2
        Me.lblOnlyMaster.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnlyMaster.Location = New System.Drawing.Point(68, 53)
        Me.lblOnlyMaster.Name = "lblOnlyMaster"
        Me.lblOnlyMaster.Size = New System.Drawing.Size(244, 23)
        Me.lblOnlyMaster.TabIndex = 1
        Me.lblOnlyMaster.Text = "Only Master User Can Access"
        '
        'imgStop
        '
        Me.imgStop.Image = CType(resources.GetObject("imgStop.Image"), System.Drawing.Image)
        Me.imgStop.Location = New System.Drawing.Point(148, 82)
        Me.imgStop.Name = "imgStop"
        Me.imgStop.Size = New System.Drawing.Size(100, 111)
        Me.imgStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgStop.TabIndex = 2
        Me.imgStop.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(157, 200)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 34)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "OK"
        '
        'frmAccessDenied
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(384, 261)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.imgStop)
        Me.Controls.Add(Me.lblOnlyMaster)
        Me.Controls.Add(Me.lblRestricted)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(400, 300)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "frmAccessDenied"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.imgStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRestricted As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblOnlyMaster As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents imgStop As System.Windows.Forms.PictureBox
    Friend WithEvents btnOk As Infragistics.Win.Misc.UltraButton
End Class
