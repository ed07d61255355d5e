<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployees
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployees))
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
        Me.btnDeleteEmployee = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintEmployeesListing = New Infragistics.Win.Misc.UltraButton()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.lblEmployeeID = New Infragistics.Win.Misc.UltraLabel()
        Me.lblFirstName = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLastName = New Infragistics.Win.Misc.UltraLabel()
        Me.lblAddress = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSuburb = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPostCode = New Infragistics.Win.Misc.UltraLabel()
        Me.lblState = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCountry = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDateOfBirth = New Infragistics.Win.Misc.UltraLabel()
        Me.txtEmployeeID = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtSuburb = New System.Windows.Forms.TextBox()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.txtDateOfBirth = New System.Windows.Forms.TextBox()
        Me.lblHomePhone = New Infragistics.Win.Misc.UltraLabel()
        Me.txtHomePhone = New System.Windows.Forms.TextBox()
        Me.lblWorkPhone = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMobilePhone = New Infragistics.Win.Misc.UltraLabel()
        Me.lblEmail = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUsername = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPassword = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMaster = New Infragistics.Win.Misc.UltraLabel()
        Me.txtWorkPhone = New System.Windows.Forms.TextBox()
        Me.txtMobilePhone = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.chkMaster = New System.Windows.Forms.CheckBox()
        Me.lblTitle = New Infragistics.Win.Misc.UltraLabel()
        Me.ugEmployees = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ShadowLabel1 = New Seafood_Management_System.ShadowLabel()
        Me.grsRecordSelector = New Seafood_Management_System.GridRecordSelector()
        CType(Me.ugEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDeleteEmployee
        '
        Me.btnDeleteEmployee.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteEmployee.Appearance = Appearance1
        Me.btnDeleteEmployee.Location = New System.Drawing.Point(513, 12)
        Me.btnDeleteEmployee.Name = "btnDeleteEmployee"
        Me.btnDeleteEmployee.Size = New System.Drawing.Size(120, 40)
        Me.btnDeleteEmployee.TabIndex = 29
        Me.btnDeleteEmployee.Text = "Delete Employee"
        '
        'btnPrintEmployeesListing
        '
        Me.btnPrintEmployeesListing.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.ForeColor = System.Drawing.Color.Black
        Me.btnPrintEmployeesListing.Appearance = Appearance2
        Me.btnPrintEmployeesListing.Location = New System.Drawing.Point(678, 12)
        Me.btnPrintEmployeesListing.Name = "btnPrintEmployeesListing"
        Me.btnPrintEmployeesListing.Size = New System.Drawing.Size(120, 40)
        Me.btnPrintEmployeesListing.TabIndex = 30
        Me.btnPrintEmployeesListing.Text = "Print Employees Listing"
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.btnClose.Appearance = Appearance3
        Me.btnClose.Location = New System.Drawing.Point(823, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 31
        '
        'lblEmployeeID
        '
        Me.lblEmployeeID.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance4.ForeColor = System.Drawing.Color.White
        Appearance4.TextVAlignAsString = "Middle"
        Me.lblEmployeeID.Appearance = Appearance4
        Me.lblEmployeeID.Location = New System.Drawing.Point(12, 70)
        Me.lblEmployeeID.Name = "lblEmployeeID"
        Me.lblEmployeeID.Size = New System.Drawing.Size(128, 20)
        Me.lblEmployeeID.TabIndex = 32
        Me.lblEmployeeID.Text = "Employee ID"
        '
        'lblFirstName
        '
        Me.lblFirstName.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance5.ForeColor = System.Drawing.Color.White
        Appearance5.TextVAlignAsString = "Middle"
        Me.lblFirstName.Appearance = Appearance5
        Me.lblFirstName.Location = New System.Drawing.Point(12, 96)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(128, 20)
        Me.lblFirstName.TabIndex = 33
        Me.lblFirstName.Text = "First Name"
        '
        'lblLastName
        '
        Me.lblLastName.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance6.ForeColor = System.Drawing.Color.White
        Appearance6.TextVAlignAsString = "Middle"
        Me.lblLastName.Appearance = Appearance6
        Me.lblLastName.Location = New System.Drawing.Point(12, 122)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(128, 20)
        Me.lblLastName.TabIndex = 34
        Me.lblLastName.Text = "Last Name"
        '
        'lblAddress
        '
        Me.lblAddress.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance7.ForeColor = System.Drawing.Color.White
        Appearance7.TextVAlignAsString = "Middle"
        Me.lblAddress.Appearance = Appearance7
        Me.lblAddress.Location = New System.Drawing.Point(12, 148)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(128, 20)
        Me.lblAddress.TabIndex = 35
        Me.lblAddress.Text = "Address"
        '
        'lblSuburb
        '
        Me.lblSuburb.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance8.ForeColor = System.Drawing.Color.White
        Appearance8.TextVAlignAsString = "Middle"
        Me.lblSuburb.Appearance = Appearance8
        Me.lblSuburb.Location = New System.Drawing.Point(12, 174)
        Me.lblSuburb.Name = "lblSuburb"
        Me.lblSuburb.Size = New System.Drawing.Size(128, 20)
        Me.lblSuburb.TabIndex = 36
        Me.lblSuburb.Text = "Suburb"
        '
        'lblPostCode
        '
        Me.lblPostCode.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance9.ForeColor = System.Drawing.Color.White
        Appearance9.TextVAlignAsString = "Middle"
        Me.lblPostCode.Appearance = Appearance9
        Me.lblPostCode.Location = New System.Drawing.Point(12, 200)
        Me.lblPostCode.Name = "lblPostCode"
        Me.lblPostCode.Size = New System.Drawing.Size(128, 20)
        Me.lblPostCode.TabIndex = 37
        Me.lblPostCode.Text = "Post Code"
        '
        'lblState
        '
        Me.lblState.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance10.ForeColor = System.Drawing.Color.White
        Appearance10.TextVAlignAsString = "Middle"
        Me.lblState.Appearance = Appearance10
        Me.lblState.Location = New System.Drawing.Point(12, 226)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(128, 20)
        Me.lblState.TabIndex = 38
        Me.lblState.Text = "State"
        '
        'lblCountry
        '
        Me.lblCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance11.ForeColor = System.Drawing.Color.White
        Appearance11.TextVAlignAsString = "Middle"
        Me.lblCountry.Appearance = Appearance11
        Me.lblCountry.Location = New System.Drawing.Point(12, 252)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(128, 20)
        Me.lblCountry.TabIndex = 39
        Me.lblCountry.Text = "Country"
        '
        'lblDateOfBirth
        '
        Me.lblDateOfBirth.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance12.ForeColor = System.Drawing.Color.White
        Appearance12.TextVAlignAsString = "Middle"
        Me.lblDateOfBirth.Appearance = Appearance12
        Me.lblDateOfBirth.Location = New System.Drawing.Point(12, 278)
        Me.lblDateOfBirth.Name = "lblDateOfBirth"
        Me.lblDateOfBirth.Size = New System.Drawing.Size(128, 20)
        Me.lblDateOfBirth.TabIndex = 40
        Me.lblDateOfBirth.Text = "Date Of Birth"
        '
        'txtEmployeeID
        '
        Me.txtEmployeeID.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtEmployeeID.Enabled = False
        Me.txtEmployeeID.Location = New System.Drawing.Point(146, 70)
        Me.txtEmployeeID.Name = "txtEmployeeID"
        Me.txtEmployeeID.Size = New System.Drawing.Size(200, 20)
        Me.txtEmployeeID.TabIndex = 41
        Me.txtEmployeeID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFirstName
        '
        Me.txtFirstName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtFirstName.Location = New System.Drawing.Point(146, 96)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(244, 20)
        Me.txtFirstName.TabIndex = 42
        '
        'txtLastName
        '
        Me.txtLastName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtLastName.Location = New System.Drawing.Point(146, 122)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(244, 20)
        Me.txtLastName.TabIndex = 43
        '
        'txtAddress
        '
        Me.txtAddress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtAddress.Location = New System.Drawing.Point(146, 148)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(244, 20)
        Me.txtAddress.TabIndex = 44
        '
        'txtSuburb
        '
        Me.txtSuburb.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtSuburb.Location = New System.Drawing.Point(146, 174)
        Me.txtSuburb.Name = "txtSuburb"
        Me.txtSuburb.Size = New System.Drawing.Size(244, 20)
        Me.txtSuburb.TabIndex = 45
        '
        'txtPostCode
        '
        Me.txtPostCode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPostCode.Location = New System.Drawing.Point(146, 200)
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(97, 20)
        Me.txtPostCode.TabIndex = 46
        '
        'txtState
        '
        Me.txtState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtState.Location = New System.Drawing.Point(146, 226)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(244, 20)
        Me.txtState.TabIndex = 47
        '
        'txtCountry
        '
        Me.txtCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCountry.Location = New System.Drawing.Point(146, 252)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(244, 20)
        Me.txtCountry.TabIndex = 48
        '
        'txtDateOfBirth
        '
        Me.txtDateOfBirth.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtDateOfBirth.Location = New System.Drawing.Point(146, 278)
        Me.txtDateOfBirth.Name = "txtDateOfBirth"
        Me.txtDateOfBirth.Size = New System.Drawing.Size(133, 20)
        Me.txtDateOfBirth.TabIndex = 49
        '
        'lblHomePhone
        '
        Me.lblHomePhone.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance13.ForeColor = System.Drawing.Color.White
        Appearance13.TextVAlignAsString = "Middle"
        Me.lblHomePhone.Appearance = Appearance13
        Me.lblHomePhone.Location = New System.Drawing.Point(441, 79)
        Me.lblHomePhone.Name = "lblHomePhone"
        Me.lblHomePhone.Size = New System.Drawing.Size(128, 20)
        Me.lblHomePhone.TabIndex = 50
        Me.lblHomePhone.Text = "Home Phone"
        '
        'txtHomePhone
        '
        Me.txtHomePhone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtHomePhone.Location = New System.Drawing.Point(575, 79)
        Me.txtHomePhone.Name = "txtHomePhone"
        Me.txtHomePhone.Size = New System.Drawing.Size(200, 20)
        Me.txtHomePhone.TabIndex = 51
        '
        'lblWorkPhone
        '
        Me.lblWorkPhone.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance14.ForeColor = System.Drawing.Color.White
        Appearance14.TextVAlignAsString = "Middle"
        Me.lblWorkPhone.Appearance = Appearance14
        Me.lblWorkPhone.Location = New System.Drawing.Point(441, 105)
        Me.lblWorkPhone.Name = "lblWorkPhone"
        Me.lblWorkPhone.Size = New System.Drawing.Size(128, 20)
        Me.lblWorkPhone.TabIndex = 52
        Me.lblWorkPhone.Text = "Work Phone"
        '
        'lblMobilePhone
        '
        Me.lblMobilePhone.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance15.ForeColor = System.Drawing.Color.White
        Appearance15.TextVAlignAsString = "Middle"
        Me.lblMobilePhone.Appearance = Appearance15
        Me.lblMobilePhone.Location = New System.Drawing.Point(441, 131)
        Me.lblMobilePhone.Name = "lblMobilePhone"
        Me.lblMobilePhone.Size = New System.Drawing.Size(128, 20)
        Me.lblMobilePhone.TabIndex = 53
        Me.lblMobilePhone.Text = "Mobile Phone"
        '
        'lblEmail
        '
        Me.lblEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance16.ForeColor = System.Drawing.Color.White
        Appearance16.TextVAlignAsString = "Middle"
        Me.lblEmail.Appearance = Appearance16
        Me.lblEmail.Location = New System.Drawing.Point(441, 157)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(128, 20)
        Me.lblEmail.TabIndex = 54
        Me.lblEmail.Text = "Email"
        '
        'lblUsername
        '
        Me.lblUsername.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance17.ForeColor = System.Drawing.Color.White
        Appearance17.TextVAlignAsString = "Middle"
        Me.lblUsername.Appearance = Appearance17
        Me.lblUsername.Location = New System.Drawing.Point(441, 183)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(128, 20)
        Me.lblUsername.TabIndex = 55
        Me.lblUsername.Text = "User Name"
        '
        'lblPassword
        '
        Me.lblPassword.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance18.ForeColor = System.Drawing.Color.White
        Appearance18.TextVAlignAsString = "Middle"
        Me.lblPassword.Appearance = Appearance18
        Me.lblPassword.Location = New System.Drawing.Point(441, 209)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(128, 20)
        Me.lblPassword.TabIndex = 56
        Me.lblPassword.Text = "Password"
        '
        'lblMaster
        '
        Me.lblMaster.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance19.ForeColor = System.Drawing.Color.White
        Appearance19.TextVAlignAsString = "Middle"
        Me.lblMaster.Appearance = Appearance19
        Me.lblMaster.Location = New System.Drawing.Point(441, 235)
        Me.lblMaster.Name = "lblMaster"
        Me.lblMaster.Size = New System.Drawing.Size(128, 20)
        Me.lblMaster.TabIndex = 57
        Me.lblMaster.Text = "Master"
        '
        'txtWorkPhone
        '
        Me.txtWorkPhone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtWorkPhone.Location = New System.Drawing.Point(575, 105)
        Me.txtWorkPhone.Name = "txtWorkPhone"
        Me.txtWorkPhone.Size = New System.Drawing.Size(200, 20)
        Me.txtWorkPhone.TabIndex = 58
        '
        'txtMobilePhone
        '
        Me.txtMobilePhone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMobilePhone.Location = New System.Drawing.Point(575, 131)
        Me.txtMobilePhone.Name = "txtMobilePhone"
        Me.txtMobilePhone.Size = New System.Drawing.Size(200, 20)
        Me.txtMobilePhone.TabIndex = 59
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtEmail.Location = New System.Drawing.Point(575, 157)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(266, 20)
        Me.txtEmail.TabIndex = 60
        '
        'txtUsername
        '
        Me.txtUsername.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtUsername.Location = New System.Drawing.Point(575, 183)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(200, 20)
        Me.txtUsername.TabIndex = 61
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPassword.Location = New System.Drawing.Point(575, 209)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword.TabIndex = 62
        '
        'chkMaster
        '
        Me.chkMaster.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkMaster.AutoSize = True
        Me.chkMaster.Checked = True
        Me.chkMaster.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMaster.Location = New System.Drawing.Point(575, 237)
        Me.chkMaster.Name = "chkMaster"
        Me.chkMaster.Size = New System.Drawing.Size(15, 14)
        Me.chkMaster.TabIndex = 63
        Me.chkMaster.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance20.ForeColor = System.Drawing.Color.White
        Appearance20.TextVAlignAsString = "Middle"
        Me.lblTitle.Appearance = Appearance20
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(495, 40)
        Me.lblTitle.TabIndex = 66
        Me.lblTitle.Text = "Employees Form"
        '
        'ugEmployees
        '
        Me.ugEmployees.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance21.BackColor = System.Drawing.SystemColors.Window
        Appearance21.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugEmployees.DisplayLayout.Appearance = Appearance21
        Me.ugEmployees.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugEmployees.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance22.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance22.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance22.BorderColor = System.Drawing.SystemColors.Window
        Me.ugEmployees.DisplayLayout.GroupByBox.Appearance = Appearance22
        Appearance23.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugEmployees.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance23
        Me.ugEmployees.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance24.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance24.BackColor2 = System.Drawing.SystemColors.Control
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance24.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugEmployees.DisplayLayout.GroupByBox.PromptAppearance = Appearance24
        Me.ugEmployees.DisplayLayout.MaxColScrollRegions = 1
        Me.ugEmployees.DisplayLayout.MaxRowScrollRegions = 1
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugEmployees.DisplayLayout.Override.ActiveCellAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.SystemColors.Highlight
        Appearance26.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugEmployees.DisplayLayout.Override.ActiveRowAppearance = Appearance26
        Me.ugEmployees.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugEmployees.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance27.BackColor = System.Drawing.SystemColors.Window
        Me.ugEmployees.DisplayLayout.Override.CardAreaAppearance = Appearance27
        Appearance28.BorderColor = System.Drawing.Color.Silver
        Appearance28.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugEmployees.DisplayLayout.Override.CellAppearance = Appearance28
        Me.ugEmployees.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugEmployees.DisplayLayout.Override.CellPadding = 0
        Appearance29.BackColor = System.Drawing.SystemColors.Control
        Appearance29.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance29.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance29.BorderColor = System.Drawing.SystemColors.Window
        Me.ugEmployees.DisplayLayout.Override.GroupByRowAppearance = Appearance29
        Appearance30.TextHAlignAsString = "Left"
        Me.ugEmployees.DisplayLayout.Override.HeaderAppearance = Appearance30
        Me.ugEmployees.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugEmployees.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Appearance31.BorderColor = System.Drawing.Color.Silver
        Me.ugEmployees.DisplayLayout.Override.RowAppearance = Appearance31
        Me.ugEmployees.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance32.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugEmployees.DisplayLayout.Override.TemplateAddRowAppearance = Appearance32
        Me.ugEmployees.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugEmployees.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugEmployees.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugEmployees.Location = New System.Drawing.Point(12, 304)
        Me.ugEmployees.Name = "ugEmployees"
        Me.ugEmployees.Size = New System.Drawing.Size(851, 220)
        Me.ugEmployees.TabIndex = 67
        Me.ugEmployees.Text = "UltraGrid1"
        '
        'ShadowLabel1
        '
        Me.ShadowLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ShadowLabel1.Location = New System.Drawing.Point(12, 12)
        Me.ShadowLabel1.Name = "ShadowLabel1"
        Me.ShadowLabel1.Size = New System.Drawing.Size(334, 42)
        Me.ShadowLabel1.TabIndex = 65
        '
        'grsRecordSelector
        '
        Me.grsRecordSelector.BackColor = System.Drawing.Color.White
        Me.grsRecordSelector.Location = New System.Drawing.Point(12, 519)
        Me.grsRecordSelector.Name = "grsRecordSelector"
        Me.grsRecordSelector.Size = New System.Drawing.Size(851, 30)
        Me.grsRecordSelector.TabIndex = 68
        '
        'frmEmployees
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(884, 561)
        Me.Controls.Add(Me.grsRecordSelector)
        Me.Controls.Add(Me.ugEmployees)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ShadowLabel1)
        Me.Controls.Add(Me.chkMaster)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtMobilePhone)
        Me.Controls.Add(Me.txtWorkPhone)
        Me.Controls.Add(Me.lblMaster)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblUsername)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblMobilePhone)
        Me.Controls.Add(Me.lblWorkPhone)
        Me.Controls.Add(Me.txtHomePhone)
        Me.Controls.Add(Me.lblHomePhone)
        Me.Controls.Add(Me.txtDateOfBirth)
        Me.Controls.Add(Me.txtCountry)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.txtPostCode)
        Me.Controls.Add(Me.txtSuburb)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.txtEmployeeID)
        Me.Controls.Add(Me.lblDateOfBirth)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.lblPostCode)
        Me.Controls.Add(Me.lblSuburb)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.lblFirstName)
        Me.Controls.Add(Me.lblEmployeeID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrintEmployeesListing)
        Me.Controls.Add(Me.btnDeleteEmployee)
        Me.Name = "frmEmployees"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.ugEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDeleteEmployee As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintEmployeesListing As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblEmployeeID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblFirstName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLastName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblAddress As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSuburb As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPostCode As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblState As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCountry As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDateOfBirth As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtEmployeeID As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtSuburb As System.Windows.Forms.TextBox
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtDateOfBirth As System.Windows.Forms.TextBox
    Friend WithEvents lblHomePhone As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtHomePhone As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkPhone As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMobilePhone As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblEmail As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblUsername As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPassword As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMaster As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtWorkPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtMobilePhone As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkMaster As System.Windows.Forms.CheckBox
    Friend WithEvents ShadowLabel1 As ShadowLabel
    Friend WithEvents lblTitle As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugEmployees As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents grsRecordSelector As GridRecordSelector
End Class
