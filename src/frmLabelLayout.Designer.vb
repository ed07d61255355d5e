<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabelLayout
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
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ShadowLabel1 = New Seafood_Management_System.ShadowLabel()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.lblID = New Infragistics.Win.Misc.UltraLabel()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblHeaderLine1 = New Infragistics.Win.Misc.UltraLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnSave = New Infragistics.Win.Misc.UltraButton()
        Me.lblHeaderLine2 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtHeaderLine2 = New System.Windows.Forms.TextBox()
        Me.txtHeaderLine3 = New System.Windows.Forms.TextBox()
        Me.lblHeaderLine3 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtFooterLine1 = New System.Windows.Forms.TextBox()
        Me.lblFooterLine1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtFooterLine2 = New System.Windows.Forms.TextBox()
        Me.lblFooterLine2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLabelFormatListing = New Infragistics.Win.Misc.UltraLabel()
        Me.SuspendLayout()
        '
        'ShadowLabel1
        '
        Me.ShadowLabel1.Location = New System.Drawing.Point(12, 12)
        Me.ShadowLabel1.Name = "ShadowLabel1"
        Me.ShadowLabel1.Size = New System.Drawing.Size(300, 50)
        Me.ShadowLabel1.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClose.Location = New System.Drawing.Point(768, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 34
        '
        'lblID
        '
        Appearance1.ForeColor = System.Drawing.Color.White
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblID.Appearance = Appearance1
        Me.lblID.Location = New System.Drawing.Point(12, 78)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(120, 15)
        Me.lblID.TabIndex = 35
        Me.lblID.Text = "ID"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(138, 75)
        Me.txtID.Multiline = True
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(71, 20)
        Me.txtID.TabIndex = 36
        '
        'lblHeaderLine1
        '
        Appearance2.ForeColor = System.Drawing.Color.White
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.TextVAlignAsString = "Middle"
        Me.lblHeaderLine1.Appearance = Appearance2
        Me.lblHeaderLine1.Location = New System.Drawing.Point(12, 102)
        Me.lblHeaderLine1.Name = "lblHeaderLine1"
        Me.lblHeaderLine1.Size = New System.Drawing.Size(120, 15)
        Me.lblHeaderLine1.TabIndex = 37
        Me.lblHeaderLine1.Text = "Header Line 1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(138, 99)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(545, 20)
        Me.TextBox1.TabIndex = 38
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSave.Location = New System.Drawing.Point(702, 99)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(106, 46)
        Me.btnSave.TabIndex = 39
        Me.btnSave.Text = "Save Current Format To Label"
        '
        'lblHeaderLine2
        '
        Appearance3.ForeColor = System.Drawing.Color.White
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.TextVAlignAsString = "Middle"
        Me.lblHeaderLine2.Appearance = Appearance3
        Me.lblHeaderLine2.Location = New System.Drawing.Point(12, 126)
        Me.lblHeaderLine2.Name = "lblHeaderLine2"
        Me.lblHeaderLine2.Size = New System.Drawing.Size(120, 15)
        Me.lblHeaderLine2.TabIndex = 40
        Me.lblHeaderLine2.Text = "Header Line 2"
        '
        'txtHeaderLine2
        '
        Me.txtHeaderLine2.Location = New System.Drawing.Point(138, 123)
        Me.txtHeaderLine2.Multiline = True
        Me.txtHeaderLine2.Name = "txtHeaderLine2"
        Me.txtHeaderLine2.Size = New System.Drawing.Size(545, 20)
        Me.txtHeaderLine2.TabIndex = 41
        '
        'txtHeaderLine3
        '
        Me.txtHeaderLine3.Location = New System.Drawing.Point(138, 149)
        Me.txtHeaderLine3.Multiline = True
        Me.txtHeaderLine3.Name = "txtHeaderLine3"
        Me.txtHeaderLine3.Size = New System.Drawing.Size(545, 20)
        Me.txtHeaderLine3.TabIndex = 43
        '
        'lblHeaderLine3
        '
        Appearance4.ForeColor = System.Drawing.Color.White
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.TextVAlignAsString = "Middle"
        Me.lblHeaderLine3.Appearance = Appearance4
        Me.lblHeaderLine3.Location = New System.Drawing.Point(12, 152)
        Me.lblHeaderLine3.Name = "lblHeaderLine3"
        Me.lblHeaderLine3.Size = New System.Drawing.Size(120, 15)
        Me.lblHeaderLine3.TabIndex = 42
        Me.lblHeaderLine3.Text = "Header Line 3"
        '
        'txtFooterLine1
        '
        Me.txtFooterLine1.Location = New System.Drawing.Point(138, 175)
        Me.txtFooterLine1.Multiline = True
        Me.txtFooterLine1.Name = "txtFooterLine1"
        Me.txtFooterLine1.Size = New System.Drawing.Size(545, 20)
        Me.txtFooterLine1.TabIndex = 45
        '
        'lblFooterLine1
        '
        Appearance5.ForeColor = System.Drawing.Color.White
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.TextVAlignAsString = "Middle"
        Me.lblFooterLine1.Appearance = Appearance5
        Me.lblFooterLine1.Location = New System.Drawing.Point(12, 178)
        Me.lblFooterLine1.Name = "lblFooterLine1"
        Me.lblFooterLine1.Size = New System.Drawing.Size(120, 15)
        Me.lblFooterLine1.TabIndex = 44
        Me.lblFooterLine1.Text = "Footer Line 1"
        '
        'txtFooterLine2
        '
        Me.txtFooterLine2.Location = New System.Drawing.Point(138, 201)
        Me.txtFooterLine2.Multiline = True
        Me.txtFooterLine2.Name = "txtFooterLine2"
        Me.txtFooterLine2.Size = New System.Drawing.Size(545, 20)
        Me.txtFooterLine2.TabIndex = 47
        '
        'lblFooterLine2
        '
        Appearance6.ForeColor = System.Drawing.Color.White
        Appearance6.TextHAlignAsString = "Left"
        Appearance6.TextVAlignAsString = "Middle"
        Me.lblFooterLine2.Appearance = Appearance6
        Me.lblFooterLine2.Location = New System.Drawing.Point(12, 204)
        Me.lblFooterLine2.Name = "lblFooterLine2"
        Me.lblFooterLine2.Size = New System.Drawing.Size(120, 15)
        Me.lblFooterLine2.TabIndex = 46
        Me.lblFooterLine2.Text = "Footer Line 2"
        '
        'lblLabelFormatListing
        '
        Appearance7.ForeColor = System.Drawing.Color.White
        Appearance7.TextHAlignAsString = "Left"
        Appearance7.TextVAlignAsString = "Middle"
        Me.lblLabelFormatListing.Appearance = Appearance7
        Me.lblLabelFormatListing.Location = New System.Drawing.Point(12, 235)
        Me.lblLabelFormatListing.Name = "lblLabelFormatListing"
        Me.lblLabelFormatListing.Size = New System.Drawing.Size(149, 15)
        Me.lblLabelFormatListing.TabIndex = 48
        Me.lblLabelFormatListing.Text = "Label Format Listing"
        '
        'frmLabelLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(934, 561)
        Me.Controls.Add(Me.lblLabelFormatListing)
        Me.Controls.Add(Me.txtFooterLine2)
        Me.Controls.Add(Me.lblFooterLine2)
        Me.Controls.Add(Me.txtFooterLine1)
        Me.Controls.Add(Me.lblFooterLine1)
        Me.Controls.Add(Me.txtHeaderLine3)
        Me.Controls.Add(Me.lblHeaderLine3)
        Me.Controls.Add(Me.txtHeaderLine2)
        Me.Controls.Add(Me.lblHeaderLine2)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblHeaderLine1)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.ShadowLabel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLabelLayout"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ShadowLabel1 As ShadowLabel
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtID As TextBox
    Friend WithEvents lblHeaderLine1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents btnSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblHeaderLine2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtHeaderLine2 As TextBox
    Friend WithEvents txtHeaderLine3 As TextBox
    Friend WithEvents lblHeaderLine3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtFooterLine1 As TextBox
    Friend WithEvents lblFooterLine1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtFooterLine2 As TextBox
    Friend WithEvents lblFooterLine2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabelFormatListing As Infragistics.Win.Misc.UltraLabel
End Class
