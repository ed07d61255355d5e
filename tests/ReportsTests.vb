Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' frmReports' destination, sheet and boat reports and its way-points export, and
''' frmStockValueReport's price list and stock value reports, each through the form's own buttons:
''' the filter boxes, the queries, mdlReports' shaping and the report viewer (the Crystal Reports
''' stand-in holds the report it shows).
''' </summary>
<Collection("Database")>
Public Class ReportsTests
    Implements IDisposable

    Private Const SHEET_DATE As String = "17/03/2031"   ' a Monday; the day is past 12, so a month-first reading fails

    Private ReadOnly m_fixture As DatabaseFixture
    Private ReadOnly m_strTag As String = Guid.NewGuid().ToString("N").Substring(0, 8)

    ' One sheet on SHEET_DATE for destination m_intDestination: bin 1 holds one line of boat 1,
    ' bin 2 is a mixed bin with a line of boat 1 (species 1) and one of boat 2 (species 2). Boat 1
    ' has a trip on the sheet with one way point.
    Private m_intSheetID As Integer
    Private m_intDestination As Integer
    Private m_intSpecies1 As Integer
    Private m_intSpecies2 As Integer
    Private m_intProduct As Integer
    Private m_intBoat1 As Integer
    Private m_intBoat2 As Integer
    Private m_intBin1 As Integer
    Private m_intBin2 As Integer

    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf frm Is frmReports OrElse TypeOf frm Is frmReportViewer OrElse TypeOf frm Is frmStockValueReport Then frm.Dispose()
        Next
    End Sub

