<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GridRecordSelector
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GridRecordSelector))
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.lblCount = New Infragistics.Win.Misc.UltraLabel()
        Me.txtRecordSelected = New System.Windows.Forms.TextBox()
        Me.btnLast = New Infragistics.Win.Misc.UltraButton()
        Me.btnNext = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrevious = New Infragistics.Win.Misc.UltraButton()
        Me.btnFirst = New Infragistics.Win.Misc.UltraButton()
        Me.lblRecord = New Infragistics.Win.Misc.UltraLabel()
        Me.SuspendLayout()
        '
        'lblCount
        '
        Appearance1.ForeColor = System.Drawing.Color.Black
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblCount.Appearance = Appearance1
        Me.lblCount.Location = New System.Drawing.Point(238, 2)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(312, 28)
        Me.lblCount.TabIndex = 13
        '
        'txtRecordSelected
        '
        Me.txtRecordSelected.Location = New System.Drawing.Point(121, 4)
        Me.txtRecordSelected.Multiline = True
        Me.txtRecordSelected.Name = "txtRecordSelected"
        Me.txtRecordSelected.Size = New System.Drawing.Size(47, 21)
        Me.txtRecordSelected.TabIndex = 12
        Me.txtRecordSelected.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnLast
        '
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        Appearance14.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance14.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnLast.Appearance = Appearance14
        Me.btnLast.Location = New System.Drawing.Point(206, 3)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(26, 23)
        Me.btnLast.TabIndex = 11
        '
        'btnNext
        '
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        Appearance15.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance15.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnNext.Appearance = Appearance15
        Me.btnNext.Location = New System.Drawing.Point(174, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(26, 23)
        Me.btnNext.TabIndex = 10
        '
        'btnPrevious
        '
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        Appearance16.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance16.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnPrevious.Appearance = Appearance16
        Me.btnPrevious.Location = New System.Drawing.Point(89, 3)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(26, 23)
        Me.btnPrevious.TabIndex = 9
        '
        'btnFirst
        '
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance17.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.btnFirst.Appearance = Appearance17
        Me.btnFirst.Location = New System.Drawing.Point(57, 2)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(26, 23)
        Me.btnFirst.TabIndex = 8
        '
        'lblRecord
        '
        Appearance18.ForeColor = System.Drawing.Color.Black
        Appearance18.TextVAlignAsString = "Middle"
        Me.lblRecord.Appearance = Appearance18
        Me.lblRecord.Location = New System.Drawing.Point(3, 0)
        Me.lblRecord.Name = "lblRecord"
        Me.lblRecord.Size = New System.Drawing.Size(48, 28)
        Me.lblRecord.TabIndex = 7
        Me.lblRecord.Text = "Record: "
        '
        'GridRecordSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.txtRecordSelected)
        Me.Controls.Add(Me.btnLast)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnFirst)
        Me.Controls.Add(Me.lblRecord)
        Me.Name = "GridRecordSelector"
        Me.Size = New System.Drawing.Size(653, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCount As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtRecordSelected As System.Windows.Forms.TextBox
    Friend WithEvents btnLast As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrevious As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnFirst As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblRecord As Infragistics.Win.Misc.UltraLabel
End Class
