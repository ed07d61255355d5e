<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmReports
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReports))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.btnMemo = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnViewBoats = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnrptDPISheets = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptProduction = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsSum = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsDetailed = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnViewDestinations = New Infragistics.Win.Misc.UltraButton()
        Me.btnDateRange = New Infragistics.Win.Misc.UltraButton()
        Me.txtEndDate = New System.Windows.Forms.TextBox()
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.txtDestinations = New System.Windows.Forms.TextBox()
        Me.txtBoats = New System.Windows.Forms.TextBox()
        Me.txtSheets = New System.Windows.Forms.TextBox()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnrptExportMapping = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptBoatCatchAll = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptBoatCatch = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsBoatTotal = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptBoatDayByDayTotal = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsBoatSpeciesTotal = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptBoatDayByDay = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsBoatDtlSpecies = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsBoatDtl = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsBoatSpecies = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsBoat = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnrptSheetsDestinationPercentage = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsDestinationSummerised = New Infragistics.Win.Misc.UltraButton()
        Me.btnrptSheetsDestination = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblReports = New System.Windows.Forms.Label()
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.btnClose.Appearance = Appearance1
        Me.btnClose.Location = New System.Drawing.Point(743, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 40)
        Me.btnClose.TabIndex = 10
        '
        'btnMemo
        '
        Me.btnMemo.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.btnMemo.Appearance = Appearance2
        Me.btnMemo.Location = New System.Drawing.Point(697, 12)
        Me.btnMemo.Name = "btnMemo"
        Me.btnMemo.Size = New System.Drawing.Size(40, 40)
        Me.btnMemo.TabIndex = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.Controls.Add(Me.btnViewBoats)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.btnViewDestinations)
        Me.GroupBox1.Controls.Add(Me.btnDateRange)
        Me.GroupBox1.Controls.Add(Me.txtEndDate)
        Me.GroupBox1.Controls.Add(Me.txtStartDate)
        Me.GroupBox1.Controls.Add(Me.txtDestinations)
        Me.GroupBox1.Controls.Add(Me.txtBoats)
        Me.GroupBox1.Controls.Add(Me.txtSheets)
        Me.GroupBox1.Controls.Add(Me.UltraLabel6)
        Me.GroupBox1.Controls.Add(Me.UltraLabel5)
        Me.GroupBox1.Controls.Add(Me.UltraLabel4)
        Me.GroupBox1.Controls.Add(Me.UltraLabel3)
        Me.GroupBox1.Controls.Add(Me.UltraLabel2)
        Me.GroupBox1.Controls.Add(Me.UltraLabel1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(771, 511)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reports Filters"
        '
        'btnViewBoats
        '
        Me.btnViewBoats.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance38.ForeColor = System.Drawing.Color.Black
        Me.btnViewBoats.Appearance = Appearance38
        Me.btnViewBoats.Location = New System.Drawing.Point(329, 108)
        Me.btnViewBoats.Name = "btnViewBoats"
        Me.btnViewBoats.Size = New System.Drawing.Size(103, 43)
        Me.btnViewBoats.TabIndex = 44
        Me.btnViewBoats.Text = "View Boats"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.btnrptDPISheets)
        Me.GroupBox4.Controls.Add(Me.btnrptProduction)
        Me.GroupBox4.Controls.Add(Me.btnrptSheetsSum)
        Me.GroupBox4.Controls.Add(Me.btnrptSheetsDetailed)
        Me.GroupBox4.Controls.Add(Me.UltraLabel8)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(202, 215)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(205, 296)
        Me.GroupBox4.TabIndex = 33
        Me.GroupBox4.TabStop = False
        '
        'btnrptDPISheets
        '
        Me.btnrptDPISheets.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance46.ForeColor = System.Drawing.Color.Black
        Me.btnrptDPISheets.Appearance = Appearance46
        Me.btnrptDPISheets.Location = New System.Drawing.Point(6, 180)
        Me.btnrptDPISheets.Name = "btnrptDPISheets"
        Me.btnrptDPISheets.Size = New System.Drawing.Size(193, 40)
        Me.btnrptDPISheets.TabIndex = 51
        Me.btnrptDPISheets.Text = "Sheet Numbers DPI Report"
        '
        'btnrptProduction
        '
        Me.btnrptProduction.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance47.ForeColor = System.Drawing.Color.Black
        Me.btnrptProduction.Appearance = Appearance47
        Me.btnrptProduction.Location = New System.Drawing.Point(6, 134)
        Me.btnrptProduction.Name = "btnrptProduction"
        Me.btnrptProduction.Size = New System.Drawing.Size(193, 40)
        Me.btnrptProduction.TabIndex = 50
        Me.btnrptProduction.Text = "Sheets Production Report"
        '
        'btnrptSheetsSum
        '
        Me.btnrptSheetsSum.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance48.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsSum.Appearance = Appearance48
        Me.btnrptSheetsSum.Location = New System.Drawing.Point(6, 88)
        Me.btnrptSheetsSum.Name = "btnrptSheetsSum"
        Me.btnrptSheetsSum.Size = New System.Drawing.Size(193, 40)
        Me.btnrptSheetsSum.TabIndex = 49
        Me.btnrptSheetsSum.Text = "Sheets Summerised Report"
        '
        'btnrptSheetsDetailed
        '
        Me.btnrptSheetsDetailed.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance49.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsDetailed.Appearance = Appearance49
        Me.btnrptSheetsDetailed.Location = New System.Drawing.Point(6, 42)
        Me.btnrptSheetsDetailed.Name = "btnrptSheetsDetailed"
        Me.btnrptSheetsDetailed.Size = New System.Drawing.Size(193, 40)
        Me.btnrptSheetsDetailed.TabIndex = 48
        Me.btnrptSheetsDetailed.Text = "Sheets Detailed Report"
        '
        'UltraLabel8
        '
        Me.UltraLabel8.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance50.TextHAlignAsString = "Center"
        Appearance50.TextVAlignAsString = "Middle"
        Me.UltraLabel8.Appearance = Appearance50
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(7, 19)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(191, 17)
        Me.UltraLabel8.TabIndex = 46
        Me.UltraLabel8.Text = "Sheets"
        '
        'btnViewDestinations
        '
        Me.btnViewDestinations.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance51.ForeColor = System.Drawing.Color.Black
        Me.btnViewDestinations.Appearance = Appearance51
        Me.btnViewDestinations.Location = New System.Drawing.Point(329, 154)
        Me.btnViewDestinations.Name = "btnViewDestinations"
        Me.btnViewDestinations.Size = New System.Drawing.Size(103, 43)
        Me.btnViewDestinations.TabIndex = 43
        Me.btnViewDestinations.Text = "View Destinations"
        '
        'btnDateRange
        '
        Me.btnDateRange.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance52.ForeColor = System.Drawing.Color.Black
        Me.btnDateRange.Appearance = Appearance52
        Me.btnDateRange.Location = New System.Drawing.Point(220, 154)
        Me.btnDateRange.Name = "btnDateRange"
        Me.btnDateRange.Size = New System.Drawing.Size(103, 43)
        Me.btnDateRange.TabIndex = 32
        Me.btnDateRange.Text = "Date Range"
        '
        'txtEndDate
        '
        Me.txtEndDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtEndDate.Location = New System.Drawing.Point(131, 177)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(83, 20)
        Me.txtEndDate.TabIndex = 42
        '
        'txtStartDate
        '
        Me.txtStartDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtStartDate.Location = New System.Drawing.Point(131, 154)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(83, 20)
        Me.txtStartDate.TabIndex = 41
        '
        'txtDestinations
        '
        Me.txtDestinations.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtDestinations.Location = New System.Drawing.Point(131, 131)
        Me.txtDestinations.Name = "txtDestinations"
        Me.txtDestinations.Size = New System.Drawing.Size(192, 20)
        Me.txtDestinations.TabIndex = 40
        '
        'txtBoats
        '
        Me.txtBoats.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtBoats.Location = New System.Drawing.Point(131, 108)
        Me.txtBoats.Name = "txtBoats"
        Me.txtBoats.Size = New System.Drawing.Size(192, 20)
        Me.txtBoats.TabIndex = 39
        '
        'txtSheets
        '
        Me.txtSheets.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtSheets.Location = New System.Drawing.Point(131, 85)
        Me.txtSheets.Name = "txtSheets"
        Me.txtSheets.Size = New System.Drawing.Size(192, 20)
        Me.txtSheets.TabIndex = 38
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance39.TextVAlignAsString = "Middle"
        Me.UltraLabel6.Appearance = Appearance39
        Me.UltraLabel6.Location = New System.Drawing.Point(37, 177)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(88, 17)
        Me.UltraLabel6.TabIndex = 37
        Me.UltraLabel6.Text = "End Date:"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance40.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance40
        Me.UltraLabel5.Location = New System.Drawing.Point(37, 154)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(88, 17)
        Me.UltraLabel5.TabIndex = 36
        Me.UltraLabel5.Text = "Start Date:"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance41.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance41
        Me.UltraLabel4.Location = New System.Drawing.Point(37, 131)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(88, 17)
        Me.UltraLabel4.TabIndex = 35
        Me.UltraLabel4.Text = "Destinations:"
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance42.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance42
        Me.UltraLabel3.Location = New System.Drawing.Point(37, 108)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(88, 17)
        Me.UltraLabel3.TabIndex = 34
        Me.UltraLabel3.Text = "Boats:"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance43.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance43
        Me.UltraLabel2.Location = New System.Drawing.Point(37, 85)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(88, 17)
        Me.UltraLabel2.TabIndex = 33
        Me.UltraLabel2.Text = "Sheets:"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UltraLabel1.Location = New System.Drawing.Point(37, 19)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(403, 60)
        Me.UltraLabel1.TabIndex = 32
        Me.UltraLabel1.Text = resources.GetString("UltraLabel1.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnrptExportMapping)
        Me.GroupBox2.Controls.Add(Me.btnrptBoatCatchAll)
        Me.GroupBox2.Controls.Add(Me.btnrptBoatCatch)
        Me.GroupBox2.Controls.Add(Me.btnrptSheetsBoatTotal)
        Me.GroupBox2.Controls.Add(Me.btnrptBoatDayByDayTotal)
        Me.GroupBox2.Controls.Add(Me.btnrptSheetsBoatSpeciesTotal)
        Me.GroupBox2.Controls.Add(Me.btnrptBoatDayByDay)
        Me.GroupBox2.Controls.Add(Me.btnrptSheetsBoatDtlSpecies)
        Me.GroupBox2.Controls.Add(Me.btnrptSheetsBoatDtl)
        Me.GroupBox2.Controls.Add(Me.btnrptSheetsBoatSpecies)
        Me.GroupBox2.Controls.Add(Me.btnrptSheetsBoat)
        Me.GroupBox2.Controls.Add(Me.UltraLabel9)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(0, 215)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(771, 296)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        '
        'btnrptExportMapping
        '
        Me.btnrptExportMapping.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance53.ForeColor = System.Drawing.Color.Black
        Me.btnrptExportMapping.Appearance = Appearance53
        Me.btnrptExportMapping.Location = New System.Drawing.Point(619, 134)
        Me.btnrptExportMapping.Name = "btnrptExportMapping"
        Me.btnrptExportMapping.Size = New System.Drawing.Size(144, 40)
        Me.btnrptExportMapping.TabIndex = 61
        Me.btnrptExportMapping.Text = "Export Date Range For Mapping"
        '
        'btnrptBoatCatchAll
        '
        Me.btnrptBoatCatchAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance54.ForeColor = System.Drawing.Color.Black
        Me.btnrptBoatCatchAll.Appearance = Appearance54
        Me.btnrptBoatCatchAll.Location = New System.Drawing.Point(619, 88)
        Me.btnrptBoatCatchAll.Name = "btnrptBoatCatchAll"
        Me.btnrptBoatCatchAll.Size = New System.Drawing.Size(144, 40)
        Me.btnrptBoatCatchAll.TabIndex = 60
        Me.btnrptBoatCatchAll.Text = "Boat Top Catch Date Range Report"
        '
        'btnrptBoatCatch
        '
        Me.btnrptBoatCatch.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance55.ForeColor = System.Drawing.Color.Black
        Me.btnrptBoatCatch.Appearance = Appearance55
        Me.btnrptBoatCatch.Location = New System.Drawing.Point(619, 42)
        Me.btnrptBoatCatch.Name = "btnrptBoatCatch"
        Me.btnrptBoatCatch.Size = New System.Drawing.Size(144, 40)
        Me.btnrptBoatCatch.TabIndex = 59
        Me.btnrptBoatCatch.Text = "Boat Catch Date Range Day by Day Report"
        '
        'btnrptSheetsBoatTotal
        '
        Me.btnrptSheetsBoatTotal.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance56.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsBoatTotal.Appearance = Appearance56
        Me.btnrptSheetsBoatTotal.Location = New System.Drawing.Point(563, 42)
        Me.btnrptSheetsBoatTotal.Name = "btnrptSheetsBoatTotal"
        Me.btnrptSheetsBoatTotal.Size = New System.Drawing.Size(50, 40)
        Me.btnrptSheetsBoatTotal.TabIndex = 57
        Me.btnrptSheetsBoatTotal.Text = "Totals"
        '
        'btnrptBoatDayByDayTotal
        '
        Me.btnrptBoatDayByDayTotal.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance57.ForeColor = System.Drawing.Color.Black
        Me.btnrptBoatDayByDayTotal.Appearance = Appearance57
        Me.btnrptBoatDayByDayTotal.Location = New System.Drawing.Point(563, 225)
        Me.btnrptBoatDayByDayTotal.Name = "btnrptBoatDayByDayTotal"
        Me.btnrptBoatDayByDayTotal.Size = New System.Drawing.Size(50, 40)
        Me.btnrptBoatDayByDayTotal.TabIndex = 58
        Me.btnrptBoatDayByDayTotal.Text = "Totals"
        '
        'btnrptSheetsBoatSpeciesTotal
        '
        Me.btnrptSheetsBoatSpeciesTotal.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance58.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsBoatSpeciesTotal.Appearance = Appearance58
        Me.btnrptSheetsBoatSpeciesTotal.Location = New System.Drawing.Point(563, 88)
        Me.btnrptSheetsBoatSpeciesTotal.Name = "btnrptSheetsBoatSpeciesTotal"
        Me.btnrptSheetsBoatSpeciesTotal.Size = New System.Drawing.Size(50, 40)
        Me.btnrptSheetsBoatSpeciesTotal.TabIndex = 58
        Me.btnrptSheetsBoatSpeciesTotal.Text = "Totals"
        '
        'btnrptBoatDayByDay
        '
        Me.btnrptBoatDayByDay.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance59.ForeColor = System.Drawing.Color.Black
        Me.btnrptBoatDayByDay.Appearance = Appearance59
        Me.btnrptBoatDayByDay.Location = New System.Drawing.Point(413, 225)
        Me.btnrptBoatDayByDay.Name = "btnrptBoatDayByDay"
        Me.btnrptBoatDayByDay.Size = New System.Drawing.Size(144, 40)
        Me.btnrptBoatDayByDay.TabIndex = 56
        Me.btnrptBoatDayByDay.Text = "Date Range Boat Report Day by Day"
        '
        'btnrptSheetsBoatDtlSpecies
        '
        Me.btnrptSheetsBoatDtlSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance60.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsBoatDtlSpecies.Appearance = Appearance60
        Me.btnrptSheetsBoatDtlSpecies.Location = New System.Drawing.Point(413, 180)
        Me.btnrptSheetsBoatDtlSpecies.Name = "btnrptSheetsBoatDtlSpecies"
        Me.btnrptSheetsBoatDtlSpecies.Size = New System.Drawing.Size(144, 40)
        Me.btnrptSheetsBoatDtlSpecies.TabIndex = 55
        Me.btnrptSheetsBoatDtlSpecies.Text = "Boat Report - Detailed - Species"
        '
        'btnrptSheetsBoatDtl
        '
        Me.btnrptSheetsBoatDtl.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance61.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsBoatDtl.Appearance = Appearance61
        Me.btnrptSheetsBoatDtl.Location = New System.Drawing.Point(413, 134)
        Me.btnrptSheetsBoatDtl.Name = "btnrptSheetsBoatDtl"
        Me.btnrptSheetsBoatDtl.Size = New System.Drawing.Size(144, 40)
        Me.btnrptSheetsBoatDtl.TabIndex = 54
        Me.btnrptSheetsBoatDtl.Text = "Boat Report - Detailed - Destination"
        '
        'btnrptSheetsBoatSpecies
        '
        Me.btnrptSheetsBoatSpecies.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance62.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsBoatSpecies.Appearance = Appearance62
        Me.btnrptSheetsBoatSpecies.Location = New System.Drawing.Point(413, 88)
        Me.btnrptSheetsBoatSpecies.Name = "btnrptSheetsBoatSpecies"
        Me.btnrptSheetsBoatSpecies.Size = New System.Drawing.Size(144, 40)
        Me.btnrptSheetsBoatSpecies.TabIndex = 53
        Me.btnrptSheetsBoatSpecies.Text = "Boat Report - Summerised - Species"
        '
        'btnrptSheetsBoat
        '
        Me.btnrptSheetsBoat.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance63.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsBoat.Appearance = Appearance63
        Me.btnrptSheetsBoat.Location = New System.Drawing.Point(413, 42)
        Me.btnrptSheetsBoat.Name = "btnrptSheetsBoat"
        Me.btnrptSheetsBoat.Size = New System.Drawing.Size(144, 40)
        Me.btnrptSheetsBoat.TabIndex = 52
        Me.btnrptSheetsBoat.Text = "Boat Report - Summerised - Destination"
        '
        'UltraLabel9
        '
        Me.UltraLabel9.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance64.TextHAlignAsString = "Center"
        Appearance64.TextVAlignAsString = "Middle"
        Me.UltraLabel9.Appearance = Appearance64
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(413, 19)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(181, 17)
        Me.UltraLabel9.TabIndex = 47
        Me.UltraLabel9.Text = "Boats"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnrptSheetsDestinationPercentage)
        Me.GroupBox3.Controls.Add(Me.btnrptSheetsDestinationSummerised)
        Me.GroupBox3.Controls.Add(Me.btnrptSheetsDestination)
        Me.GroupBox3.Controls.Add(Me.UltraLabel7)
        Me.GroupBox3.Controls.Add(Me.lblReports)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(203, 296)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        '
        'btnrptSheetsDestinationPercentage
        '
        Me.btnrptSheetsDestinationPercentage.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance65.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsDestinationPercentage.Appearance = Appearance65
        Me.btnrptSheetsDestinationPercentage.Location = New System.Drawing.Point(5, 134)
        Me.btnrptSheetsDestinationPercentage.Name = "btnrptSheetsDestinationPercentage"
        Me.btnrptSheetsDestinationPercentage.Size = New System.Drawing.Size(191, 40)
        Me.btnrptSheetsDestinationPercentage.TabIndex = 47
        Me.btnrptSheetsDestinationPercentage.Text = "Destination Percentage Report  - Summerised"
        '
        'btnrptSheetsDestinationSummerised
        '
        Me.btnrptSheetsDestinationSummerised.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance66.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsDestinationSummerised.Appearance = Appearance66
        Me.btnrptSheetsDestinationSummerised.Location = New System.Drawing.Point(5, 88)
        Me.btnrptSheetsDestinationSummerised.Name = "btnrptSheetsDestinationSummerised"
        Me.btnrptSheetsDestinationSummerised.Size = New System.Drawing.Size(191, 40)
        Me.btnrptSheetsDestinationSummerised.TabIndex = 46
        Me.btnrptSheetsDestinationSummerised.Text = "Destination Report - Summerised"
        '
        'btnrptSheetsDestination
        '
        Me.btnrptSheetsDestination.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance67.ForeColor = System.Drawing.Color.Black
        Me.btnrptSheetsDestination.Appearance = Appearance67
        Me.btnrptSheetsDestination.Location = New System.Drawing.Point(5, 42)
        Me.btnrptSheetsDestination.Name = "btnrptSheetsDestination"
        Me.btnrptSheetsDestination.Size = New System.Drawing.Size(191, 40)
        Me.btnrptSheetsDestination.TabIndex = 45
        Me.btnrptSheetsDestination.Text = "Destination Report"
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance45.TextHAlignAsString = "Center"
        Appearance45.TextVAlignAsString = "Middle"
        Me.UltraLabel7.Appearance = Appearance45
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(6, 19)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(190, 17)
        Me.UltraLabel7.TabIndex = 45
        Me.UltraLabel7.Text = "Destinations"
        '
        'lblReports
        '
        Me.lblReports.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblReports.AutoSize = True
        Me.lblReports.BackColor = System.Drawing.Color.Teal
        Me.lblReports.Location = New System.Drawing.Point(15, 0)
        Me.lblReports.Name = "lblReports"
        Me.lblReports.Size = New System.Drawing.Size(44, 13)
        Me.lblReports.TabIndex = 0
        Me.lblReports.Text = "Reports"
        '
        'UltraLabel12
        '
        Me.UltraLabel12.Anchor = System.Windows.Forms.AnchorStyles.None
        Appearance37.ForeColor = System.Drawing.Color.White
        Appearance37.TextVAlignAsString = "Middle"
        Me.UltraLabel12.Appearance = Appearance37
        Me.UltraLabel12.Font = New System.Drawing.Font("Arial", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(12, 12)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(237, 40)
        Me.UltraLabel12.TabIndex = 45
        Me.UltraLabel12.Text = "Reports Form"
        '
        'frmReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(796, 661)
        Me.Controls.Add(Me.UltraLabel12)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnMemo)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reports Form"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnClose As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnMemo As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox1 As Global.System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As Global.System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As Global.System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As Global.System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel1 As Global.Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Global.Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Global.Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Global.Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Global.Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Global.Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtEndDate As Global.System.Windows.Forms.TextBox
    Friend WithEvents txtStartDate As Global.System.Windows.Forms.TextBox
    Friend WithEvents txtDestinations As Global.System.Windows.Forms.TextBox
    Friend WithEvents txtBoats As Global.System.Windows.Forms.TextBox
    Friend WithEvents txtSheets As Global.System.Windows.Forms.TextBox
    Friend WithEvents btnDateRange As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnViewBoats As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnViewDestinations As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblReports As Global.System.Windows.Forms.Label
    Friend WithEvents UltraLabel9 As Global.Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel8 As Global.Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Global.Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnrptSheetsDestination As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsDestinationSummerised As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsDestinationPercentage As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsDetailed As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsSum As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptDPISheets As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptProduction As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsBoat As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsBoatDtl As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsBoatSpecies As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptBoatDayByDay As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsBoatDtlSpecies As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptExportMapping As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptBoatCatchAll As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptBoatCatch As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsBoatTotal As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptBoatDayByDayTotal As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnrptSheetsBoatSpeciesTotal As Global.Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel12 As Global.Infragistics.Win.Misc.UltraLabel
End Class
