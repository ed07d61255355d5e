Imports CrystalDecisions.CrystalReports.Engine
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' frmReports' destination, sheet and boat reports and its way-points export, and
''' frmStockValueReport's price list and stock value reports, each through the form's own buttons:
''' the filter boxes, the queries, mdlReports' shaping and the report viewer (the Crystal Reports
''' stand-in holds the report it shows).
''' </summary>
<Collection("Database")>
Public Class ReportsTests
    Implements IDisposable

    ''' <summary>
    ''' Both ArrangeSheet and AddBin parse this with "dd/MM/yyyy" in the invariant culture. The same
    ''' text is typed into the date boxes and is expected back unchanged in the report parameters
    ''' and in the exported file's date cell.
    ''' </summary>
    Private Const SHEET_DATE As String = "17/03/2031"   ' a Monday; the day is past 12, so a month-first reading fails

    ''' <summary>
    ''' This is the shared database of the "Database" collection. Every row is written through its
    ''' Execute and read back through its Scalar.
    ''' </summary>
    Private ReadOnly m_fixture As DatabaseFixture
    ''' <summary>
    ''' These are eight hex characters of a new GUID, added to every name this test inserts. AddRow
    ''' can then find its own row by name, and the asserts can pick this test's rows out of reports
    ''' that also hold other data. xUnit builds a new instance for each test, so each test gets its
    ''' own tag.
    ''' </summary>
    Private ReadOnly m_strTag As String = Guid.NewGuid().ToString("N").Substring(0, 8)

    ' One sheet on SHEET_DATE for destination m_intDestination: bin 1 holds one line of boat 1,
    ' bin 2 is a mixed bin with a line of boat 1 (species 1) and one of boat 2 (species 2). Boat 1
    ' has a trip on the sheet with one way point.
    Private m_intSheetID As Integer
    ''' <summary>
    ''' These keys are set only by ArrangeSheet, and stay zero in the stock value tests that never
    ''' call it. AddBin reads m_intSheetID, m_intDestination and m_intProduct, so they must be set
    ''' before any bin is added.
    ''' </summary>
    Private m_intDestination As Integer
    Private m_intSpecies1 As Integer
    Private m_intSpecies2 As Integer
    Private m_intProduct As Integer
    Private m_intBoat1 As Integer
    Private m_intBoat2 As Integer
    Private m_intBin1 As Integer
    Private m_intBin2 As Integer

    ''' <summary>
    ''' xUnit passes in the collection's fixture, so every test in the collection uses one database.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
    End Sub

    ''' <summary>
    ''' This runs after each test, pass or fail, so a failed assert cannot leave a report form or
    ''' viewer open for the next test. ToList takes a copy first because disposing a form removes it
    ''' from OpenForms while the loop is still enumerating.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf frm Is frmReports OrElse TypeOf frm Is frmReportViewer OrElse TypeOf frm Is frmStockValueReport Then frm.Dispose()
        Next
    End Sub

