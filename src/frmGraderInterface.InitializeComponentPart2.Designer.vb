Partial Class frmGraderInterface
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPallet1)
        Me.GroupBox2.Controls.Add(Me.chkNote9)
        Me.GroupBox2.Controls.Add(Me.chkNote8)
        Me.GroupBox2.Controls.Add(Me.chkNote7)
        Me.GroupBox2.Controls.Add(Me.chkNote6)
        Me.GroupBox2.Controls.Add(Me.chkNote5)
        Me.GroupBox2.Controls.Add(Me.chkNote4)
        Me.GroupBox2.Controls.Add(Me.chkNote3)
        Me.GroupBox2.Controls.Add(Me.chkNote2)
        Me.GroupBox2.Controls.Add(Me.chkNote1)
        Me.GroupBox2.Controls.Add(Me.chkPalletBay9)
        Me.GroupBox2.Controls.Add(Me.chkPalletBay8)
        Me.GroupBox2.Controls.Add(Me.chkPalletBay7)
        Me.GroupBox2.Controls.Add(Me.chkPalletBay6)
        Me.GroupBox2.Controls.Add(Me.chkPalletBay5)
        Me.GroupBox2.Controls.Add(Me.chkPalletBay4)
        Me.GroupBox2.Controls.Add(Me.chkPalletBay3)
        Me.GroupBox2.Controls.Add(Me.chkPalletBay2)
        Me.GroupBox2.Controls.Add(Me.chkPalletBay1)
        Me.GroupBox2.Controls.Add(Me.cmbDestination9)
        Me.GroupBox2.Controls.Add(Me.cmbDestination8)
        Me.GroupBox2.Controls.Add(Me.cmbDestination7)
        Me.GroupBox2.Controls.Add(Me.cmbDestination6)
        Me.GroupBox2.Controls.Add(Me.cmbDestination5)
        Me.GroupBox2.Controls.Add(Me.cmbDestination4)
        Me.GroupBox2.Controls.Add(Me.cmbDestination3)
        Me.GroupBox2.Controls.Add(Me.cmbDestination2)
        Me.GroupBox2.Controls.Add(Me.cmbDestination1)
        Me.GroupBox2.Controls.Add(Me.chkSex9)
        Me.GroupBox2.Controls.Add(Me.chkSex8)
        Me.GroupBox2.Controls.Add(Me.chkSex7)
        Me.GroupBox2.Controls.Add(Me.chkSex6)
        Me.GroupBox2.Controls.Add(Me.chkSex5)
        Me.GroupBox2.Controls.Add(Me.chkSex4)
        Me.GroupBox2.Controls.Add(Me.chkSex3)
        Me.GroupBox2.Controls.Add(Me.chkSex2)
        Me.GroupBox2.Controls.Add(Me.chkSex1)
        Me.GroupBox2.Controls.Add(Me.chkBin9FixWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin8FixWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin7FixWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin6FixWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin5FixWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin4FixWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin3FixWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin2FixWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin1FixWeight)
        Me.GroupBox2.Controls.Add(Me.chkBin9Tag)
        Me.GroupBox2.Controls.Add(Me.chkBin8Tag)
        Me.GroupBox2.Controls.Add(Me.chkBin7Tag)
        Me.GroupBox2.Controls.Add(Me.chkBin6Tag)
        Me.GroupBox2.Controls.Add(Me.chkBin5Tag)
        Me.GroupBox2.Controls.Add(Me.chkBin4Tag)
        Me.GroupBox2.Controls.Add(Me.chkBin3Tag)
        Me.GroupBox2.Controls.Add(Me.chkBin2Tag)
        Me.GroupBox2.Controls.Add(Me.chkBin1Tag)
        Me.GroupBox2.Controls.Add(Me.chkBin9Print)
        Me.GroupBox2.Controls.Add(Me.chkBin8Print)
        Me.GroupBox2.Controls.Add(Me.chkBin7Print)
        Me.GroupBox2.Controls.Add(Me.chkBin6Print)
        Me.GroupBox2.Controls.Add(Me.chkBin5Print)
        Me.GroupBox2.Controls.Add(Me.chkBin4Print)
        Me.GroupBox2.Controls.Add(Me.chkBin3Print)
        Me.GroupBox2.Controls.Add(Me.chkBin2Print)
        Me.GroupBox2.Controls.Add(Me.chkBin1Print)
        Me.GroupBox2.Controls.Add(Me.UltraLabel31)
        Me.GroupBox2.Controls.Add(Me.UltraLabel30)
        Me.GroupBox2.Controls.Add(Me.lblBin9)
        Me.GroupBox2.Controls.Add(Me.lblBin8)
        Me.GroupBox2.Controls.Add(Me.lblBin7)
        Me.GroupBox2.Controls.Add(Me.lblBin6)
        Me.GroupBox2.Controls.Add(Me.lblBin5)
        Me.GroupBox2.Controls.Add(Me.lblBin4)
        Me.GroupBox2.Controls.Add(Me.lblBin3)
        Me.GroupBox2.Controls.Add(Me.lblBin2)
        Me.GroupBox2.Controls.Add(Me.lblBin1)
        Me.GroupBox2.Controls.Add(Me.UltraLabel20)
        Me.GroupBox2.Controls.Add(Me.UltraLabel19)
        Me.GroupBox2.Controls.Add(Me.UltraLabel18)
        Me.GroupBox2.Controls.Add(Me.UltraLabel17)
        Me.GroupBox2.Controls.Add(Me.UltraLabel16)
        Me.GroupBox2.Controls.Add(Me.UltraLabel15)
        Me.GroupBox2.Controls.Add(Me.UltraLabel14)
        Me.GroupBox2.Controls.Add(Me.UltraLabel13)
        Me.GroupBox2.Controls.Add(Me.UltraLabel12)
        Me.GroupBox2.Controls.Add(Me.UltraLabel11)
        Me.GroupBox2.Controls.Add(Me.UltraLabel10)
        Me.GroupBox2.Location = New System.Drawing.Point(171, 251)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(675, 287)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        '
        'lblDestination9
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance1.ForeColor = System.Drawing.Color.Black
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblDestination9.Appearance = Appearance1
        Me.lblDestination9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDestination9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination9.Location = New System.Drawing.Point(318, 219)
        Me.lblDestination9.Name = "lblDestination9"
        Me.lblDestination9.Size = New System.Drawing.Size(88, 17)
        Me.lblDestination9.TabIndex = 156
        '
        'lblDestination8
        '
        Appearance2.ForeColor = System.Drawing.Color.Black
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.TextVAlignAsString = "Middle"
        Me.lblDestination8.Appearance = Appearance2
        Me.lblDestination8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDestination8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination8.Location = New System.Drawing.Point(318, 196)
        Me.lblDestination8.Name = "lblDestination8"
        Me.lblDestination8.Size = New System.Drawing.Size(88, 17)
        Me.lblDestination8.TabIndex = 155
        '
        'lblDestination7
        '
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.TextVAlignAsString = "Middle"
        Me.lblDestination7.Appearance = Appearance3
        Me.lblDestination7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDestination7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination7.Location = New System.Drawing.Point(318, 173)
        Me.lblDestination7.Name = "lblDestination7"
        Me.lblDestination7.Size = New System.Drawing.Size(88, 17)
        Me.lblDestination7.TabIndex = 154
        '
        'lblDestination6
        '
        Appearance4.ForeColor = System.Drawing.Color.Black
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.TextVAlignAsString = "Middle"
        Me.lblDestination6.Appearance = Appearance4
        Me.lblDestination6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDestination6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination6.Location = New System.Drawing.Point(318, 148)
        Me.lblDestination6.Name = "lblDestination6"
        Me.lblDestination6.Size = New System.Drawing.Size(88, 17)
        Me.lblDestination6.TabIndex = 153
        '
        'lblDestination5
        '
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance5.ForeColor = System.Drawing.Color.Black
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.TextVAlignAsString = "Middle"
        Me.lblDestination5.Appearance = Appearance5
        Me.lblDestination5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDestination5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination5.Location = New System.Drawing.Point(318, 125)
        Me.lblDestination5.Name = "lblDestination5"
        Me.lblDestination5.Size = New System.Drawing.Size(88, 17)
        Me.lblDestination5.TabIndex = 152
        '
        'lblDestination4
        '
        Appearance6.ForeColor = System.Drawing.Color.Black
        Appearance6.TextHAlignAsString = "Left"
        Appearance6.TextVAlignAsString = "Middle"
        Me.lblDestination4.Appearance = Appearance6
        Me.lblDestination4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDestination4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination4.Location = New System.Drawing.Point(318, 102)
        Me.lblDestination4.Name = "lblDestination4"
        Me.lblDestination4.Size = New System.Drawing.Size(88, 17)
        Me.lblDestination4.TabIndex = 151
        '
        'lblDestination3
        '
        Appearance7.ForeColor = System.Drawing.Color.Black
        Appearance7.TextHAlignAsString = "Left"
        Appearance7.TextVAlignAsString = "Middle"
        Me.lblDestination3.Appearance = Appearance7
        Me.lblDestination3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDestination3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination3.Location = New System.Drawing.Point(318, 82)
        Me.lblDestination3.Name = "lblDestination3"
        Me.lblDestination3.Size = New System.Drawing.Size(88, 17)
        Me.lblDestination3.TabIndex = 150
        '
        'lblDestination2
        '
        Appearance8.ForeColor = System.Drawing.Color.Black
        Appearance8.TextHAlignAsString = "Left"
        Appearance8.TextVAlignAsString = "Middle"
        Me.lblDestination2.Appearance = Appearance8
        Me.lblDestination2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDestination2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination2.Location = New System.Drawing.Point(318, 59)
        Me.lblDestination2.Name = "lblDestination2"
        Me.lblDestination2.Size = New System.Drawing.Size(88, 17)
        Me.lblDestination2.TabIndex = 149
        '
        'lblDestination1
        '
        Appearance9.ForeColor = System.Drawing.Color.Black
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.TextVAlignAsString = "Middle"
        Me.lblDestination1.Appearance = Appearance9
        Me.lblDestination1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDestination1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination1.Location = New System.Drawing.Point(318, 35)
        Me.lblDestination1.Name = "lblDestination1"
        Me.lblDestination1.Size = New System.Drawing.Size(88, 17)
        Me.lblDestination1.TabIndex = 148
        '
        'txtLabelSizes
        '
        Me.txtLabelSizes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtLabelSizes.Location = New System.Drawing.Point(417, 261)
        Me.txtLabelSizes.Multiline = True
        Me.txtLabelSizes.Name = "txtLabelSizes"
        Me.txtLabelSizes.Size = New System.Drawing.Size(216, 20)
        Me.txtLabelSizes.TabIndex = 147
        '
        'UltraLabel33
        '
        Appearance10.ForeColor = System.Drawing.Color.Black
        Appearance10.TextHAlignAsString = "Left"
        Appearance10.TextVAlignAsString = "Middle"
        Me.UltraLabel33.Appearance = Appearance10
        Me.UltraLabel33.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UltraLabel33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel33.Location = New System.Drawing.Point(347, 262)
        Me.UltraLabel33.Name = "UltraLabel33"
        Me.UltraLabel33.Size = New System.Drawing.Size(64, 17)
        Me.UltraLabel33.TabIndex = 146
        Me.UltraLabel33.Text = "Label Sizes:"
        '
        'UltraLabel32
        '
        Appearance11.ForeColor = System.Drawing.Color.Black
        Appearance11.TextHAlignAsString = "Left"
        Appearance11.TextVAlignAsString = "Middle"
        Me.UltraLabel32.Appearance = Appearance11
        Me.UltraLabel32.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UltraLabel32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel32.Location = New System.Drawing.Point(195, 240)
        Me.UltraLabel32.Name = "UltraLabel32"
        Me.UltraLabel32.Size = New System.Drawing.Size(90, 17)
        Me.UltraLabel32.TabIndex = 145
        Me.UltraLabel32.Text = "grams"
        '
        'txtLabelNote
        '
        Me.txtLabelNote.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtLabelNote.Location = New System.Drawing.Point(92, 261)
        Me.txtLabelNote.Multiline = True
        Me.txtLabelNote.Name = "txtLabelNote"
        Me.txtLabelNote.Size = New System.Drawing.Size(249, 20)
        Me.txtLabelNote.TabIndex = 144
        '
        'txtOffsetWeight
        '
        Me.txtOffsetWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtOffsetWeight.Location = New System.Drawing.Point(92, 239)
        Me.txtOffsetWeight.Multiline = True
        Me.txtOffsetWeight.Name = "txtOffsetWeight"
        Me.txtOffsetWeight.Size = New System.Drawing.Size(97, 20)
        Me.txtOffsetWeight.TabIndex = 142
        '
        'chkBin9RndWeight
        '
        Me.chkBin9RndWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin9RndWeight.AutoSize = True
        Me.chkBin9RndWeight.Checked = True
        Me.chkBin9RndWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin9RndWeight.Location = New System.Drawing.Point(186, 216)
        Me.chkBin9RndWeight.Name = "chkBin9RndWeight"
        Me.chkBin9RndWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin9RndWeight.TabIndex = 141
        Me.chkBin9RndWeight.TabStop = False
        Me.chkBin9RndWeight.UseVisualStyleBackColor = True
        '
        'chkBin8RndWeight
        '
        Me.chkBin8RndWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin8RndWeight.AutoSize = True
        Me.chkBin8RndWeight.Checked = True
        Me.chkBin8RndWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin8RndWeight.Location = New System.Drawing.Point(186, 192)
        Me.chkBin8RndWeight.Name = "chkBin8RndWeight"
        Me.chkBin8RndWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin8RndWeight.TabIndex = 140
        Me.chkBin8RndWeight.TabStop = False
        Me.chkBin8RndWeight.UseVisualStyleBackColor = True
        '
        'chkBin7RndWeight
        '
        Me.chkBin7RndWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin7RndWeight.AutoSize = True
        Me.chkBin7RndWeight.Checked = True
        Me.chkBin7RndWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin7RndWeight.Location = New System.Drawing.Point(186, 171)
        Me.chkBin7RndWeight.Name = "chkBin7RndWeight"
        Me.chkBin7RndWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin7RndWeight.TabIndex = 139
        Me.chkBin7RndWeight.TabStop = False
        Me.chkBin7RndWeight.UseVisualStyleBackColor = True
        '
        'chkBin6RndWeight
        '
        Me.chkBin6RndWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin6RndWeight.AutoSize = True
        Me.chkBin6RndWeight.Checked = True
        Me.chkBin6RndWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin6RndWeight.Location = New System.Drawing.Point(186, 148)
        Me.chkBin6RndWeight.Name = "chkBin6RndWeight"
        Me.chkBin6RndWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin6RndWeight.TabIndex = 138
        Me.chkBin6RndWeight.TabStop = False
        Me.chkBin6RndWeight.UseVisualStyleBackColor = True
        '
        'chkBin5RndWeight
        '
        Me.chkBin5RndWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin5RndWeight.AutoSize = True
        Me.chkBin5RndWeight.Checked = True
        Me.chkBin5RndWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin5RndWeight.Location = New System.Drawing.Point(186, 125)
        Me.chkBin5RndWeight.Name = "chkBin5RndWeight"
        Me.chkBin5RndWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin5RndWeight.TabIndex = 137
        Me.chkBin5RndWeight.TabStop = False
        Me.chkBin5RndWeight.UseVisualStyleBackColor = True
        '
        'chkBin4RndWeight
        '
        Me.chkBin4RndWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin4RndWeight.AutoSize = True
        Me.chkBin4RndWeight.Checked = True
        Me.chkBin4RndWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin4RndWeight.Location = New System.Drawing.Point(186, 102)
        Me.chkBin4RndWeight.Name = "chkBin4RndWeight"
        Me.chkBin4RndWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin4RndWeight.TabIndex = 136
        Me.chkBin4RndWeight.TabStop = False
        Me.chkBin4RndWeight.UseVisualStyleBackColor = True
        '
        'chkBin3RndWeight
        '
        Me.chkBin3RndWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin3RndWeight.AutoSize = True
        Me.chkBin3RndWeight.Checked = True
        Me.chkBin3RndWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin3RndWeight.Location = New System.Drawing.Point(186, 79)
        Me.chkBin3RndWeight.Name = "chkBin3RndWeight"
        Me.chkBin3RndWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin3RndWeight.TabIndex = 135
        Me.chkBin3RndWeight.TabStop = False
        Me.chkBin3RndWeight.UseVisualStyleBackColor = True
        '
        'chkBin2RndWeight
        '
        Me.chkBin2RndWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin2RndWeight.AutoSize = True
        Me.chkBin2RndWeight.Checked = True
        Me.chkBin2RndWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin2RndWeight.Location = New System.Drawing.Point(186, 56)
        Me.chkBin2RndWeight.Name = "chkBin2RndWeight"
        Me.chkBin2RndWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin2RndWeight.TabIndex = 134
        Me.chkBin2RndWeight.TabStop = False
        Me.chkBin2RndWeight.UseVisualStyleBackColor = True
        '
        'chkBin1RndWeight
        '
        Me.chkBin1RndWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin1RndWeight.AutoSize = True
        Me.chkBin1RndWeight.Checked = True
        Me.chkBin1RndWeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin1RndWeight.Location = New System.Drawing.Point(186, 35)
        Me.chkBin1RndWeight.Name = "chkBin1RndWeight"
        Me.chkBin1RndWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin1RndWeight.TabIndex = 133
        Me.chkBin1RndWeight.TabStop = False
        Me.chkBin1RndWeight.UseVisualStyleBackColor = True
        '
        'txtPalletBins9
        '
        Me.txtPalletBins9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletBins9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPalletBins9.Location = New System.Drawing.Point(581, 218)
        Me.txtPalletBins9.Multiline = True
        Me.txtPalletBins9.Name = "txtPalletBins9"
        Me.txtPalletBins9.Size = New System.Drawing.Size(52, 20)
        Me.txtPalletBins9.TabIndex = 132
        Me.txtPalletBins9.TabStop = False
        '
        'txtPalletBins8
        '
        Me.txtPalletBins8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletBins8.Location = New System.Drawing.Point(581, 196)
        Me.txtPalletBins8.Multiline = True
        Me.txtPalletBins8.Name = "txtPalletBins8"
        Me.txtPalletBins8.Size = New System.Drawing.Size(52, 20)
        Me.txtPalletBins8.TabIndex = 131
        Me.txtPalletBins8.TabStop = False
        '
        'txtPalletBins7
        '
        Me.txtPalletBins7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletBins7.Location = New System.Drawing.Point(581, 173)
        Me.txtPalletBins7.Multiline = True
        Me.txtPalletBins7.Name = "txtPalletBins7"
        Me.txtPalletBins7.Size = New System.Drawing.Size(52, 20)
        Me.txtPalletBins7.TabIndex = 130
        Me.txtPalletBins7.TabStop = False
        '
        'txtPalletBins6
        '
        Me.txtPalletBins6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletBins6.Location = New System.Drawing.Point(581, 148)
        Me.txtPalletBins6.Multiline = True
        Me.txtPalletBins6.Name = "txtPalletBins6"
        Me.txtPalletBins6.Size = New System.Drawing.Size(52, 20)
        Me.txtPalletBins6.TabIndex = 129
        Me.txtPalletBins6.TabStop = False
        '
        'txtPalletBins5
        '
        Me.txtPalletBins5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletBins5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPalletBins5.Location = New System.Drawing.Point(581, 126)
        Me.txtPalletBins5.Multiline = True
        Me.txtPalletBins5.Name = "txtPalletBins5"
        Me.txtPalletBins5.Size = New System.Drawing.Size(52, 20)
        Me.txtPalletBins5.TabIndex = 128
        Me.txtPalletBins5.TabStop = False
        '
        'txtPalletBins4
        '
        Me.txtPalletBins4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletBins4.Location = New System.Drawing.Point(581, 104)
        Me.txtPalletBins4.Multiline = True
        Me.txtPalletBins4.Name = "txtPalletBins4"
        Me.txtPalletBins4.Size = New System.Drawing.Size(52, 20)
        Me.txtPalletBins4.TabIndex = 127
        Me.txtPalletBins4.TabStop = False
        '
        'txtPalletBins3
        '
        Me.txtPalletBins3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletBins3.Location = New System.Drawing.Point(581, 79)
        Me.txtPalletBins3.Multiline = True
        Me.txtPalletBins3.Name = "txtPalletBins3"
        Me.txtPalletBins3.Size = New System.Drawing.Size(52, 20)
        Me.txtPalletBins3.TabIndex = 126
        Me.txtPalletBins3.TabStop = False
        '
        'txtPalletBins2
        '
        Me.txtPalletBins2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletBins2.Location = New System.Drawing.Point(581, 56)
        Me.txtPalletBins2.Multiline = True
        Me.txtPalletBins2.Name = "txtPalletBins2"
        Me.txtPalletBins2.Size = New System.Drawing.Size(52, 20)
        Me.txtPalletBins2.TabIndex = 125
        Me.txtPalletBins2.TabStop = False
        '
        'txtPalletBins1
        '
        Me.txtPalletBins1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPalletBins1.Location = New System.Drawing.Point(581, 32)
        Me.txtPalletBins1.Multiline = True
        Me.txtPalletBins1.Name = "txtPalletBins1"
        Me.txtPalletBins1.Size = New System.Drawing.Size(52, 20)
        Me.txtPalletBins1.TabIndex = 124
        Me.txtPalletBins1.TabStop = False
        '
        'txtPallet9
        '
        Me.txtPallet9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPallet9.Location = New System.Drawing.Point(523, 218)
        Me.txtPallet9.Multiline = True
        Me.txtPallet9.Name = "txtPallet9"
        Me.txtPallet9.Size = New System.Drawing.Size(52, 20)
        Me.txtPallet9.TabIndex = 123
        Me.txtPallet9.TabStop = False
        '
        'txtPallet8
        '
        Me.txtPallet8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet8.Location = New System.Drawing.Point(523, 196)
        Me.txtPallet8.Multiline = True
        Me.txtPallet8.Name = "txtPallet8"
        Me.txtPallet8.Size = New System.Drawing.Size(52, 20)
        Me.txtPallet8.TabIndex = 122
        Me.txtPallet8.TabStop = False
        '
        'txtPallet7
        '
        Me.txtPallet7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet7.Location = New System.Drawing.Point(523, 173)
        Me.txtPallet7.Multiline = True
        Me.txtPallet7.Name = "txtPallet7"
        Me.txtPallet7.Size = New System.Drawing.Size(52, 20)
        Me.txtPallet7.TabIndex = 121
        Me.txtPallet7.TabStop = False
        '
        'txtPallet6
        '
        Me.txtPallet6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet6.Location = New System.Drawing.Point(523, 148)
        Me.txtPallet6.Multiline = True
        Me.txtPallet6.Name = "txtPallet6"
        Me.txtPallet6.Size = New System.Drawing.Size(52, 20)
        Me.txtPallet6.TabIndex = 120
        Me.txtPallet6.TabStop = False
        '
        'txtPallet5
        '
        Me.txtPallet5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPallet5.Location = New System.Drawing.Point(523, 126)
        Me.txtPallet5.Multiline = True
        Me.txtPallet5.Name = "txtPallet5"
        Me.txtPallet5.Size = New System.Drawing.Size(52, 20)
        Me.txtPallet5.TabIndex = 119
        Me.txtPallet5.TabStop = False
        '
        'txtPallet4
        '
        Me.txtPallet4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet4.Location = New System.Drawing.Point(523, 102)
        Me.txtPallet4.Multiline = True
        Me.txtPallet4.Name = "txtPallet4"
        Me.txtPallet4.Size = New System.Drawing.Size(52, 20)
        Me.txtPallet4.TabIndex = 118
        Me.txtPallet4.TabStop = False
        '
        'txtPallet3
        '
        Me.txtPallet3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet3.Location = New System.Drawing.Point(523, 79)
        Me.txtPallet3.Multiline = True
        Me.txtPallet3.Name = "txtPallet3"
        Me.txtPallet3.Size = New System.Drawing.Size(52, 20)
        Me.txtPallet3.TabIndex = 117
        Me.txtPallet3.TabStop = False
        '
        'txtPallet2
        '
        Me.txtPallet2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet2.Location = New System.Drawing.Point(523, 55)
        Me.txtPallet2.Multiline = True
        Me.txtPallet2.Name = "txtPallet2"
        Me.txtPallet2.Size = New System.Drawing.Size(52, 20)
        Me.txtPallet2.TabIndex = 116
        Me.txtPallet2.TabStop = False
        '
        'txtPallet1
        '
        Me.txtPallet1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPallet1.Location = New System.Drawing.Point(523, 33)
        Me.txtPallet1.Multiline = True
        Me.txtPallet1.Name = "txtPallet1"
        Me.txtPallet1.Size = New System.Drawing.Size(52, 20)
        Me.txtPallet1.TabIndex = 115
        Me.txtPallet1.TabStop = False
        '
        'chkNote9
        '
        Me.chkNote9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkNote9.AutoSize = True
        Me.chkNote9.Checked = True
        Me.chkNote9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNote9.Location = New System.Drawing.Point(488, 219)
        Me.chkNote9.Name = "chkNote9"
        Me.chkNote9.Size = New System.Drawing.Size(15, 14)
        Me.chkNote9.TabIndex = 114
        Me.chkNote9.TabStop = False
        Me.chkNote9.UseVisualStyleBackColor = True
        '
        'chkNote8
        '
        Me.chkNote8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkNote8.AutoSize = True
        Me.chkNote8.Checked = True
        Me.chkNote8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNote8.Location = New System.Drawing.Point(488, 194)
        Me.chkNote8.Name = "chkNote8"
        Me.chkNote8.Size = New System.Drawing.Size(15, 14)
        Me.chkNote8.TabIndex = 113
        Me.chkNote8.TabStop = False
        Me.chkNote8.UseVisualStyleBackColor = True
        '
        'chkNote7
        '
        Me.chkNote7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkNote7.AutoSize = True
        Me.chkNote7.Checked = True
        Me.chkNote7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNote7.Location = New System.Drawing.Point(488, 171)
        Me.chkNote7.Name = "chkNote7"
        Me.chkNote7.Size = New System.Drawing.Size(15, 14)
        Me.chkNote7.TabIndex = 112
        Me.chkNote7.TabStop = False
        Me.chkNote7.UseVisualStyleBackColor = True
        '
        'chkNote6
        '
        Me.chkNote6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkNote6.AutoSize = True
        Me.chkNote6.Checked = True
        Me.chkNote6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNote6.Location = New System.Drawing.Point(488, 148)
        Me.chkNote6.Name = "chkNote6"
        Me.chkNote6.Size = New System.Drawing.Size(15, 14)
        Me.chkNote6.TabIndex = 111
        Me.chkNote6.TabStop = False
        Me.chkNote6.UseVisualStyleBackColor = True
        '
        'chkNote5
        '
        Me.chkNote5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkNote5.AutoSize = True
        Me.chkNote5.Checked = True
        Me.chkNote5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNote5.Location = New System.Drawing.Point(488, 125)
        Me.chkNote5.Name = "chkNote5"
        Me.chkNote5.Size = New System.Drawing.Size(15, 14)
        Me.chkNote5.TabIndex = 110
        Me.chkNote5.TabStop = False
        Me.chkNote5.UseVisualStyleBackColor = True
        '
        'chkNote4
        '
        Me.chkNote4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkNote4.AutoSize = True
        Me.chkNote4.Checked = True
        Me.chkNote4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNote4.Location = New System.Drawing.Point(488, 102)
        Me.chkNote4.Name = "chkNote4"
        Me.chkNote4.Size = New System.Drawing.Size(15, 14)
        Me.chkNote4.TabIndex = 109
        Me.chkNote4.TabStop = False
        Me.chkNote4.UseVisualStyleBackColor = True
        '
        'chkNote3
        '
        Me.chkNote3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkNote3.AutoSize = True
        Me.chkNote3.Checked = True
        Me.chkNote3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNote3.Location = New System.Drawing.Point(488, 79)
        Me.chkNote3.Name = "chkNote3"
        Me.chkNote3.Size = New System.Drawing.Size(15, 14)
        Me.chkNote3.TabIndex = 108
        Me.chkNote3.TabStop = False
        Me.chkNote3.UseVisualStyleBackColor = True
        '
        'chkNote2
        '
        Me.chkNote2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkNote2.AutoSize = True
        Me.chkNote2.Checked = True
        Me.chkNote2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNote2.Location = New System.Drawing.Point(488, 56)
        Me.chkNote2.Name = "chkNote2"
        Me.chkNote2.Size = New System.Drawing.Size(15, 14)
        Me.chkNote2.TabIndex = 107
        Me.chkNote2.TabStop = False
        Me.chkNote2.UseVisualStyleBackColor = True
        '
        'chkNote1
        '
        Me.chkNote1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkNote1.AutoSize = True
        Me.chkNote1.Checked = True
        Me.chkNote1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNote1.Location = New System.Drawing.Point(488, 35)
        Me.chkNote1.Name = "chkNote1"
        Me.chkNote1.Size = New System.Drawing.Size(15, 14)
        Me.chkNote1.TabIndex = 106
        Me.chkNote1.TabStop = False
        Me.chkNote1.UseVisualStyleBackColor = True
        '
        'chkPalletBay9
        '
        Me.chkPalletBay9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletBay9.AutoSize = True
        Me.chkPalletBay9.Checked = True
        Me.chkPalletBay9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletBay9.Location = New System.Drawing.Point(450, 219)
        Me.chkPalletBay9.Name = "chkPalletBay9"
        Me.chkPalletBay9.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletBay9.TabIndex = 105
        Me.chkPalletBay9.TabStop = False
        Me.chkPalletBay9.UseVisualStyleBackColor = True
        '
        'chkPalletBay8
        '
        Me.chkPalletBay8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletBay8.AutoSize = True
        Me.chkPalletBay8.Checked = True
        Me.chkPalletBay8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletBay8.Location = New System.Drawing.Point(450, 194)
        Me.chkPalletBay8.Name = "chkPalletBay8"
        Me.chkPalletBay8.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletBay8.TabIndex = 104
        Me.chkPalletBay8.TabStop = False
        Me.chkPalletBay8.UseVisualStyleBackColor = True
        '
        'chkPalletBay7
        '
        Me.chkPalletBay7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletBay7.AutoSize = True
        Me.chkPalletBay7.Checked = True
        Me.chkPalletBay7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletBay7.Location = New System.Drawing.Point(450, 171)
        Me.chkPalletBay7.Name = "chkPalletBay7"
        Me.chkPalletBay7.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletBay7.TabIndex = 103
        Me.chkPalletBay7.TabStop = False
        Me.chkPalletBay7.UseVisualStyleBackColor = True
        '
        'chkPalletBay6
        '
        Me.chkPalletBay6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletBay6.AutoSize = True
        Me.chkPalletBay6.Checked = True
        Me.chkPalletBay6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletBay6.Location = New System.Drawing.Point(450, 148)
        Me.chkPalletBay6.Name = "chkPalletBay6"
        Me.chkPalletBay6.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletBay6.TabIndex = 102
        Me.chkPalletBay6.TabStop = False
        Me.chkPalletBay6.UseVisualStyleBackColor = True
        '
        'chkPalletBay5
        '
        Me.chkPalletBay5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletBay5.AutoSize = True
        Me.chkPalletBay5.Checked = True
        Me.chkPalletBay5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletBay5.Location = New System.Drawing.Point(450, 125)
        Me.chkPalletBay5.Name = "chkPalletBay5"
        Me.chkPalletBay5.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletBay5.TabIndex = 101
        Me.chkPalletBay5.TabStop = False
        Me.chkPalletBay5.UseVisualStyleBackColor = True
        '
        'chkPalletBay4
        '
        Me.chkPalletBay4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletBay4.AutoSize = True
        Me.chkPalletBay4.Checked = True
        Me.chkPalletBay4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletBay4.Location = New System.Drawing.Point(450, 102)
        Me.chkPalletBay4.Name = "chkPalletBay4"
        Me.chkPalletBay4.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletBay4.TabIndex = 100
        Me.chkPalletBay4.TabStop = False
        Me.chkPalletBay4.UseVisualStyleBackColor = True
        '
        'chkPalletBay3
        '
        Me.chkPalletBay3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletBay3.AutoSize = True
        Me.chkPalletBay3.Checked = True
        Me.chkPalletBay3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletBay3.Location = New System.Drawing.Point(450, 79)
        Me.chkPalletBay3.Name = "chkPalletBay3"
        Me.chkPalletBay3.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletBay3.TabIndex = 99
        Me.chkPalletBay3.TabStop = False
        Me.chkPalletBay3.UseVisualStyleBackColor = True
        '
        'chkPalletBay2
        '
        Me.chkPalletBay2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletBay2.AutoSize = True
        Me.chkPalletBay2.Checked = True
        Me.chkPalletBay2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletBay2.Location = New System.Drawing.Point(450, 56)
        Me.chkPalletBay2.Name = "chkPalletBay2"
        Me.chkPalletBay2.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletBay2.TabIndex = 98
        Me.chkPalletBay2.TabStop = False
        Me.chkPalletBay2.UseVisualStyleBackColor = True
        '
        'chkPalletBay1
        '
        Me.chkPalletBay1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkPalletBay1.AutoSize = True
        Me.chkPalletBay1.Checked = True
        Me.chkPalletBay1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPalletBay1.Location = New System.Drawing.Point(450, 35)
        Me.chkPalletBay1.Name = "chkPalletBay1"
        Me.chkPalletBay1.Size = New System.Drawing.Size(15, 14)
        Me.chkPalletBay1.TabIndex = 97
        Me.chkPalletBay1.TabStop = False
        Me.chkPalletBay1.UseVisualStyleBackColor = True
        '
        'cmbDestination9
        '
        Me.cmbDestination9.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmbDestination9.Appearance = Appearance12
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbDestination9.DisplayLayout.Appearance = Appearance13
        Me.cmbDestination9.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbDestination9.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance14.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDestination9.DisplayLayout.GroupByBox.Appearance = Appearance14
        Appearance15.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDestination9.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance15
        Me.cmbDestination9.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance16.BackColor2 = System.Drawing.SystemColors.Control
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDestination9.DisplayLayout.GroupByBox.PromptAppearance = Appearance16
        Me.cmbDestination9.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbDestination9.DisplayLayout.MaxRowScrollRegions = 1
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbDestination9.DisplayLayout.Override.ActiveCellAppearance = Appearance17
        Appearance18.BackColor = System.Drawing.SystemColors.Highlight
        Appearance18.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbDestination9.DisplayLayout.Override.ActiveRowAppearance = Appearance18
        Me.cmbDestination9.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbDestination9.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDestination9.DisplayLayout.Override.CardAreaAppearance = Appearance19
        Appearance20.BorderColor = System.Drawing.Color.Silver
        Appearance20.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbDestination9.DisplayLayout.Override.CellAppearance = Appearance20
        Me.cmbDestination9.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbDestination9.DisplayLayout.Override.CellPadding = 0
        Appearance21.BackColor = System.Drawing.SystemColors.Control
        Appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance21.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDestination9.DisplayLayout.Override.GroupByRowAppearance = Appearance21
        Appearance22.TextHAlignAsString = "Left"
        Me.cmbDestination9.DisplayLayout.Override.HeaderAppearance = Appearance22
        Me.cmbDestination9.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbDestination9.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.BorderColor = System.Drawing.Color.Silver
        Me.cmbDestination9.DisplayLayout.Override.RowAppearance = Appearance23
        Me.cmbDestination9.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance24.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbDestination9.DisplayLayout.Override.TemplateAddRowAppearance = Appearance24
        Me.cmbDestination9.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbDestination9.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbDestination9.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbDestination9.Location = New System.Drawing.Point(252, 216)
        Me.cmbDestination9.Name = "cmbDestination9"
        Me.cmbDestination9.Size = New System.Drawing.Size(60, 22)
        Me.cmbDestination9.TabIndex = 11
        '
        'cmbDestination8
        '
        Me.cmbDestination8.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbDestination8.DisplayLayout.Appearance = Appearance25
        Me.cmbDestination8.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbDestination8.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance26.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance26.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance26.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDestination8.DisplayLayout.GroupByBox.Appearance = Appearance26
        Appearance27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDestination8.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance27
        Me.cmbDestination8.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance28.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance28.BackColor2 = System.Drawing.SystemColors.Control
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance28.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDestination8.DisplayLayout.GroupByBox.PromptAppearance = Appearance28
        Me.cmbDestination8.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbDestination8.DisplayLayout.MaxRowScrollRegions = 1
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Appearance29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbDestination8.DisplayLayout.Override.ActiveCellAppearance = Appearance29
        Appearance30.BackColor = System.Drawing.SystemColors.Highlight
        Appearance30.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbDestination8.DisplayLayout.Override.ActiveRowAppearance = Appearance30
        Me.cmbDestination8.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbDestination8.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDestination8.DisplayLayout.Override.CardAreaAppearance = Appearance31
        Appearance32.BorderColor = System.Drawing.Color.Silver
        Appearance32.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbDestination8.DisplayLayout.Override.CellAppearance = Appearance32
        Me.cmbDestination8.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbDestination8.DisplayLayout.Override.CellPadding = 0
        Appearance33.BackColor = System.Drawing.SystemColors.Control
        Appearance33.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance33.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance33.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDestination8.DisplayLayout.Override.GroupByRowAppearance = Appearance33
        Appearance34.TextHAlignAsString = "Left"
        Me.cmbDestination8.DisplayLayout.Override.HeaderAppearance = Appearance34
        Me.cmbDestination8.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbDestination8.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.BorderColor = System.Drawing.Color.Silver
        Me.cmbDestination8.DisplayLayout.Override.RowAppearance = Appearance35
        Me.cmbDestination8.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance36.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbDestination8.DisplayLayout.Override.TemplateAddRowAppearance = Appearance36
        Me.cmbDestination8.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbDestination8.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbDestination8.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbDestination8.Location = New System.Drawing.Point(252, 194)
        Me.cmbDestination8.Name = "cmbDestination8"
        Me.cmbDestination8.Size = New System.Drawing.Size(60, 22)
        Me.cmbDestination8.TabIndex = 10
        '
        'cmbDestination7
        '
        Me.cmbDestination7.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbDestination7.DisplayLayout.Appearance = Appearance37
        Me.cmbDestination7.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbDestination7.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance38.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance38.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance38.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDestination7.DisplayLayout.GroupByBox.Appearance = Appearance38
        Appearance39.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDestination7.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance39
        Me.cmbDestination7.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    End Sub

End Class