#Region "Arranging"

    Private Function AddRow(strTable As String, strKey As String, strNameColumn As String, strName As String, strColumns As String, strValues As String) As Integer
        m_fixture.Execute("INSERT INTO " & strTable & " (" & strNameColumn & ", " & strColumns & ") VALUES (@Name, " & strValues & ")", New SqlParameter("@Name", strName))
        Return CInt(m_fixture.Scalar("SELECT " & strKey & " FROM " & strTable & " WHERE " & strNameColumn & " = @Name", New SqlParameter("@Name", strName)))
    End Function

    Private Function AddBin(intBoat As Integer, intSpecies As Integer, blnMix As Boolean, sngWeight As Single, intCount As Integer) As Integer
        Dim strNote As String = "report-bin-" & Guid.NewGuid().ToString("N")
        Dim dtBinDate As Date = Date.ParseExact(SHEET_DATE, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture).AddHours(10)
        m_fixture.Execute("INSERT INTO tblBin (BinSheetID, BinDate, BinTime, BinDestinationID, BinBoatID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinTemperature, BinAccurateWeight, BinMix, BinSplit, BoxSerialNo, BinMark, BinGradeMaxWeight, BinGradeMinWeight, BinGraderBay, BinPalletID, BinPalletIDPart, BinNote, BinNewWeight) " &
                          "VALUES (@Sheet, @Date, @Date, @Destination, @Boat, @Species, @Product, @Weight, @Count, 2, @Weight, @Mix, 0, '', 0, 2.5, 1.5, 0, 0, '', @Note, '')",
                          New SqlParameter("@Sheet", m_intSheetID), New SqlParameter("@Date", dtBinDate), New SqlParameter("@Destination", m_intDestination),
                          New SqlParameter("@Boat", intBoat), New SqlParameter("@Species", intSpecies), New SqlParameter("@Product", m_intProduct),
                          New SqlParameter("@Weight", sngWeight), New SqlParameter("@Count", intCount), New SqlParameter("@Mix", blnMix), New SqlParameter("@Note", strNote))
        Dim intBinID As Integer = CInt(m_fixture.Scalar("SELECT BinID FROM tblBin WHERE BinNote = @Note", New SqlParameter("@Note", strNote)))
        m_fixture.Execute("UPDATE tblBin SET BoxSerialNo = @Serial WHERE BinID = @ID", New SqlParameter("@Serial", "E" & intBinID), New SqlParameter("@ID", intBinID))
        Return intBinID
    End Function

    Private Sub AddBinLine(intBinID As Integer, intBoat As Integer, intSpecies As Integer, sngWeight As Single, intCount As Integer)
        m_fixture.Execute("INSERT INTO tblBinDetails (BinDetailsID, BinDetailsBoatID, BinDetailsFishSpeciesID, BinDetailsBoatCount, BinDetailsBoatWeight, BinDetailsDate) VALUES (@ID, @Boat, @Species, @Count, @Weight, @Date)",
                          New SqlParameter("@ID", intBinID), New SqlParameter("@Boat", intBoat), New SqlParameter("@Species", intSpecies),
                          New SqlParameter("@Count", intCount), New SqlParameter("@Weight", sngWeight), New SqlParameter("@Date", Date.Now))
    End Sub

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
        m_intSheetID = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets WHERE SheetEmployeeID = @Employee", New SqlParameter("@Employee", intEmployee)))

        m_intBin1 = AddBin(m_intBoat1, m_intSpecies1, False, 20.0F, 10)
        AddBinLine(m_intBin1, m_intBoat1, m_intSpecies1, 20.0F, 10)
        m_intBin2 = AddBin(m_intBoat1, m_intSpecies1, True, 20.0F, 10)
        AddBinLine(m_intBin2, m_intBoat1, m_intSpecies1, 8.0F, 4)
        AddBinLine(m_intBin2, m_intBoat2, m_intSpecies2, 12.0F, 6)

        m_fixture.Execute("INSERT INTO tblBoatTrip (fldBoatTripSheetID, fldBoatTripBoatID, fldBoatTripNoPots, fldBoatTripMoonPhase, fldBoatTripTemp) VALUES (@Sheet, @Boat, 30, 0.5, 18)",
                          New SqlParameter("@Sheet", m_intSheetID), New SqlParameter("@Boat", m_intBoat1))
        m_fixture.Execute("INSERT INTO tblBoatTripLine (fldBoatTripSheetID, fldBoatTripBoatID, fldBoatTripLineNo, fldBoatTripLinePots, fldBoatTripLineLAT, fldBoatTripLineLON, fldBoatTripLineDepth, fldBoatTripLineBaskets) VALUES (@Sheet, @Boat, 1, 30, 45.3, 153.05, 150, 7)",
                          New SqlParameter("@Sheet", m_intSheetID), New SqlParameter("@Boat", m_intBoat1))
    End Sub

    ''' <summary>frmReports as frmMain opens it, with the filter boxes filled as a user does.</summary>
    Private Function OpenReports(strSheets As String, strBoats As String, strStart As String, strEnd As String) As frmReports
        Dim frm As New frmReports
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
        Dim rdShown As ReportDocument = Nothing
        Using answers As New DialogAnswerer(DialogResult.OK), tmrWatch As New Timer With {.Interval = 50}
            AddHandler tmrWatch.Tick,
                Sub()
                    For Each frmViewer As frmReportViewer In Application.OpenForms.OfType(Of frmReportViewer)().ToList()
                        If frmViewer.Visible AndAlso rdShown Is Nothing Then
                            rdShown = DirectCast(frmViewer.crvReport.ReportSource, ReportDocument)
                            frmViewer.Close()
                        End If
                    Next
                End Sub
            tmrWatch.Start()
            DirectCast(btnReport, IButtonControl).PerformClick()
            Assert.Empty(answers.Texts)
        End Using
        Assert.NotNull(rdShown)
        Return rdShown
    End Function

    Private Shared Function Rows(rdReport As ReportDocument) As DataRowView()
        Return DirectCast(rdReport.DataSource, DataView).Cast(Of DataRowView)().ToArray()
    End Function

    Private Shared Function SubreportRows(rdReport As ReportDocument, strName As String) As DataRow()
        Return DirectCast(rdReport.Subreports(strName).DataSource, DataSet).Tables(0).Rows.Cast(Of DataRow)().ToArray()
    End Function

    Private Shared Function Parameters(rdReport As ReportDocument) As String()
        Return rdReport.ParameterFields.Select(Function(p) p.Name & "=" & CStr(p.CurrentValue)).ToArray()
    End Function

    Private Shared Function Sum(avRows As IEnumerable(Of Object), strColumn As String) As Double
        Return avRows.Sum(Function(r) CDbl(If(TypeOf r Is DataRowView, DirectCast(r, DataRowView)(strColumn), DirectCast(r, DataRow)(strColumn))))
    End Function

#End Region

    <Fact>
    Public Sub DestinationReportsShowTheBinsOfTheSheetWithTheirMixAndSpecies()
        ArrangeSheet()
        Using frm As frmReports = OpenReports(CStr(m_intSheetID), "", "", "")

            Dim rdDestination As ReportDocument = ShowReport(frm.btnrptSheetsDestination)
            Assert.Equal(Path.Combine(Settings.ReportPath, "rptDestination.rpt"), rdDestination.FileName)
            Assert.Equal({"E" & m_intBin1, "E" & m_intBin2}, Rows(rdDestination).Select(Function(r) CStr(r("BoxSerialNo"))).OrderBy(Function(s) s.Length).ThenBy(Function(s) s).ToArray())
            Assert.All(Rows(rdDestination), Sub(r) Assert.Equal("Export " & m_strTag, r("DestinationName")))
            ' The mix subreport holds the lines of the mixed bin only; the species subreport every line by species
            Dim adrMix() As DataRow = SubreportRows(rdDestination, "rptDestinationMix.rpt")
            Assert.Equal({"E" & m_intBin2, "E" & m_intBin2}, adrMix.Select(Function(r) CStr(r("BoxSerialNo"))).ToArray())
            Assert.Equal(20.0, Sum(adrMix, "BinTotalWeight"), 3)
            Dim adrSpecies() As DataRow = SubreportRows(rdDestination, "rptDestinationSpecies.rpt")
            Assert.Equal(28.0, Sum(adrSpecies.Where(Function(r) CStr(r("FishSpeciesCommonName")) = "Snapper " & m_strTag), "BinDetailsBoatWeight"), 3)
            Assert.Equal(12.0, Sum(adrSpecies.Where(Function(r) CStr(r("FishSpeciesCommonName")) = "Bream " & m_strTag), "BinDetailsBoatWeight"), 3)
            Assert.Equal({"Sheets=" & m_intSheetID, "StartDate=", "EndDate="}, Parameters(rdDestination))

            Dim rdSummary As ReportDocument = ShowReport(frm.btnrptSheetsDestinationSummerised)
            Assert.Equal("rptDestinationSummary.rpt", rdSummary.Name)
            Assert.Equal(40.0, Sum(Rows(rdSummary), "BinTotalWeight"), 3)
            Assert.Equal(2, SubreportRows(rdSummary, "rptDestinationMix.rpt").Length)

            ' The percentage report asks for the number of bins first
            Dim rdPercentage As ReportDocument
            Using tmrInput As New Timer With {.Interval = 50}
                AddHandler tmrInput.Tick,
                    Sub()
                        For Each frmInput As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Text = "Percentage bins calculation").ToList()
                            frmInput.Controls.OfType(Of TextBox)().Single().Text = "4"
                            frmInput.AcceptButton.PerformClick()
                        Next
                    End Sub
                tmrInput.Start()
                rdPercentage = ShowReport(frm.btnrptSheetsDestinationPercentage)
            End Using
            Assert.Equal("rptDestinationPercentage.rpt", rdPercentage.Name)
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
            Assert.Equal(3, Rows(rdSheets).Length)
            Assert.All(Rows(rdSheets), Sub(r) Assert.Equal("Clerk", r("LastName")))
            Assert.Equal(40.0, Sum(Rows(rdSheets), "BinDetailsBoatWeight"), 3)
            ' The subreport counts the bins of the sheet per destination, date and boat
            Dim drSubreport As DataRow = SubreportRows(rdSheets, "rptSheetsSubreport.rpt").Single()
            Assert.Equal(2, CInt(drSubreport("CountOfBinID")))
            Assert.Equal(40.0, CDbl(drSubreport("SumOfBinTotalWeight")), 3)
            Assert.Equal({"Sheets=" & m_intSheetID, "StartDate=" & SHEET_DATE, "EndDate=" & SHEET_DATE, "Boats="}, Parameters(rdSheets))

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
                Assert.Equal(28.0, Sum(Rows(rdReport), "BinDetailsBoatWeight"), 3)
                Dim astrExpected() As String = {"Sheets=" & m_intSheetID, "StartDate=" & SHEET_DATE, "EndDate=" & SHEET_DATE, "Boats=" & m_intBoat1}
                ' The day-by-day report also gets the working days of the date range
                If kvpReport.Key = "rptBoatDayByDay.rpt" Then astrExpected = astrExpected.Concat({"FishingDays=1"}).ToArray()
                Assert.Equal(astrExpected, Parameters(rdReport))
            Next

            ' The catch reports read the boat's trip on the sheets of the date range
            For Each btnReport As Control In {frm.btnrptBoatCatch, frm.btnrptBoatCatchAll}
                Dim rdReport As ReportDocument = ShowReport(btnReport)
                Dim drvTrip As DataRowView = Rows(rdReport).Single()
                Assert.Equal("Ocean Star " & m_strTag, drvTrip("BoatName"))
                Assert.Equal(7, CInt(drvTrip("fldBoatTripLineBaskets")))
                Assert.Equal({"StartDate=" & SHEET_DATE, "EndDate=" & SHEET_DATE, "FishingDays=1"}, Parameters(rdReport))
            Next
            frm.Close()
        End Using
    End Sub

End Class
