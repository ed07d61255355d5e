<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraderDataSubform
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.txtBin = New System.Windows.Forms.TextBox()
        Me.txtBinID = New System.Windows.Forms.TextBox()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.txtPalletID = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtBin
        '
        Me.txtBin.Location = New System.Drawing.Point(12, 13)
        Me.txtBin.Name = "txtBin"
        Me.txtBin.Size = New System.Drawing.Size(127, 20)
        Me.txtBin.TabIndex = 0
        '
        'txtBinID
        '
        Me.txtBinID.Location = New System.Drawing.Point(12, 39)
        Me.txtBinID.Name = "txtBinID"
        Me.txtBinID.Size = New System.Drawing.Size(127, 20)
        Me.txtBinID.TabIndex = 1
        '
        'txtCount
        '
        Me.txtCount.Location = New System.Drawing.Point(12, 65)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(127, 20)
        Me.txtCount.TabIndex = 2
        '
        'txtPalletID
        '
        Me.txtPalletID.Location = New System.Drawing.Point(12, 91)
        Me.txtPalletID.Name = "txtPalletID"
        Me.txtPalletID.Size = New System.Drawing.Size(127, 20)
        Me.txtPalletID.TabIndex = 3
        '
        'frmGraderDataSubform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtPalletID)
        Me.Controls.Add(Me.txtCount)
        Me.Controls.Add(Me.txtBinID)
        Me.Controls.Add(Me.txtBin)
        Me.Name = "frmGraderDataSubform"
        Me.Size = New System.Drawing.Size(150, 127)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtBin As TextBox
    Friend WithEvents txtBinID As TextBox
    Friend WithEvents txtCount As TextBox
    Friend WithEvents txtPalletID As TextBox
End Class
