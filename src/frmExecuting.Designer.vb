<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExecuting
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
        Me.acAnimation = New Infragistics.Win.Misc.CommonControls.AnimationControl()
        Me.lblMessage = New Infragistics.Win.Misc.UltraLabel()
        Me.SuspendLayout()
        '
        'acAnimation
        '
        Me.acAnimation.Location = New System.Drawing.Point(308, 10)
        Me.acAnimation.Name = "acAnimation"
        Me.acAnimation.Size = New System.Drawing.Size(64, 60)
        Me.acAnimation.TabIndex = 3
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 10)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(290, 57)
        Me.lblMessage.TabIndex = 2
        Me.lblMessage.Text = "Message ..."
        '
        'frmExecuting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 81)
        Me.Controls.Add(Me.acAnimation)
        Me.Controls.Add(Me.lblMessage)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(400, 120)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 120)
        Me.Name = "frmExecuting"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents acAnimation As Infragistics.Win.Misc.CommonControls.AnimationControl
    Friend WithEvents lblMessage As Infragistics.Win.Misc.UltraLabel
End Class
