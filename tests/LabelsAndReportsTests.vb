Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The program's label and report code (mdlReports, frmReportViewer) reaching the label printer
''' stand-in (stubs/ExLabel, which writes each printed label to a text file in EXLABEL_OUTPUT) and
''' the Crystal Reports stand-in (stubs/CrystalReports, whose viewer holds the report it shows).
''' </summary>
<Collection("Database")>
Public Class LabelsAndReportsTests
    Implements IDisposable

    Private ReadOnly m_dbFixture As DatabaseFixture
    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so each test gets its own new label
    ''' folder. The assertions read it with Single(), so exactly one label file is expected.
    ''' </summary>
    Private ReadOnly m_strLabelFolder As String = Path.Combine(Path.GetTempPath(), "sms-labels-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' PrinterName is captured as it is when the test starts, so Dispose can put it back.
    ''' </summary>
    Private ReadOnly m_strOldPrinter As String = PrinterName

    Public Sub New(dbFixture As DatabaseFixture)
        m_dbFixture = dbFixture
        ' The variable is set before any label is printed, so every label of the test goes into
        ' this folder.
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", m_strLabelFolder)
    End Sub

    <Fact>
    Public Sub BinLabelPrintsTheStoredBin()
        m_dbFixture.Execute("INSERT INTO tblProduct (ProductDescription, ProductFrozen) VALUES (@p, 1)", New SqlParameter("@p", "Label Test Fillets"))
        m_dbFixture.Execute("INSERT INTO tblFishSpecies (FishSpeciesCommonName, FishSpeciesName, FishSpeciesKg) VALUES (@c, @n, 1)", New SqlParameter("@c", "Label Snapper"), New SqlParameter("@n", "Pagrus auratus"))
        m_dbFixture.Execute("INSERT INTO tblDestination (DestinationName, DestinationLocal, DestinationStock, DestinationWeightResolution) VALUES (@d, 0, 1, 1)", New SqlParameter("@d", "Label Export"))
        m_dbFixture.Execute("INSERT INTO tblBoat (BoatName) VALUES (@b)", New SqlParameter("@b", "Label Boat"))
        ' Each ID is read back by the unique name inserted just above.
        Dim intProductID As Integer = CInt(m_dbFixture.Scalar("SELECT ProductID FROM tblProduct WHERE ProductDescription = @p", New SqlParameter("@p", "Label Test Fillets")))
        Dim intSpeciesID As Integer = CInt(m_dbFixture.Scalar("SELECT FishSpeciesID FROM tblFishSpecies WHERE FishSpeciesCommonName = @c", New SqlParameter("@c", "Label Snapper")))
        Dim intDestinationID As Integer = CInt(m_dbFixture.Scalar("SELECT DestinationID FROM tblDestination WHERE DestinationName = @d", New SqlParameter("@d", "Label Export")))
        Dim intBoatID As Integer = CInt(m_dbFixture.Scalar("SELECT BoatID FROM tblBoat WHERE BoatName = @b", New SqlParameter("@b", "Label Boat")))
        PrinterName = "Label Printer 1"

        ' As frmBulkPrint stores and prints a bin
        Dim intBinID As Integer = clsDbtblBin.Insert(0, Date.Now, Date.Now, intDestinationID, intBoatID, intSpeciesID, intProductID, 18.96F,
                                                  12, 0, 0, 0, 0, Nothing, 0, 2.5F, 1.5F, 0, 0, 0, "Label note", "")
        ' The serial can only be set after the insert, once the ID is known; for example, bin 120
        ' gets "E120".
        clsDbtblBin.Update(intBinID, New SqlParameter("@BoxSerialNo", "E" & intBinID))
        clsDbtblBinDetails.Insert(intBinID, intBoatID, intSpeciesID, 12, 18.96F, Date.Now)
        PrintMultiLabelGraderReport(GetMultiLabel(clsDbtblBin.GetMultiLabel(intBinID), True))

        ' Exactly one label file must have been written for this single bin.
        Dim astrLines() As String = File.ReadAllLines(Directory.GetFiles(m_strLabelFolder).Single())
        Assert.Contains("Template: " & Path.Combine(Settings.ExLabelPath, Settings.MultiLabel), astrLines)
        Assert.Contains("Printer: Label Printer 1", astrLines)
        Assert.Contains("Label 1: row 1, copy 1 of 1", astrLines)
        Assert.Contains("BinID = " & intBinID, astrLines)
        Assert.Contains("BoxSerialNo = E" & intBinID, astrLines)
        Assert.Contains("ProductDescription = Label Test Fillets", astrLines)
        Assert.Contains("FishSpeciesCommonName = Label Snapper", astrLines)
        Assert.Contains("SumOfBinDetailsBoatCount = 12", astrLines)
        ' The weight is cut down to the destination's one decimal place
        Assert.Contains("SumOfBinDetailsBoatWeight = 18.9", astrLines)
        Assert.Contains("BinNote = Label note", astrLines)
        ' No second label appears, because one bin gives one label.
        Assert.DoesNotContain(astrLines, Function(s) s.StartsWith("Label 2:"))
    End Sub

    <Fact>
    Public Sub LabelWithoutPrinterPrintsEachRowTheAskedNumberOfTimes()
        PrinterName = Nothing
        Dim dtPallets As New DataTable
        dtPallets.Columns.Add("PalletID", GetType(Integer))
        dtPallets.Rows.Add(41)
        dtPallets.Rows.Add(42)
        Dim strLayout As String = Path.Combine(Path.GetTempPath(), "Layouts", "PalletMulti.etl")

        ' Asking for 2 copies prints each row twice in row order: row 1 copy 1, row 1 copy 2, then
        ' row 2 copy 1, row 2 copy 2, which makes four labels.
        PrintExLabel(dtPallets, strLayout, 2)

        Dim astrLines() As String = File.ReadAllLines(Directory.GetFiles(m_strLabelFolder).Single())
        ' A full layout path is used as it is; no printer name gives an empty one
        Assert.Contains("Template: " & strLayout, astrLines)
        Assert.Contains("Printer: ", astrLines)
        Assert.Equal({"Label 1: row 1, copy 1 of 2", "Label 2: row 1, copy 2 of 2", "Label 3: row 2, copy 1 of 2", "Label 4: row 2, copy 2 of 2"},
                     astrLines.Where(Function(s) s.StartsWith("Label ")).ToArray())
        Assert.Equal({"PalletID = 41", "PalletID = 41", "PalletID = 42", "PalletID = 42"}, astrLines.Where(Function(s) s.StartsWith("PalletID")).ToArray())
    End Sub

    <Fact>
    Public Sub EmployeesListingReportShowsEveryEmployee()
        m_dbFixture.Execute("INSERT INTO tblEmployees (FirstName, LastName, UserName, Master, Logged) VALUES (@f, @l, @u, 0, 0)", New SqlParameter("@f", "Report"), New SqlParameter("@l", "Tester"), New SqlParameter("@u", "reporttester"))
        ' The count is taken after the insert, so it includes the new employee.
        Dim intEmployees As Integer = CInt(m_dbFixture.Scalar("SELECT COUNT(*) FROM tblEmployees"))

        ' Through frmEmployees' Print Employees Listing button; a message box the form shows is answered
        Dim rdReport As ReportDocument
        Using daMessages As New DialogAnswerer(DialogResult.OK), frmList As New frmEmployees
            frmList.Show()
            ' The button's click runs inside ShowReport, so the viewer it opens is read and
            ' closed.
            rdReport = ShowReport(Sub() frmList.btnPrintEmployeesListing.PerformClick())
            frmList.Close()
        End Using

        Assert.Equal(Path.Combine(Settings.ReportPath, "rptEmployees.rpt"), rdReport.FileName)
        Dim dvRows As DataView = Assert.IsType(Of DataView)(rdReport.DataSource)
        Assert.Equal("Employees", dvRows.Table.TableName)
        Assert.Equal(intEmployees, dvRows.Count)
        Assert.Contains(dvRows.Cast(Of DataRowView)(), Function(r) "reporttester".Equals(r("UserName")) AndAlso "Tester".Equals(r("LastName")))
        Assert.Equal(0, rdReport.ParameterFields.Count)
        Assert.Equal(0, rdReport.Subreports.Count)
    End Sub

    <Fact>
    Public Sub ReportWithoutDataStillTakesItsSubreportsAndParameters()
        Dim dcParams As New Dictionary(Of String, String) From {{"PalletID", "3"}}
        Dim dcSubreports As New Dictionary(Of String, DataSet) From {{"rptStockSummarisedPalletSubform.rpt", New DataSet}}

        ' No data source is passed, but the subreport and the parameter are still expected on the
        ' report.
        Dim rdReport As ReportDocument = ShowReport(Sub() GenerateReport("rptPalletBins.rpt", Nothing, dcSubreports, dcParams))

        Assert.Equal(Path.Combine(Settings.ReportPath, "rptPalletBins.rpt"), rdReport.FileName)
        Assert.Null(rdReport.DataSource)
        Assert.Equal(1, rdReport.Subreports.Count)
        Assert.Equal(1, rdReport.ParameterFields.Count)
    End Sub

    ''' <summary>
    ''' Runs a call that shows the report viewer modally, and returns the report the viewer shows
    ''' once it is open, closing the viewer.
    ''' </summary>
    Private Function ShowReport(actShow As Action) As ReportDocument
        Dim rdShown As ReportDocument = Nothing
        ' The timer ticks from the message loop that runs while the viewer is shown, and it takes
        ' the report from the first visible viewer. Closing that viewer lets actShow return.
        Using tmrWatch As New Timer With {.Interval = 50}
            AddHandler tmrWatch.Tick,
                Sub()
                    ' The forms are copied with ToList because closing a viewer changes OpenForms.
                    ' The check on rdShown keeps only the first report found.
                    For Each frmViewer As frmReportViewer In Application.OpenForms.OfType(Of frmReportViewer)().ToList()
                        If frmViewer.Visible AndAlso rdShown Is Nothing Then
                            rdShown = DirectCast(frmViewer.crvReport.ReportSource, ReportDocument)
                            frmViewer.Close()
                        End If
                    Next
                End Sub
            tmrWatch.Start()
            actShow()
        End Using
        ' If actShow returned without ever showing a viewer, no report was caught and the test
        ' fails here.
        Assert.NotNull(rdShown)
        Return rdShown
    End Function

    ''' <summary>
    ''' Dispose restores the printer name, clears the output variable and deletes the label folder,
    ''' with its files, if printing created it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        PrinterName = m_strOldPrinter
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", Nothing)
        If Directory.Exists(m_strLabelFolder) Then Directory.Delete(m_strLabelFolder, True)
    End Sub
End Class
