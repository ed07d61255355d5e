Partial Class frmGraderInterface
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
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
        '
        'chkBin1FixWeight
        '
        Me.chkBin1FixWeight.Name = "chkBin1FixWeight"
        Me.chkBin1FixWeight.Size = New System.Drawing.Size(15, 14)
        Me.chkBin1FixWeight.TabIndex = 61
        Me.chkBin1FixWeight.TabStop = False
        Me.chkBin1FixWeight.UseVisualStyleBackColor = True
        '
        'chkBin9Tag
        '
        Me.chkBin9Tag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin9Tag.AutoSize = True
        Me.chkBin9Tag.Checked = True
        Me.chkBin9Tag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin9Tag.Location = New System.Drawing.Point(98, 216)
        Me.chkBin9Tag.Name = "chkBin9Tag"
        Me.chkBin9Tag.Size = New System.Drawing.Size(15, 14)
        Me.chkBin9Tag.TabIndex = 60
        Me.chkBin9Tag.TabStop = False
        Me.chkBin9Tag.UseVisualStyleBackColor = True
        '
        'chkBin8Tag
        '
        Me.chkBin8Tag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin8Tag.AutoSize = True
        Me.chkBin8Tag.Checked = True
        Me.chkBin8Tag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin8Tag.Location = New System.Drawing.Point(98, 192)
        Me.chkBin8Tag.Name = "chkBin8Tag"
        Me.chkBin8Tag.Size = New System.Drawing.Size(15, 14)
        Me.chkBin8Tag.TabIndex = 59
        Me.chkBin8Tag.TabStop = False
        Me.chkBin8Tag.UseVisualStyleBackColor = True
        '
        'chkBin7Tag
        '
        Me.chkBin7Tag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin7Tag.AutoSize = True
        Me.chkBin7Tag.Checked = True
        Me.chkBin7Tag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin7Tag.Location = New System.Drawing.Point(98, 171)
        Me.chkBin7Tag.Name = "chkBin7Tag"
        Me.chkBin7Tag.Size = New System.Drawing.Size(15, 14)
        Me.chkBin7Tag.TabIndex = 58
        Me.chkBin7Tag.TabStop = False
        Me.chkBin7Tag.UseVisualStyleBackColor = True
        '
        'chkBin6Tag
        '
        Me.chkBin6Tag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin6Tag.AutoSize = True
        Me.chkBin6Tag.Checked = True
        Me.chkBin6Tag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin6Tag.Location = New System.Drawing.Point(98, 148)
        Me.chkBin6Tag.Name = "chkBin6Tag"
        Me.chkBin6Tag.Size = New System.Drawing.Size(15, 14)
        Me.chkBin6Tag.TabIndex = 57
        Me.chkBin6Tag.TabStop = False
        Me.chkBin6Tag.UseVisualStyleBackColor = True
        '
        'chkBin5Tag
        '
        Me.chkBin5Tag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin5Tag.AutoSize = True
        Me.chkBin5Tag.Checked = True
        Me.chkBin5Tag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin5Tag.Location = New System.Drawing.Point(98, 125)
        Me.chkBin5Tag.Name = "chkBin5Tag"
        Me.chkBin5Tag.Size = New System.Drawing.Size(15, 14)
        Me.chkBin5Tag.TabIndex = 56
        Me.chkBin5Tag.TabStop = False
        Me.chkBin5Tag.UseVisualStyleBackColor = True
        '
        'chkBin4Tag
        '
        Me.chkBin4Tag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin4Tag.AutoSize = True
        Me.chkBin4Tag.Checked = True
        Me.chkBin4Tag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin4Tag.Location = New System.Drawing.Point(98, 102)
        Me.chkBin4Tag.Name = "chkBin4Tag"
        Me.chkBin4Tag.Size = New System.Drawing.Size(15, 14)
        Me.chkBin4Tag.TabIndex = 55
        Me.chkBin4Tag.TabStop = False
        Me.chkBin4Tag.UseVisualStyleBackColor = True
        '
        'chkBin3Tag
        '
        Me.chkBin3Tag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin3Tag.AutoSize = True
        Me.chkBin3Tag.Checked = True
        Me.chkBin3Tag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin3Tag.Location = New System.Drawing.Point(98, 79)
        Me.chkBin3Tag.Name = "chkBin3Tag"
        Me.chkBin3Tag.Size = New System.Drawing.Size(15, 14)
        Me.chkBin3Tag.TabIndex = 54
        Me.chkBin3Tag.TabStop = False
        Me.chkBin3Tag.UseVisualStyleBackColor = True
        '
        'chkBin2Tag
        '
        Me.chkBin2Tag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin2Tag.AutoSize = True
        Me.chkBin2Tag.Checked = True
        Me.chkBin2Tag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin2Tag.Location = New System.Drawing.Point(98, 56)
        Me.chkBin2Tag.Name = "chkBin2Tag"
        Me.chkBin2Tag.Size = New System.Drawing.Size(15, 14)
        Me.chkBin2Tag.TabIndex = 53
        Me.chkBin2Tag.TabStop = False
        Me.chkBin2Tag.UseVisualStyleBackColor = True
        '
        'chkBin1Tag
        '
        Me.chkBin1Tag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin1Tag.AutoSize = True
        Me.chkBin1Tag.Checked = True
        Me.chkBin1Tag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin1Tag.Location = New System.Drawing.Point(98, 35)
        Me.chkBin1Tag.Name = "chkBin1Tag"
        Me.chkBin1Tag.Size = New System.Drawing.Size(15, 14)
        Me.chkBin1Tag.TabIndex = 52
        Me.chkBin1Tag.TabStop = False
        Me.chkBin1Tag.UseVisualStyleBackColor = True
        '
        'chkBin9Print
        '
        Me.chkBin9Print.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin9Print.AutoSize = True
        Me.chkBin9Print.Checked = True
        Me.chkBin9Print.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin9Print.Location = New System.Drawing.Point(68, 216)
        Me.chkBin9Print.Name = "chkBin9Print"
        Me.chkBin9Print.Size = New System.Drawing.Size(15, 14)
        Me.chkBin9Print.TabIndex = 51
        Me.chkBin9Print.TabStop = False
        Me.chkBin9Print.UseVisualStyleBackColor = True
        '
        'chkBin8Print
        '
        Me.chkBin8Print.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin8Print.AutoSize = True
        Me.chkBin8Print.Checked = True
        Me.chkBin8Print.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin8Print.Location = New System.Drawing.Point(68, 192)
        Me.chkBin8Print.Name = "chkBin8Print"
        Me.chkBin8Print.Size = New System.Drawing.Size(15, 14)
        Me.chkBin8Print.TabIndex = 50
        Me.chkBin8Print.TabStop = False
        Me.chkBin8Print.UseVisualStyleBackColor = True
        '
        'chkBin7Print
        '
        Me.chkBin7Print.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin7Print.AutoSize = True
        Me.chkBin7Print.Checked = True
        Me.chkBin7Print.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin7Print.Location = New System.Drawing.Point(68, 171)
        Me.chkBin7Print.Name = "chkBin7Print"
        Me.chkBin7Print.Size = New System.Drawing.Size(15, 14)
        Me.chkBin7Print.TabIndex = 49
        Me.chkBin7Print.TabStop = False
        Me.chkBin7Print.UseVisualStyleBackColor = True
        '
        'chkBin6Print
        '
        Me.chkBin6Print.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin6Print.AutoSize = True
        Me.chkBin6Print.Checked = True
        Me.chkBin6Print.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin6Print.Location = New System.Drawing.Point(68, 148)
        Me.chkBin6Print.Name = "chkBin6Print"
        Me.chkBin6Print.Size = New System.Drawing.Size(15, 14)
        Me.chkBin6Print.TabIndex = 48
        Me.chkBin6Print.TabStop = False
        Me.chkBin6Print.UseVisualStyleBackColor = True
        '
        'chkBin5Print
        '
        Me.chkBin5Print.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin5Print.AutoSize = True
        Me.chkBin5Print.Checked = True
        Me.chkBin5Print.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin5Print.Location = New System.Drawing.Point(68, 125)
        Me.chkBin5Print.Name = "chkBin5Print"
        Me.chkBin5Print.Size = New System.Drawing.Size(15, 14)
        Me.chkBin5Print.TabIndex = 47
        Me.chkBin5Print.TabStop = False
        Me.chkBin5Print.UseVisualStyleBackColor = True
        '
        'chkBin4Print
        '
        Me.chkBin4Print.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin4Print.AutoSize = True
        Me.chkBin4Print.Checked = True
        Me.chkBin4Print.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin4Print.Location = New System.Drawing.Point(68, 102)
        Me.chkBin4Print.Name = "chkBin4Print"
        Me.chkBin4Print.Size = New System.Drawing.Size(15, 14)
        Me.chkBin4Print.TabIndex = 46
        Me.chkBin4Print.TabStop = False
        Me.chkBin4Print.UseVisualStyleBackColor = True
        '
        'chkBin3Print
        '
        Me.chkBin3Print.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin3Print.AutoSize = True
        Me.chkBin3Print.Checked = True
        Me.chkBin3Print.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin3Print.Location = New System.Drawing.Point(68, 79)
        Me.chkBin3Print.Name = "chkBin3Print"
        Me.chkBin3Print.Size = New System.Drawing.Size(15, 14)
        Me.chkBin3Print.TabIndex = 45
        Me.chkBin3Print.TabStop = False
        Me.chkBin3Print.UseVisualStyleBackColor = True
        '
        'chkBin2Print
        '
        Me.chkBin2Print.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin2Print.AutoSize = True
        Me.chkBin2Print.Checked = True
        Me.chkBin2Print.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin2Print.Location = New System.Drawing.Point(68, 56)
        Me.chkBin2Print.Name = "chkBin2Print"
        Me.chkBin2Print.Size = New System.Drawing.Size(15, 14)
        Me.chkBin2Print.TabIndex = 44
        Me.chkBin2Print.TabStop = False
        Me.chkBin2Print.UseVisualStyleBackColor = True
        '
        'chkBin1Print
        '
        Me.chkBin1Print.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkBin1Print.AutoSize = True
        Me.chkBin1Print.Checked = True
        Me.chkBin1Print.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBin1Print.Location = New System.Drawing.Point(68, 35)
        Me.chkBin1Print.Name = "chkBin1Print"
        Me.chkBin1Print.Size = New System.Drawing.Size(15, 14)
        Me.chkBin1Print.TabIndex = 10
        Me.chkBin1Print.TabStop = False
        Me.chkBin1Print.UseVisualStyleBackColor = True
        '
        'UltraLabel31
        '
        Me.UltraLabel31.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.ForeColor = System.Drawing.Color.Black
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Middle"
        Me.UltraLabel31.Appearance = Appearance1
        Me.UltraLabel31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel31.Location = New System.Drawing.Point(6, 262)
        Me.UltraLabel31.Name = "UltraLabel31"
        Me.UltraLabel31.Size = New System.Drawing.Size(77, 19)
        Me.UltraLabel31.TabIndex = 43
        Me.UltraLabel31.Text = "Label Note:"
        '
        'UltraLabel30
        '
        Me.UltraLabel30.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.ForeColor = System.Drawing.Color.Black
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.TextVAlignAsString = "Middle"
        Me.UltraLabel30.Appearance = Appearance2
        Me.UltraLabel30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel30.Location = New System.Drawing.Point(6, 239)
        Me.UltraLabel30.Name = "UltraLabel30"
        Me.UltraLabel30.Size = New System.Drawing.Size(77, 19)
        Me.UltraLabel30.TabIndex = 42
        Me.UltraLabel30.Text = "Weight Offset:"
        '
        'lblBin9
        '
        Me.lblBin9.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.TextVAlignAsString = "Middle"
        Me.lblBin9.Appearance = Appearance3
        Me.lblBin9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBin9.Location = New System.Drawing.Point(6, 216)
        Me.lblBin9.Name = "lblBin9"
        Me.lblBin9.Size = New System.Drawing.Size(37, 17)
        Me.lblBin9.TabIndex = 41
        Me.lblBin9.Text = "Bin 9"
        '
        'lblBin8
        '
        Me.lblBin8.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance4.ForeColor = System.Drawing.Color.Black
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.TextVAlignAsString = "Middle"
        Me.lblBin8.Appearance = Appearance4
        Me.lblBin8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBin8.Location = New System.Drawing.Point(6, 193)
        Me.lblBin8.Name = "lblBin8"
        Me.lblBin8.Size = New System.Drawing.Size(37, 17)
        Me.lblBin8.TabIndex = 40
        Me.lblBin8.Text = "Bin 8"
        '
        'lblBin7
        '
        Me.lblBin7.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance5.ForeColor = System.Drawing.Color.Black
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.TextVAlignAsString = "Middle"
        Me.lblBin7.Appearance = Appearance5
        Me.lblBin7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBin7.Location = New System.Drawing.Point(6, 170)
        Me.lblBin7.Name = "lblBin7"
        Me.lblBin7.Size = New System.Drawing.Size(37, 17)
        Me.lblBin7.TabIndex = 39
        Me.lblBin7.Text = "Bin 7"
        '
        'lblBin6
        '
        Me.lblBin6.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance6.ForeColor = System.Drawing.Color.Black
        Appearance6.TextHAlignAsString = "Left"
        Appearance6.TextVAlignAsString = "Middle"
        Me.lblBin6.Appearance = Appearance6
        Me.lblBin6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBin6.Location = New System.Drawing.Point(6, 147)
        Me.lblBin6.Name = "lblBin6"
        Me.lblBin6.Size = New System.Drawing.Size(37, 17)
        Me.lblBin6.TabIndex = 38
        Me.lblBin6.Text = "Bin 6"
        '
        'lblBin5
        '
        Me.lblBin5.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance7.ForeColor = System.Drawing.Color.Black
        Appearance7.TextHAlignAsString = "Left"
        Appearance7.TextVAlignAsString = "Middle"
        Me.lblBin5.Appearance = Appearance7
        Me.lblBin5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBin5.Location = New System.Drawing.Point(6, 124)
        Me.lblBin5.Name = "lblBin5"
        Me.lblBin5.Size = New System.Drawing.Size(37, 17)
        Me.lblBin5.TabIndex = 37
        Me.lblBin5.Text = "Bin 5"
        '
        'lblBin4
        '
        Me.lblBin4.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance8.ForeColor = System.Drawing.Color.Black
        Appearance8.TextHAlignAsString = "Left"
        Appearance8.TextVAlignAsString = "Middle"
        Me.lblBin4.Appearance = Appearance8
        Me.lblBin4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBin4.Location = New System.Drawing.Point(6, 101)
        Me.lblBin4.Name = "lblBin4"
        Me.lblBin4.Size = New System.Drawing.Size(37, 17)
        Me.lblBin4.TabIndex = 36
        Me.lblBin4.Text = "Bin 4"
        '
        'lblBin3
        '
        Me.lblBin3.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance9.ForeColor = System.Drawing.Color.Black
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.TextVAlignAsString = "Middle"
        Me.lblBin3.Appearance = Appearance9
        Me.lblBin3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBin3.Location = New System.Drawing.Point(6, 78)
        Me.lblBin3.Name = "lblBin3"
        Me.lblBin3.Size = New System.Drawing.Size(37, 17)
        Me.lblBin3.TabIndex = 35
        Me.lblBin3.Text = "Bin 3"
        '
        'lblBin2
        '
        Me.lblBin2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance10.ForeColor = System.Drawing.Color.Black
        Appearance10.TextHAlignAsString = "Left"
        Appearance10.TextVAlignAsString = "Middle"
        Me.lblBin2.Appearance = Appearance10
        Me.lblBin2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBin2.Location = New System.Drawing.Point(6, 55)
        Me.lblBin2.Name = "lblBin2"
        Me.lblBin2.Size = New System.Drawing.Size(37, 17)
        Me.lblBin2.TabIndex = 34
        Me.lblBin2.Text = "Bin 2"
        '
        'lblBin1
        '
        Me.lblBin1.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance11.ForeColor = System.Drawing.Color.Black
        Appearance11.TextHAlignAsString = "Left"
        Appearance11.TextVAlignAsString = "Middle"
        Me.lblBin1.Appearance = Appearance11
        Me.lblBin1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBin1.Location = New System.Drawing.Point(6, 32)
        Me.lblBin1.Name = "lblBin1"
        Me.lblBin1.Size = New System.Drawing.Size(37, 17)
        Me.lblBin1.TabIndex = 33
        Me.lblBin1.Text = "Bin 1"
        '
        'UltraLabel20
        '
        Me.UltraLabel20.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance12.ForeColor = System.Drawing.Color.Black
        Appearance12.TextHAlignAsString = "Left"
        Appearance12.TextVAlignAsString = "Middle"
        Me.UltraLabel20.Appearance = Appearance12
        Me.UltraLabel20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel20.Location = New System.Drawing.Point(581, 10)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Size = New System.Drawing.Size(52, 17)
        Me.UltraLabel20.TabIndex = 32
        Me.UltraLabel20.Text = "No Bins"
        '
        'UltraLabel19
        '
        Me.UltraLabel19.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance13.ForeColor = System.Drawing.Color.Black
        Appearance13.TextHAlignAsString = "Left"
        Appearance13.TextVAlignAsString = "Middle"
        Me.UltraLabel19.Appearance = Appearance13
        Me.UltraLabel19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel19.Location = New System.Drawing.Point(523, 10)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(52, 17)
        Me.UltraLabel19.TabIndex = 31
        Me.UltraLabel19.Text = "Pallet No"
        '
        'UltraLabel18
        '
        Me.UltraLabel18.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance14.ForeColor = System.Drawing.Color.Black
        Appearance14.TextHAlignAsString = "Left"
        Appearance14.TextVAlignAsString = "Middle"
        Me.UltraLabel18.Appearance = Appearance14
        Me.UltraLabel18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(488, 10)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(40, 17)
        Me.UltraLabel18.TabIndex = 30
        Me.UltraLabel18.Text = "Note"
        '
        'UltraLabel17
        '
        Me.UltraLabel17.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance15.ForeColor = System.Drawing.Color.Black
        Appearance15.TextHAlignAsString = "Left"
        Appearance15.TextVAlignAsString = "Middle"
        Me.UltraLabel17.Appearance = Appearance15
        Me.UltraLabel17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(450, 10)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(43, 17)
        Me.UltraLabel17.TabIndex = 29
        Me.UltraLabel17.Text = "Pallet"
        '
        'UltraLabel16
        '
        Me.UltraLabel16.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance16.ForeColor = System.Drawing.Color.Black
        Appearance16.TextHAlignAsString = "Left"
        Appearance16.TextVAlignAsString = "Middle"
        Me.UltraLabel16.Appearance = Appearance16
        Me.UltraLabel16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(411, 10)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(43, 17)
        Me.UltraLabel16.TabIndex = 28
        Me.UltraLabel16.Text = "2 Sex"
        '
        'UltraLabel15
        '
        Me.UltraLabel15.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance17.ForeColor = System.Drawing.Color.Black
        Appearance17.TextHAlignAsString = "Left"
        Appearance17.TextVAlignAsString = "Middle"
        Me.UltraLabel15.Appearance = Appearance17
        Me.UltraLabel15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(252, 10)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(73, 17)
        Me.UltraLabel15.TabIndex = 27
        Me.UltraLabel15.Text = "Destination"
        '
        'UltraLabel14
        '
        Me.UltraLabel14.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance18.ForeColor = System.Drawing.Color.Black
        Appearance18.TextHAlignAsString = "Left"
        Appearance18.TextVAlignAsString = "Middle"
        Me.UltraLabel14.Appearance = Appearance18
        Me.UltraLabel14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(186, 10)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(60, 17)
        Me.UltraLabel14.TabIndex = 26
        Me.UltraLabel14.Text = "Rounding"
        '
        'UltraLabel13
        '
        Me.UltraLabel13.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance19.ForeColor = System.Drawing.Color.Black
        Appearance19.TextHAlignAsString = "Left"
        Appearance19.TextVAlignAsString = "Middle"
        Me.UltraLabel13.Appearance = Appearance19
        Me.UltraLabel13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(134, 10)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(46, 17)
        Me.UltraLabel13.TabIndex = 25
        Me.UltraLabel13.Text = "FixWGT"
        '
        'UltraLabel12
        '
        Me.UltraLabel12.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance20.ForeColor = System.Drawing.Color.Black
        Appearance20.TextHAlignAsString = "Left"
        Appearance20.TextVAlignAsString = "Middle"
        Me.UltraLabel12.Appearance = Appearance20
        Me.UltraLabel12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(98, 10)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(29, 17)
        Me.UltraLabel12.TabIndex = 24
        Me.UltraLabel12.Text = "Tag"
        '
        'UltraLabel11
        '
        Me.UltraLabel11.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance21.ForeColor = System.Drawing.Color.Black
        Appearance21.TextHAlignAsString = "Left"
        Appearance21.TextVAlignAsString = "Middle"
        Me.UltraLabel11.Appearance = Appearance21
        Me.UltraLabel11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(58, 10)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(34, 17)
        Me.UltraLabel11.TabIndex = 23
        Me.UltraLabel11.Text = "Print"
        '
        'UltraLabel10
        '
        Me.UltraLabel10.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance22.ForeColor = System.Drawing.Color.Black
        Appearance22.TextHAlignAsString = "Left"
        Appearance22.TextVAlignAsString = "Middle"
        Me.UltraLabel10.Appearance = Appearance22
        Me.UltraLabel10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(6, 10)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(46, 17)
        Me.UltraLabel10.TabIndex = 22
        Me.UltraLabel10.Text = "Filters"
        '
        'UltraLabel9
        '
        Me.UltraLabel9.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance23.ForeColor = System.Drawing.Color.Red
        Appearance23.TextHAlignAsString = "Center"
        Appearance23.TextVAlignAsString = "Middle"
        Me.UltraLabel9.Appearance = Appearance23
        Me.UltraLabel9.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(171, 544)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(675, 66)
        Me.UltraLabel9.TabIndex = 13
        Me.UltraLabel9.Text = "Any Changes in Filters You Must Stop (F2) and Re-Start (F1) the Grader Interface"
        '
        'frmGraderInterface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(854, 611)
        Me.Controls.Add(Me.gbOperation)
        Me.Controls.Add(Me.UltraLabel9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbSelection)
        Me.Controls.Add(Me.btnMinimize)
        Me.Controls.Add(Me.lblMasterUser)
        Me.Controls.Add(Me.lblGraderTitle)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGraderInterface"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.gbOperation.ResumeLayout(False)
        Me.gbOperation.PerformLayout()
        CType(Me.imgGrader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelection.ResumeLayout(False)
        Me.gbSelection.PerformLayout()
        CType(Me.cmbSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBoat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cmbDestination9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDestination8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDestination7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDestination6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDestination5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDestination4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDestination3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDestination2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDestination1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