#Region "Arranging"

    ''' <summary>
    ''' The name goes in as a parameter, but the other columns and values are spliced in as literal
    ''' SQL text. The key is read back by looking up that name, so the name must be unique in the
    ''' table; the tag in every name gives that.
    ''' </summary>
    Private Function AddRow(strTable As String, strKey As String, strNameColumn As String, strName As String, strColumns As String, strValues As String) As Integer
        m_fixture.Execute("INSERT INTO " & strTable & " (" & strNameColumn & ", " & strColumns & ") VALUES (@Name, " & strValues & ")", New SqlParameter("@Name", strName))
        Return CInt(m_fixture.Scalar("SELECT " & strKey & " FROM " & strTable & " WHERE " & strNameColumn & " = @Name", New SqlParameter("@Name", strName)))
    End Function

    ''' <summary>
    ''' Each bin gets a fresh GUID note so it can be found again after the insert. BinDate and
    ''' BinTime both get SHEET_DATE at 10:00, and the weight is also written as the accurate weight.
    ''' </summary>
    Private Function AddBin(intBoat As Integer, intSpecies As Integer, blnMix As Boolean, sngWeight As Single, intCount As Integer) As Integer
        Dim strNote As String = "report-bin-" & Guid.NewGuid().ToString("N")
        Dim dtBinDate As Date = Date.ParseExact(SHEET_DATE, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture).AddHours(10)
        m_fixture.Execute("INSERT INTO tblBin (BinSheetID, BinDate, BinTime, BinDestinationID, BinBoatID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinTemperature, BinAccurateWeight, BinMix, BinSplit, BoxSerialNo, BinMark, BinGradeMaxWeight, BinGradeMinWeight, BinGraderBay, BinPalletID, BinPalletIDPart, BinNote, BinNewWeight) " &
                          "VALUES (@Sheet, @Date, @Date, @Destination, @Boat, @Species, @Product, @Weight, @Count, 2, @Weight, @Mix, 0, '', 0, 2.5, 1.5, 0, 0, '', @Note, '')",
                          New SqlParameter("@Sheet", m_intSheetID), New SqlParameter("@Date", dtBinDate), New SqlParameter("@Destination", m_intDestination),
                          New SqlParameter("@Boat", intBoat), New SqlParameter("@Species", intSpecies), New SqlParameter("@Product", m_intProduct),
                          New SqlParameter("@Weight", sngWeight), New SqlParameter("@Count", intCount), New SqlParameter("@Mix", blnMix), New SqlParameter("@Note", strNote))
        ' The note is unique to this bin, so this lookup returns the key just created.
        Dim intBinID As Integer = CInt(m_fixture.Scalar("SELECT BinID FROM tblBin WHERE BinNote = @Note", New SqlParameter("@Note", strNote)))
        ' The serial is built from the key, which exists only after the insert, so it is set by a
        ' second statement. For example, bin 57 gets "E57". Tests sort serials by length and then
        ' by text so that "E9" comes before "E10".
        m_fixture.Execute("UPDATE tblBin SET BoxSerialNo = @Serial WHERE BinID = @ID", New SqlParameter("@Serial", "E" & intBinID), New SqlParameter("@ID", intBinID))
        Return intBinID
    End Function

    ''' <summary>
    ''' A line is tied to its bin by BinDetailsID, which is set to the bin's key. Its date is the
    ''' current time, not the sheet date.
    ''' </summary>
    Private Sub AddBinLine(intBinID As Integer, intBoat As Integer, intSpecies As Integer, sngWeight As Single, intCount As Integer)
        m_fixture.Execute("INSERT INTO tblBinDetails (BinDetailsID, BinDetailsBoatID, BinDetailsFishSpeciesID, BinDetailsBoatCount, BinDetailsBoatWeight, BinDetailsDate) VALUES (@ID, @Boat, @Species, @Count, @Weight, @Date)",
                          New SqlParameter("@ID", intBinID), New SqlParameter("@Boat", intBoat), New SqlParameter("@Species", intSpecies),
                          New SqlParameter("@Count", intCount), New SqlParameter("@Weight", sngWeight), New SqlParameter("@Date", Date.Now))
    End Sub

    ''' <summary>
    ''' Resulting totals: bin 1 and bin 2 weigh 20 kg each, 40 kg in all. Their lines weigh 20 + 8 +
    ''' 12 = 40 kg. Boat 1's lines weigh 20 + 8 = 28 kg, which is also the Snapper total, and Bream
    ''' has 12 kg. The asserts below rely on these numbers.
    ''' </summary>
    Private Sub ArrangeSheet()
        Dim intEmployee As Integer = AddRow("tblEmployees", "EmployeeID", "UserName", "reports-" & m_strTag, "FirstName, LastName, Master, Logged", "'Report', 'Clerk', 0, 0")
        m_intDestination = AddRow("tblDestination", "DestinationID", "DestinationName", "Export " & m_strTag, "DestinationLocal, DestinationStock, DestinationWeightResolution", "0, 1, 1")
        m_intSpecies1 = AddRow("tblFishSpecies", "FishSpeciesID", "FishSpeciesCommonName", "Snapper " & m_strTag, "FishSpeciesName, FishSpeciesKg, FishSpeciesReject", "'Pagrus auratus', 1, 0")
        m_intSpecies2 = AddRow("tblFishSpecies", "FishSpeciesID", "FishSpeciesCommonName", "Bream " & m_strTag, "FishSpeciesName, FishSpeciesKg, FishSpeciesReject", "'Acanthopagrus', 0, 0")
        m_intProduct = AddRow("tblProduct", "ProductID", "ProductDescription", "Whole " & m_strTag, "ProductFrozen", "0")
        m_intBoat1 = AddRow("tblBoat", "BoatID", "BoatName", "Ocean Star " & m_strTag, "BoatLicenseNo, BoatReal", "'L1', 1")
        m_intBoat2 = AddRow("tblBoat", "BoatID", "BoatName", "Sea Spray " & m_strTag, "BoatLicenseNo, BoatReal", "'L2', 1")
        m_fixture.Execute("INSERT INTO tblSheets (SheetDate, SheetEmployeeID, SheetSnapshot, SheetDailyStaff) VALUES (@Date, @Employee, 0, 0)",
                          New SqlParameter("@Date", Date.ParseExact(SHEET_DATE, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)), New SqlParameter("@Employee", intEmployee))
        ' The employee was just created, so this employee has exactly one sheet, and MAX returns
        ' its key.
        m_intSheetID = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets WHERE SheetEmployeeID = @Employee", New SqlParameter("@Employee", intEmployee)))

        ' The sheet key must already be set here, because AddBin writes m_intSheetID into each
        ' bin.
        m_intBin1 = AddBin(m_intBoat1, m_intSpecies1, False, 20.0F, 10)
        AddBinLine(m_intBin1, m_intBoat1, m_intSpecies1, 20.0F, 10)
        ' The mixed bin's total of 20 kg equals its two lines, 8 + 12. Its own boat and species
        ' are those of boat 1.
        m_intBin2 = AddBin(m_intBoat1, m_intSpecies1, True, 20.0F, 10)
        AddBinLine(m_intBin2, m_intBoat1, m_intSpecies1, 8.0F, 4)
        AddBinLine(m_intBin2, m_intBoat2, m_intSpecies2, 12.0F, 6)

        ' Only boat 1 gets a trip, so the catch reports and the export each find one line for this
        ' test's boats.
        m_fixture.Execute("INSERT INTO tblBoatTrip (fldBoatTripSheetID, fldBoatTripBoatID, fldBoatTripNoPots, fldBoatTripMoonPhase, fldBoatTripTemp) VALUES (@Sheet, @Boat, 30, 0.5, 18)",
                          New SqlParameter("@Sheet", m_intSheetID), New SqlParameter("@Boat", m_intBoat1))
        ' The export test expects these coordinates as "45.50000" and "153.08330", so the export
        ' converts them rather than copying them. Depth 150 and baskets 7 come out unchanged.
        m_fixture.Execute("INSERT INTO tblBoatTripLine (fldBoatTripSheetID, fldBoatTripBoatID, fldBoatTripLineNo, fldBoatTripLinePots, fldBoatTripLineLAT, fldBoatTripLineLON, fldBoatTripLineDepth, fldBoatTripLineBaskets) VALUES (@Sheet, @Boat, 1, 30, 45.3, 153.05, 150, 7)",
                          New SqlParameter("@Sheet", m_intSheetID), New SqlParameter("@Boat", m_intBoat1))
    End Sub

    ''' <summary>frmReports as frmMain opens it, with the filter boxes filled as a user does.</summary>
    Private Function OpenReports(strSheets As String, strBoats As String, strStart As String, strEnd As String) As frmReports
        Dim frm As New frmReports
        ' DoEvents lets the form finish loading and showing before the boxes are filled, as when a
        ' user types into an open form. The destinations box is left as loaded; tests set it
        ' directly where they need it.
        frm.Show()
        Application.DoEvents()
        frm.txtSheets.Text = strSheets
        frm.txtBoats.Text = strBoats
        frm.txtStartDate.Text = strStart
        frm.txtEndDate.Text = strEnd
        Return frm
    End Function

    ''' <summary>
    ''' Clicks a report button and returns the report the viewer shows once it is open, closing the
    ''' viewer. A message box (the handlers' error path) is answered and fails the test.
    ''' </summary>
    Private Function ShowReport(btnReport As Control) As ReportDocument
        ' rdShown is captured by the tick handler, and only the first visible viewer is recorded.
        Dim rdShown As ReportDocument = Nothing
        ' DialogAnswerer answers each message box with OK and keeps its text. A WinForms timer
        ' ticks on the UI thread only while messages are pumped, so the ticks run inside whatever
        ' loop the click handler runs while the viewer is open.
        Using answers As New DialogAnswerer(DialogResult.OK), tmrWatch As New Timer With {.Interval = 50}
            AddHandler tmrWatch.Tick,
                Sub()
                    For Each frmViewer As frmReportViewer In Application.OpenForms.OfType(Of frmReportViewer)().ToList()
                        ' The Is Nothing check keeps the first report seen. A later viewer from
                        ' the same click is left alone.
                        If frmViewer.Visible AndAlso rdShown Is Nothing Then
                            rdShown = DirectCast(frmViewer.crvReport.ReportSource, ReportDocument)
                            ' Closing the viewer lets the click handler return, so PerformClick
                            ' below does not block.
                            frmViewer.Close()
                        End If
                    Next
                End Sub
            tmrWatch.Start()
            DirectCast(btnReport, IButtonControl).PerformClick()
            ' Any message box means a handler hit its error path, so one recorded text fails the
            ' test.
            Assert.Empty(answers.Texts)
        End Using
        ' If no viewer ever became visible while messages were pumped, the report is still Nothing
        ' and the test fails here.
        Assert.NotNull(rdShown)
        Return rdShown
    End Function

    Private Shared Function Rows(rdReport As ReportDocument) As DataRowView()
        ' A main report's data is expected to be a DataView; any other source makes the cast
        ' throw.
        Return DirectCast(rdReport.DataSource, DataView).Cast(Of DataRowView)().ToArray()
    End Function

    Private Shared Function SubreportRows(rdReport As ReportDocument, strName As String) As DataRow()
        ' A subreport's data is expected to be a DataSet, and only its first table is read.
        Return DirectCast(rdReport.Subreports(strName).DataSource, DataSet).Tables(0).Rows.Cast(Of DataRow)().ToArray()
    End Function

    Private Shared Function Parameters(rdReport As ReportDocument) As String()
        ' Each parameter becomes "Name=value" in the report's own order. CStr turns an empty or
        ' Nothing value into "", which gives entries such as "StartDate=".
        Return rdReport.ParameterFields.Select(Function(p) p.Name & "=" & CStr(p.CurrentValue)).ToArray()
    End Function

    Private Shared Function Sum(avRows As IEnumerable(Of Object), strColumn As String) As Double
        ' This takes both DataRowView (main reports) and DataRow (subreports), so one helper
        ' totals either. A DBNull in the column makes CDbl throw.
        Return avRows.Sum(Function(r) CDbl(If(TypeOf r Is DataRowView, DirectCast(r, DataRowView)(strColumn), DirectCast(r, DataRow)(strColumn))))
    End Function

#End Region

    <Fact>
    Public Sub DestinationReportsShowTheBinsOfTheSheetWithTheirMixAndSpecies()
        ' Only the sheet box is filled, so the date parameters below stay empty.
        ArrangeSheet()
        Using frm As frmReports = OpenReports(CStr(m_intSheetID), "", "", "")

            Dim rdDestination As ReportDocument = ShowReport(frm.btnrptSheetsDestination)
            ' Only this report is checked by full path; the others are checked by Name.
            Assert.Equal(Path.Combine(Settings.ReportPath, "rptDestination.rpt"), rdDestination.FileName)
            ' Both bins of the sheet appear, each once, and are sorted so the order does not
            ' depend on the keys.
            Assert.Equal({"E" & m_intBin1, "E" & m_intBin2}, Rows(rdDestination).Select(Function(r) CStr(r("BoxSerialNo"))).OrderBy(Function(s) s.Length).ThenBy(Function(s) s).ToArray())
            Assert.All(Rows(rdDestination), Sub(r) Assert.Equal("Export " & m_strTag, r("DestinationName")))
            ' The mix subreport holds the lines of the mixed bin only; the species subreport every line by species
            Dim adrMix() As DataRow = SubreportRows(rdDestination, "rptDestinationMix.rpt")
            ' The mix subreport has one row for each line of bin 2, and no row for bin 1.
            Assert.Equal({"E" & m_intBin2, "E" & m_intBin2}, adrMix.Select(Function(r) CStr(r("BoxSerialNo"))).ToArray())
            ' Two rows totalling 20 means this column holds each line's weight, 8 + 12. If it held
            ' the bin total it would read 20 on each row, giving 40.
            Assert.Equal(20.0, Sum(adrMix, "BinTotalWeight"), 3)
            Dim adrSpecies() As DataRow = SubreportRows(rdDestination, "rptDestinationSpecies.rpt")
            ' Snapper lines are bin 1's 20 kg plus the mixed bin's 8 kg.
            Assert.Equal(28.0, Sum(adrSpecies.Where(Function(r) CStr(r("FishSpeciesCommonName")) = "Snapper " & m_strTag), "BinDetailsBoatWeight"), 3)
            Assert.Equal(12.0, Sum(adrSpecies.Where(Function(r) CStr(r("FishSpeciesCommonName")) = "Bream " & m_strTag), "BinDetailsBoatWeight"), 3)
            Assert.Equal({"Sheets=" & m_intSheetID, "StartDate=", "EndDate="}, Parameters(rdDestination))

            Dim rdSummary As ReportDocument = ShowReport(frm.btnrptSheetsDestinationSummerised)
            Assert.Equal("rptDestinationSummary.rpt", rdSummary.Name)
            ' The summary totals the two bins, 20 + 20.
            Assert.Equal(40.0, Sum(Rows(rdSummary), "BinTotalWeight"), 3)
            Assert.Equal(2, SubreportRows(rdSummary, "rptDestinationMix.rpt").Length)

            ' The percentage report asks for the number of bins first
            Dim rdPercentage As ReportDocument
            ' This timer runs alongside the one in ShowReport. It answers the input form that the
            ' button opens before the viewer appears.
            Using tmrInput As New Timer With {.Interval = 50}
                AddHandler tmrInput.Tick,
                    Sub()
                        For Each frmInput As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Text = "Percentage bins calculation").ToList()
                            ' Single requires the input form to have exactly one text box. The
                            ' value 4 comes back as the BinsReq parameter.
                            frmInput.Controls.OfType(Of TextBox)().Single().Text = "4"
                            frmInput.AcceptButton.PerformClick()
                        Next
                    End Sub
                tmrInput.Start()
                rdPercentage = ShowReport(frm.btnrptSheetsDestinationPercentage)
            End Using
            Assert.Equal("rptDestinationPercentage.rpt", rdPercentage.Name)
            ' There is one row for each bin of the sheet.
            Assert.Equal(2, Rows(rdPercentage).Length)
            ' The mixed bin's lines reach the percentage mix subreport
            Dim adrPercentageMix() As DataRow = SubreportRows(rdPercentage, "rptDestinationPercentageMix.rpt")
            Assert.Equal({"Bream " & m_strTag, "Snapper " & m_strTag}, adrPercentageMix.Select(Function(r) CStr(r("FishSpeciesCommonName"))).OrderBy(Function(s) s).ToArray())
            Assert.Equal({"Sheets=" & m_intSheetID, "StartDate=", "EndDate=", "BinsReq=4"}, Parameters(rdPercentage))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SheetReportsShowTheLinesOfTheSheetsAndDatesEntered()
        ArrangeSheet()
        Using frm As frmReports = OpenReports(CStr(m_intSheetID), "", SHEET_DATE, SHEET_DATE)

            Dim rdSheets As ReportDocument = ShowReport(frm.btnrptSheetsDetailed)
            Assert.Equal("rptSheets.rpt", rdSheets.Name)
            ' There is one row for each line of the sheet: bin 1's line and the mixed bin's two
            ' lines.
            Assert.Equal(3, Rows(rdSheets).Length)
            Assert.All(Rows(rdSheets), Sub(r) Assert.Equal("Clerk", r("LastName")))
            ' The lines weigh 20 + 8 + 12 = 40 kg.
            Assert.Equal(40.0, Sum(Rows(rdSheets), "BinDetailsBoatWeight"), 3)
            ' The subreport counts the bins of the sheet per destination, date and boat
            Dim drSubreport As DataRow = SubreportRows(rdSheets, "rptSheetsSubreport.rpt").Single()
            ' Both bins share destination, date and boat 1, so they fall into one group: a count
            ' of 2 and 20 + 20 kg.
            Assert.Equal(2, CInt(drSubreport("CountOfBinID")))
            Assert.Equal(40.0, CDbl(drSubreport("SumOfBinTotalWeight")), 3)
            ' These reports add a Boats parameter after the dates. It is empty because no boat was
            ' entered.
            Assert.Equal({"Sheets=" & m_intSheetID, "StartDate=" & SHEET_DATE, "EndDate=" & SHEET_DATE, "Boats="}, Parameters(rdSheets))

            ' These three reports read the same three lines, so one loop checks them all.
            For Each btnReport As Control In {frm.btnrptSheetsSum, frm.btnrptProduction, frm.btnrptDPISheets}
                Dim rdReport As ReportDocument = ShowReport(btnReport)
                Assert.Equal(3, Rows(rdReport).Length)
                Assert.Equal({"Bream " & m_strTag, "Snapper " & m_strTag, "Snapper " & m_strTag}, Rows(rdReport).Select(Function(r) CStr(r("FishSpeciesCommonName"))).OrderBy(Function(s) s).ToArray())
                Assert.Equal({"Sheets=" & m_intSheetID, "StartDate=" & SHEET_DATE, "EndDate=" & SHEET_DATE, "Boats="}, Parameters(rdReport))
            Next
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BoatReportsShowOnlyTheLinesOfTheBoatEntered()
        ArrangeSheet()
        ' The boat box now narrows every report to boat 1's lines.
        Using frm As frmReports = OpenReports(CStr(m_intSheetID), CStr(m_intBoat1), SHEET_DATE, SHEET_DATE)

            Dim dcReports As New Dictionary(Of String, Control) From {
                {"rptBoat.rpt", frm.btnrptSheetsBoat}, {"rptBoatSpecies.rpt", frm.btnrptSheetsBoatSpecies},
                {"rptBoatDetailed.rpt", frm.btnrptSheetsBoatDtl}, {"rptBoatDetailedSpecies.rpt", frm.btnrptSheetsBoatDtlSpecies},
                {"rptBoatTotal.rpt", frm.btnrptSheetsBoatTotal}, {"rptBoatSpeciesTotal.rpt", frm.btnrptSheetsBoatSpeciesTotal},
                {"rptBoatDayByDay.rpt", frm.btnrptBoatDayByDay}, {"rptBoatDayByDayTotal.rpt", frm.btnrptBoatDayByDayTotal}}
            For Each kvpReport As KeyValuePair(Of String, Control) In dcReports
                Dim rdReport As ReportDocument = ShowReport(kvpReport.Value)
                Assert.Equal(kvpReport.Key, rdReport.Name)
                ' Boat 1's line of each bin; boat 2's line of the mixed bin is left out
                Assert.Equal(2, Rows(rdReport).Length)
                ' Boat 1's lines weigh 20 kg in bin 1 plus 8 kg in bin 2.
                Assert.Equal(28.0, Sum(Rows(rdReport), "BinDetailsBoatWeight"), 3)
                Dim astrExpected() As String = {"Sheets=" & m_intSheetID, "StartDate=" & SHEET_DATE, "EndDate=" & SHEET_DATE, "Boats=" & m_intBoat1}
                ' The day-by-day report also gets the working days of the date range
                If kvpReport.Key = "rptBoatDayByDay.rpt" Then astrExpected = astrExpected.Concat({"FishingDays=1"}).ToArray()
                Assert.Equal(astrExpected, Parameters(rdReport))
            Next

            ' The catch reports read the boat's trip on the sheets of the date range
            For Each btnReport As Control In {frm.btnrptBoatCatch, frm.btnrptBoatCatchAll}
                Dim rdReport As ReportDocument = ShowReport(btnReport)
                ' Boat 1 has one trip line on this sheet, so there is one row.
                Dim drvTrip As DataRowView = Rows(rdReport).Single()
                Assert.Equal("Ocean Star " & m_strTag, drvTrip("BoatName"))
                Assert.Equal(7, CInt(drvTrip("fldBoatTripLineBaskets")))
                ' These reports take only the dates and the day count, with no sheet or boat
                ' parameter.
                Assert.Equal({"StartDate=" & SHEET_DATE, "EndDate=" & SHEET_DATE, "FishingDays=1"}, Parameters(rdReport))
            Next
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WayPointsExportWritesTheTripLinesOfTheDateRangeToAnXlsFile()
        ArrangeSheet()
        ' The file name carries the start and end dates with dashes in place of slashes. It must
        ' match the name the export reports.
        Dim strFile As String = "C:\SMS Map Data\Boats Way Points 17-03-2031 Till 17-03-2031.xls"
        ' Only the date range is entered. The message box naming the file is answered with OK and
        ' its text is kept.
        Using frm As frmReports = OpenReports("", "", SHEET_DATE, SHEET_DATE), answers As New DialogAnswerer(DialogResult.OK)

            frm.btnrptExportMapping.PerformClick()

            Assert.Equal({"Boat Catch Map Data Exported To The Following File: " & vbCrLf & vbCrLf & strFile}, answers.Texts)
            frm.Close()
        End Using
        ' The file is read only after the form is closed.
        Using fs As New FileStream(strFile, FileMode.Open, FileAccess.Read)
            Dim wsRead As NPOI.SS.UserModel.ISheet = New NPOI.HSSF.UserModel.HSSFWorkbook(fs).GetSheet("WayPoints")
            ' Reading starts at row 1, skipping row 0. This test's row is picked by boat name,
            ' since the range may hold other lines. Single also requires every row to have a text
            ' cell 1.
            Dim rowRead As NPOI.SS.UserModel.IRow = Enumerable.Range(1, wsRead.LastRowNum).Select(Function(i) wsRead.GetRow(i)).Single(Function(r) r.GetCell(1).StringCellValue = "Ocean Star " & m_strTag)
            ' Cell 0 joins sheet key, boat key and line number 1 with no separator. For example,
            ' sheet 12 and boat 5 give "1251".
            Assert.Equal(m_intSheetID & "" & m_intBoat1 & "1", rowRead.GetCell(0).StringCellValue)
            Assert.Equal("45.50000", rowRead.GetCell(2).StringCellValue)
            Assert.Equal("153.08330", rowRead.GetCell(3).StringCellValue)
            Assert.Equal(SHEET_DATE, rowRead.GetCell(4).StringCellValue)
            ' Depth and baskets are written as numbers; the other cells checked are text.
            Assert.Equal(150.0, rowRead.GetCell(5).NumericCellValue)
            Assert.Equal(7.0, rowRead.GetCell(6).NumericCellValue)
        End Using
    End Sub

    <Fact>
    Public Sub FilterOfNothingEnteredReportsEverySheetABoatOrDestinationAloneItsBinsAndRangesWithDatesOnlyTheRanges()
        ArrangeSheet()
        ' Nothing entered: no filter, so every sheet's bins are reported
        Using frm As frmReports = OpenReports("", "", "", "")
            Dim rdAll As ReportDocument = ShowReport(frm.btnrptSheetsDestination)
            ' With no filter, other sheets' bins also appear, so only this destination's two bins
            ' are counted.
            Assert.Equal(2, Rows(rdAll).Count(Function(r) CStr(r("DestinationName")) = "Export " & m_strTag))
            Assert.Equal({"Sheets=", "StartDate=", "EndDate="}, Parameters(rdAll))
            ' The detailed report and its subreport too (the subreport's query had an empty HAVING)
            Dim rdSheets As ReportDocument = ShowReport(frm.btnrptSheetsDetailed)
            ' These are the three lines of this sheet, out of all the sheets reported.
            Assert.Equal(3, Rows(rdSheets).Count(Function(r) CInt(r("SheetID")) = m_intSheetID))
            ' The subreport now has one row per sheet, so this sheet's row is picked out by
            ' BinSheetID.
            Assert.Equal(2, CInt(SubreportRows(rdSheets, "rptSheetsSubreport.rpt").Single(Function(r) CInt(r("BinSheetID")) = m_intSheetID)("CountOfBinID")))
            frm.Close()
        End Using

        ' A boat or a destination alone opens the filter by itself (was "HAVING  And ...")
        Using frm As frmReports = OpenReports("", CStr(m_intBoat1), "", "")
            Dim rdBoat As ReportDocument = ShowReport(frm.btnrptSheetsDetailed)
            ' Boat 1 alone gives its 28 kg of lines.
            Assert.Equal(28.0, Sum(Rows(rdBoat), "BinDetailsBoatWeight"), 3)
            Assert.Equal(2, CInt(SubreportRows(rdBoat, "rptSheetsSubreport.rpt").Single()("CountOfBinID")))
            ' The boat box is cleared first, so the next report is filtered by the destination
            ' alone.
            frm.txtBoats.Text = ""
            frm.txtDestinations.Text = CStr(m_intDestination)
            Assert.Equal({"E" & m_intBin1, "E" & m_intBin2}, Rows(ShowReport(frm.btnrptSheetsDestination)).Select(Function(r) CStr(r("BoxSerialNo"))).OrderBy(Function(s) s.Length).ThenBy(Function(s) s).ToArray())
            frm.Close()
        End Using

        ' Two ranges each of sheets, boats and destinations, and a date range: all apply to every
        ' range, so the sheet on another day is left out
        Dim strNone As String = CStr(m_intSheetID + 1000)
        ' Ranges are written as "from-to" and separated by commas: sheets "S-S,N-N" and boats
        ' "N-N,B-B".
        Using frm As frmReports = OpenReports(m_intSheetID & "-" & m_intSheetID & "," & strNone & "-" & strNone, strNone & "-" & strNone & "," & m_intBoat1 & "-" & m_intBoat1, SHEET_DATE, SHEET_DATE)
            frm.txtDestinations.Text = strNone & "-" & strNone & "," & m_intDestination & "-" & m_intDestination
            Dim rdRange As ReportDocument = ShowReport(frm.btnrptSheetsSum)
            ' Boat 1's two lines remain; boat 2's Bream line is excluded by the boat ranges.
            Assert.Equal(2, Rows(rdRange).Length)
            Assert.All(Rows(rdRange), Sub(r) Assert.Equal(m_intSheetID, CInt(r("SheetID"))))
            ' The same ranges with the next two days leave nothing, so the dates apply to every
            ' range.
            frm.txtStartDate.Text = "18/03/2031"
            frm.txtEndDate.Text = "19/03/2031"
            Assert.Empty(Rows(ShowReport(frm.btnrptSheetsSum)))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub StockValueTakesThePriceOfThePalletsOwnDestination()
        ' Two destinations carry prices for the same species, product and size range. The pallet
        ' belongs to the first, so its rate must be 8.5, not 5.
        Dim intDestination As Integer = AddRow("tblDestination", "DestinationID", "DestinationName", "Stock " & m_strTag, "DestinationLocal, DestinationStock, DestinationWeightResolution", "0, 1, 1")
        Dim intOther As Integer = AddRow("tblDestination", "DestinationID", "DestinationName", "Other " & m_strTag, "DestinationLocal, DestinationStock, DestinationWeightResolution", "1, 1, 1")
        Dim intSpecies As Integer = AddRow("tblFishSpecies", "FishSpeciesID", "FishSpeciesCommonName", "Kingfish " & m_strTag, "FishSpeciesName, FishSpeciesKg, FishSpeciesReject", "'Seriola', 1, 0")
        Dim intProduct As Integer = AddRow("tblProduct", "ProductID", "ProductDescription", "Loin " & m_strTag, "ProductFrozen", "1")
        ' Pallets below are inserted with status 1, so that status row must exist. IDENTITY_INSERT
        ' lets it be given the key 1 explicitly.
        If CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblPalletStatus WHERE PalletStatus = 1")) = 0 Then
            m_fixture.Execute("SET IDENTITY_INSERT tblPalletStatus ON; INSERT INTO tblPalletStatus (PalletStatus, PalletstatusDescription) VALUES (1, 'In stock'); SET IDENTITY_INSERT tblPalletStatus OFF;")
        End If
        ' PalletID is given explicitly, one above the current maximum.
        Dim intPalletID As Integer = CInt(m_fixture.Scalar("SELECT MAX(PalletID) + 1 FROM tblPallets"))
        m_fixture.Execute("INSERT INTO tblPallets (PalletID, PalletDestinationID, PalletFishSpeciesID, PalletFishSpecies, PalletProductID, PalletMinWeight, PalletMaxWeight, PalletDate, PalletTime, PalletFinished, PalletStatus, PalletSelect) " &
                          "VALUES (@ID, @Destination, @Species, @List, @Product, 3, 5, @Now, @Now, 1, 1, 0)",
                          New SqlParameter("@ID", intPalletID), New SqlParameter("@Destination", intDestination), New SqlParameter("@Species", intSpecies),
                          New SqlParameter("@List", "," & intSpecies & ":3,"), New SqlParameter("@Product", intProduct), New SqlParameter("@Now", Date.Now))
        ' Three bins of 20 kg each are put on the pallet, with sheet 0.
        For intBin As Integer = 1 To 3
            m_fixture.Execute("INSERT INTO tblBin (BinSheetID, BinDate, BinDestinationID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinPalletID, BinNote) VALUES (0, @Now, @Destination, @Species, @Product, 20, 5, @Pallet, '')",
                              New SqlParameter("@Now", Date.Now), New SqlParameter("@Destination", intDestination), New SqlParameter("@Species", intSpecies),
                              New SqlParameter("@Product", intProduct), New SqlParameter("@Pallet", intPalletID))
        Next
        ' The same species, product and size range priced for two destinations
        For Each tplPrice As Tuple(Of Integer, Decimal) In {Tuple.Create(intDestination, 8.5D), Tuple.Create(intOther, 5D)}
            m_fixture.Execute("INSERT INTO tblPalletReport (fldPalletReportDestinationID, fldPalletReportSpeciesID, fldPalletReportProductID, fldPalletReportMinSize, fldPalletReportMaxSize, fldPalletReportBinCount, fldPalletReportBinKG, fldPalletReportCostPriceKG, fldPalletReportSellPriceKG) " &
                              "VALUES (@Destination, @Species, @Product, 3, 5, 3, 25, @Cost, 11)",
                              New SqlParameter("@Destination", tplPrice.Item1), New SqlParameter("@Species", intSpecies), New SqlParameter("@Product", intProduct), New SqlParameter("@Cost", tplPrice.Item2))
        Next

        Using frm As New frmStockValueReport, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            Dim drvPallet As DataRowView = Rows(ShowReport(frm.btnrptPalletStockValue)).Single(Function(r) CInt(r("PalletID")) = intPalletID)
            Assert.Equal(3, CInt(drvPallet("BinCount")))
            Assert.Equal(8.5D, CDec(drvPallet("PalletWeightRate")))
            ' The value is 3 bins × 25 kg from the price row × 8.50 = 637.50. The bins' own 20 kg
            ' is not used.
            Assert.Equal(637.5D, CDec(drvPallet("Value")))
            Assert.Empty(answers.Texts)
        End Using
        ' The price rows of this species are removed, so later runs do not find them.
        m_fixture.Execute("DELETE FROM tblPalletReport WHERE fldPalletReportSpeciesID = @Species", New SqlParameter("@Species", intSpecies))
    End Sub

    <Fact>
    Public Sub StockValueReportsPriceThePalletsFromThePriceListEditedInTheGrid()
        Dim intDestination As Integer = AddRow("tblDestination", "DestinationID", "DestinationName", "Stock " & m_strTag, "DestinationLocal, DestinationStock, DestinationWeightResolution", "0, 1, 1")
        Dim intSpecies As Integer = AddRow("tblFishSpecies", "FishSpeciesID", "FishSpeciesCommonName", "Trevally " & m_strTag, "FishSpeciesName, FishSpeciesKg, FishSpeciesReject", "'Caranx', 1, 0")
        Dim intProduct As Integer = AddRow("tblProduct", "ProductID", "ProductDescription", "Fillet " & m_strTag, "ProductFrozen", "1")
        If CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblPalletStatus WHERE PalletStatus = 1")) = 0 Then
            m_fixture.Execute("SET IDENTITY_INSERT tblPalletStatus ON; INSERT INTO tblPalletStatus (PalletStatus, PalletstatusDescription) VALUES (1, 'In stock'); SET IDENTITY_INSERT tblPalletStatus OFF;")
        End If
        Dim intPalletID As Integer = CInt(m_fixture.Scalar("SELECT MAX(PalletID) + 1 FROM tblPallets"))
        m_fixture.Execute("INSERT INTO tblPallets (PalletID, PalletDestinationID, PalletFishSpeciesID, PalletFishSpecies, PalletProductID, PalletMinWeight, PalletMaxWeight, PalletDate, PalletTime, PalletFinished, PalletStatus, PalletSelect) " &
                          "VALUES (@ID, @Destination, @Species, @List, @Product, 3, 5, @Now, @Now, 1, 1, 0)",
                          New SqlParameter("@ID", intPalletID), New SqlParameter("@Destination", intDestination), New SqlParameter("@Species", intSpecies),
                          New SqlParameter("@List", "," & intSpecies & ":3,"), New SqlParameter("@Product", intProduct), New SqlParameter("@Now", Date.Now))
        For intBin As Integer = 1 To 3
            m_fixture.Execute("INSERT INTO tblBin (BinSheetID, BinDate, BinDestinationID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinPalletID, BinNote) VALUES (0, @Now, @Destination, @Species, @Product, 20, 5, @Pallet, '')",
                              New SqlParameter("@Now", Date.Now), New SqlParameter("@Destination", intDestination), New SqlParameter("@Species", intSpecies),
                              New SqlParameter("@Product", intProduct), New SqlParameter("@Pallet", intPalletID))
        Next
        ' Each call builds a new parameter, because an ADO.NET SqlParameter can belong to only one
        ' parameter collection at a time.
        Dim spSpecies As New Func(Of SqlParameter)(Function() New SqlParameter("@Species", intSpecies))

        ' The price of the pallet's species, product and size range, added in the grid
        Using frm As New frmStockValueReport, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            ' The row is added through the grid's first band, as a user would add it.
            Dim rowNew As UltraGridRow = frm.ugPalletReportSubForm.DisplayLayout.Bands(0).AddNew()
            rowNew.Cells("fldPalletReportDestinationID").Value = intDestination
            rowNew.Cells("fldPalletReportProductID").Value = intProduct
            rowNew.Cells("fldPalletReportSpeciesID").Value = intSpecies
            rowNew.Cells("fldPalletReportMinSize").Value = 3
            rowNew.Cells("fldPalletReportMaxSize").Value = 5
            rowNew.Cells("fldPalletReportBinCount").Value = 3
            rowNew.Cells("fldPalletReportBinKG").Value = 25
            rowNew.Cells("fldPalletReportCostPriceKG").Value = 8.5D
            rowNew.Cells("fldPalletReportSellPriceKG").Value = 11D
            ' UpdateData commits the edited row to the grid's data source. DoEvents then lets any
            ' handler that saves it run before the database is checked.
            frm.ugPalletReportSubForm.UpdateData()
            Application.DoEvents()
            Assert.Equal(8.5D, CDec(m_fixture.Scalar("SELECT fldPalletReportCostPriceKG FROM tblPalletReport WHERE fldPalletReportSpeciesID = @Species", spSpecies())))

            ' A change to the row just added is saved to it
            rowNew.Cells("fldPalletReportSellPriceKG").Value = 12D
            ' The second commit must update the row that was just inserted, not add a new one. The
            ' count check at the end would find a duplicate.
            frm.ugPalletReportSubForm.UpdateData()
            Application.DoEvents()
            Assert.Equal(12D, CDec(m_fixture.Scalar("SELECT fldPalletReportSellPriceKG FROM tblPalletReport WHERE fldPalletReportSpeciesID = @Species", spSpecies())))

            ' At cost: 3 bins x 25 kg x 8.50 a kg
            Dim rdCost As ReportDocument = ShowReport(frm.btnrptPalletStockValue)
            Assert.Equal("rptPalletStockValue.rpt", rdCost.Name)
            Dim drvPallet As DataRowView = Rows(rdCost).Single(Function(r) CInt(r("PalletID")) = intPalletID)
            Assert.Equal(3, CInt(drvPallet("BinCount")))
            Assert.Equal(637.5D, CDec(drvPallet("Value")))
            Assert.Equal(8.5D, CDec(drvPallet("PalletWeightRate")))
            ' The pallet's weight is its bins' actual 3 × 20 kg. The value uses the price row's 25
            ' kg per bin.
            Assert.Equal(60.0, CDbl(drvPallet("PalletWeight")), 3)
            Assert.Equal("Trevally " & m_strTag, drvPallet("FishSpeciesCommonName"))
            ' The stock value report takes no parameters.
            Assert.Equal(0, rdCost.ParameterFields.Count)
            Assert.Empty(answers.Texts)
        End Using

        ' At sell price, from the form opened again; then the price is deleted
        Using frm As New frmStockValueReport, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            Dim rdSell As ReportDocument = ShowReport(frm.btnrptPlletStockValueSell)
            Assert.Equal("rptPalletStockValueSell.rpt", rdSell.Name)
            ' At the edited sell price: 3 bins × 25 kg × 12 = 900.
            Assert.Equal(900D, CDec(Rows(rdSell).Single(Function(r) CInt(r("PalletID")) = intPalletID)("Value")))
        End Using
        ' Any message box is answered with Yes. None is expected, as the check below shows.
        Using frm As New frmStockValueReport, answers As New DialogAnswerer(DialogResult.Yes)
            frm.Show()
            Application.DoEvents()
            Dim ugGrid As UltraGrid = frm.ugPalletReportSubForm
            ' The price row is found by species and made the active, selected row, because
            ' DeleteSelectedRows acts on the selection.
            ugGrid.ActiveRow = ugGrid.Rows.Single(Function(r) CInt(r.Cells("fldPalletReportSpeciesID").Value) = intSpecies)
            ugGrid.ActiveRow.Selected = True
            ugGrid.DeleteSelectedRows()
            Application.DoEvents()
            ' The row is gone from the table. This also removes the test's price row.
            Assert.Equal(0, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblPalletReport WHERE fldPalletReportSpeciesID = @Species", spSpecies())))
            Assert.Empty(answers.Texts)
        End Using
    End Sub

End Class
