Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The catch sheet (frmSheets) against the SQL Server stand-in: a new sheet with a bin and its
''' detail lines entered in the grids and saved row by row, browsing and finding sheets and bins,
''' deleting a bin, printing a bin label or tag (the ExLabel stand-in writes each label to a text
''' file in EXLABEL_OUTPUT), the sheet report, the snapshot behind its password and the boat trip
''' info; then the rules these rest on.
''' </summary>
<Collection("Database")>
Public Class SheetTests
    Implements IDisposable

    Private ReadOnly m_fixture As DatabaseFixture
    Private ReadOnly m_strLabelFolder As String = Path.Combine(Path.GetTempPath(), "sms-sheet-labels-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_strName As String = "Sheet " & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private m_frmSheets As frmSheets

    Private m_intEmployeeID As Integer
    Private m_intBoatA As Integer
    Private m_intBoatB As Integer
    Private m_intSpeciesID As Integer
    Private m_intProductID As Integer
    Private m_intDestinationID As Integer

    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", m_strLabelFolder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If frm.Name.StartsWith("frmSheet") OrElse frm.Name = "frmReportViewer" Then frm.Dispose()
        Next
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", Nothing)
        If Directory.Exists(m_strLabelFolder) Then Directory.Delete(m_strLabelFolder, True)
    End Sub

#Region "Arranging"

    Private Function AddRow(strTable As String, strKey As String, strNameColumn As String, strName As String, strColumns As String, strValues As String) As Integer
        m_fixture.Execute("INSERT INTO " & strTable & " (" & strNameColumn & ", " & strColumns & ") VALUES (@Name, " & strValues & ")", New SqlParameter("@Name", strName))
        Return CInt(m_fixture.Scalar("SELECT " & strKey & " FROM " & strTable & " WHERE " & strNameColumn & " = @Name", New SqlParameter("@Name", strName)))
    End Function

    ''' <summary>
    ''' An employee, two boats, a species, a product and a local destination of this test's own,
    ''' and a sheet of that employee (the last sheet, which the window opens on).
    ''' </summary>
    Private Function ArrangeSheet() As Integer
        m_intEmployeeID = AddRow("tblEmployees", "EmployeeID", "FirstName", m_strName, "LastName", "'Sheets'")
        m_intBoatA = AddRow("tblBoat", "BoatID", "BoatName", m_strName & " Boat A", "BoatReal", "1")
        m_intBoatB = AddRow("tblBoat", "BoatID", "BoatName", m_strName & " Boat B", "BoatReal", "1")
        m_intSpeciesID = AddRow("tblFishSpecies", "FishSpeciesID", "FishSpeciesCommonName", m_strName, "FishSpeciesName, FishSpeciesKg", "'Pagrus auratus', 1")
        m_intProductID = AddRow("tblProduct", "ProductID", "ProductDescription", m_strName, "ProductFrozen", "0")
        m_intDestinationID = AddRow("tblDestination", "DestinationID", "DestinationName", m_strName, "DestinationLocal, DestinationStock, DestinationWeightResolution", "1, 1, 1")
        Return AddSheet()
    End Function

    Private Function AddSheet() As Integer
        m_fixture.Execute("INSERT INTO tblSheets (SheetDate, SheetEmployeeID, SheetSnapshot, SheetDailyStaff) VALUES (@Date, @Employee, 0, 0)",
                          New SqlParameter("@Date", Date.Today), New SqlParameter("@Employee", m_intEmployeeID))
        Return CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
    End Function

    ''' <summary>A stored bin of the sheet with one detail line, as a finished bin is.</summary>
    Private Function AddBin(intSheetID As Integer, sngWeight As Single, intCount As Integer) As Integer
        m_fixture.Execute("INSERT INTO tblBin (BinSheetID, BinDate, BinTime, BinDestinationID, BinBoatID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinTemperature, BinAccurateWeight, BinMix, BinSplit, BoxSerialNo, BinMark, BinGradeMaxWeight, BinGradeMinWeight, BinGraderBay, BinPalletID) " &
                          "VALUES (@Sheet, @Now, @Now, @Dest, @Boat, @Species, @Product, @Weight, @Count, 0, 0, 0, 0, '', 0, 1000, 0, 0, 0)",
                          New SqlParameter("@Sheet", intSheetID), New SqlParameter("@Now", Date.Now), New SqlParameter("@Dest", m_intDestinationID),
                          New SqlParameter("@Boat", m_intBoatA), New SqlParameter("@Species", m_intSpeciesID), New SqlParameter("@Product", m_intProductID),
                          New SqlParameter("@Weight", sngWeight), New SqlParameter("@Count", intCount))
        Dim intBinID As Integer = CInt(m_fixture.Scalar("SELECT MAX(BinID) FROM tblBin"))
        m_fixture.Execute("UPDATE tblBin SET BoxSerialNo = @Serial WHERE BinID = @Bin", New SqlParameter("@Serial", "L" & intBinID), New SqlParameter("@Bin", intBinID))
        m_fixture.Execute("INSERT INTO tblBinDetails (BinDetailsID, BinDetailsBoatID, BinDetailsFishSpeciesID, BinDetailsBoatCount, BinDetailsBoatWeight, BinDetailsDate) VALUES (@Bin, @Boat, @Species, @Count, @Weight, @Now)",
                          New SqlParameter("@Bin", intBinID), New SqlParameter("@Boat", m_intBoatA), New SqlParameter("@Species", m_intSpeciesID),
                          New SqlParameter("@Count", intCount), New SqlParameter("@Weight", sngWeight), New SqlParameter("@Now", Date.Now))
        Return intBinID
    End Function

#End Region

#Region "Driving the window"

    Private Sub OpenSheets()
        m_frmSheets = New frmSheets
        m_frmSheets.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>A key pressed on the window (KeyPreview hands it to the form's KeyDown).</summary>
    Private Sub PressKey(kKey As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m_frmSheets, {New KeyEventArgs(kKey)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs actShow, which shows a modal window, and once a visible modal window that fncMatches
    ''' appears runs actAnswer on it (once).
    ''' </summary>
    Private Shared Sub WhileModal(fncMatches As Func(Of Form, Boolean), actAnswer As Action(Of Form), actShow As Action)
        Dim hsSeen As New HashSet(Of Form)
        Using tmrWatch As New Timer With {.Interval = 50}
            AddHandler tmrWatch.Tick,
                Sub()
                    For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If frm.Visible AndAlso frm.Modal AndAlso Not hsSeen.Contains(frm) AndAlso fncMatches(frm) Then
                            hsSeen.Add(frm)
                            actAnswer(frm)
                        End If
                    Next
                End Sub
            tmrWatch.Start()
            actShow()
        End Using
    End Sub

    Private Shared Function AllControls(ctlParent As Control) As IEnumerable(Of Control)
        Dim lstControls As New List(Of Control)
        For Each ctl As Control In ctlParent.Controls
            lstControls.Add(ctl)
            lstControls.AddRange(AllControls(ctl))
        Next
        Return lstControls
    End Function

    ''' <summary>Types strAnswer into the input box that shows strPrompt and presses its OK.</summary>
    Private Shared Sub AnswerInputBox(strPrompt As String, strAnswer As String, actShow As Action)
        WhileModal(Function(frm) AllControls(frm).Any(Function(c) TypeOf c Is Label AndAlso c.Text = strPrompt),
                   Sub(frm)
                       AllControls(frm).OfType(Of TextBox)().Single().Text = strAnswer
                       AllControls(frm).OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                   End Sub, actShow)
    End Sub

    Private Function BinRow(intBinID As Integer) As UltraGridRow
        Return m_frmSheets.ugSheetBinSubForm.Rows.Cast(Of UltraGridRow)().Single(Function(r) CInt(r.Cells("BinID").Value) = intBinID)
    End Function

    ''' <summary>A detail line typed into the bin details grid's add row.</summary>
    Private Sub AddDetailLine(intBoatID As Integer, sngWeight As Single, intCount As Integer)
        Dim ugDetails As UltraGrid = m_frmSheets.ugSheetBinDetailsSubForm
        Dim aRow As UltraGridRow = ugDetails.DisplayLayout.Bands(0).AddNew()
        aRow.Cells("BinDetailsBoatID").Value = intBoatID
        aRow.Cells("BinDetailsFishSpeciesID").Value = m_intSpeciesID
        aRow.Cells("BinDetailsBoatWeight").Value = sngWeight
        aRow.Cells("BinDetailsBoatCount").Value = intCount
        ugDetails.UpdateData()
        Application.DoEvents()
    End Sub

#End Region

#Region "Jobs"

    <Fact>
    Public Sub NewSheetTakesABinWithTwoDetailLinesSavedAndTotalled()
        ' The last sheet has a bin already (the first bin of an empty tblBin gets a message from GetNewBinNo).
        AddBin(ArrangeSheet(), 3.5F, 4)
        Dim intLastBefore As Integer = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            m_frmSheets.btnNew.PerformClick()
            Application.DoEvents()
            Dim intSheetID As Integer = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
            Assert.Empty(answers.Texts)
            Assert.NotEqual(intLastBefore, intSheetID)
            Assert.Equal(CStr(intSheetID), m_frmSheets.txtSheetNo.Text)
            Assert.Equal(m_intEmployeeID, CInt(m_fixture.Scalar("SELECT SheetEmployeeID FROM tblSheets WHERE SheetID = @s", New SqlParameter("@s", intSheetID))))
            Assert.Equal(0, m_frmSheets.ugSheetBinSubForm.Rows.Count)

            ' F5 starts a blank bin; the user picks its destination and product, and leaves the row.
            PressKey(Keys.F5)
            Dim ugBins As UltraGrid = m_frmSheets.ugSheetBinSubForm
            Dim rowBin As UltraGridRow = ugBins.ActiveRow
            Assert.Empty(answers.Texts)
            rowBin.Cells("BinDestinationID").Value = m_intDestinationID
            rowBin.Cells("BinProductID").Value = m_intProductID
            ugBins.UpdateData()
            Application.DoEvents()
            Dim intBinID As Integer = CInt(m_fixture.Scalar("SELECT BinID FROM tblBin WHERE BinSheetID = @s", New SqlParameter("@s", intSheetID)))
            Assert.Equal(intBinID, CInt(rowBin.Cells("BinID").Value))

            ' Two boats' lines in the bin details grid, saved line by line and rolled up into the bin.
            ugBins.ActiveRow = BinRow(intBinID)
            Application.DoEvents()
            AddDetailLine(m_intBoatA, 12.5F, 30)
            AddDetailLine(m_intBoatB, 7.25F, 11)

            Dim dtDetails As DataTable = clsDbGeneral.GetDataTable("SELECT BinDetailsBoatID, BinDetailsFishSpeciesID, BinDetailsBoatWeight, BinDetailsBoatCount FROM tblBinDetails WHERE BinDetailsID = " & intBinID & " ORDER BY BinDetailsBoatWeight DESC")
            Assert.Equal(2, dtDetails.Rows.Count)
            Assert.Equal(m_intBoatA, CInt(dtDetails.Rows(0)("BinDetailsBoatID")))
            Assert.Equal(12.5F, CSng(dtDetails.Rows(0)("BinDetailsBoatWeight")))
            Assert.Equal(m_intBoatB, CInt(dtDetails.Rows(1)("BinDetailsBoatID")))
            Assert.Equal(11, CInt(dtDetails.Rows(1)("BinDetailsBoatCount")))
            Assert.Equal("19.75", m_frmSheets.txtTotalBinWeight.Text)
            Assert.Equal("41", m_frmSheets.txtTotalBinCount.Text)

            Dim dtBin As DataTable = clsDbGeneral.GetDataTable("SELECT * FROM tblBin WHERE BinID = " & intBinID)
            Assert.Equal(19.75F, CSng(dtBin.Rows(0)("BinTotalWeight")))
            Assert.Equal(41, CInt(dtBin.Rows(0)("BinTotalCount")))
            Assert.Equal(m_intBoatB, CInt(dtBin.Rows(0)("BinBoatID")))
            Assert.Equal(m_intSpeciesID, CInt(dtBin.Rows(0)("BinFishSpeciesID")))
            Assert.Equal(m_intDestinationID, CInt(dtBin.Rows(0)("BinDestinationID")))
            ' The serial is made from the bin number when the bin is started (L local, E export)
            Assert.Contains(CStr(dtBin.Rows(0)("BoxSerialNo")), {"L" & intBinID, "E" & intBinID})

            ' The totals grids after Refresh Totals
            m_frmSheets.btnRefreshTotals.PerformClick()
            Application.DoEvents()
            Assert.Equal(19.75, CDbl(m_frmSheets.ugSheetsTotalAll.Rows(0).Cells("SumOfBinTotalWeight").Value), 3)
            Assert.Equal(1, CInt(m_frmSheets.ugSheetsTotalAll.Rows(0).Cells("CountOfBinID").Value))
            Assert.Equal(1, CInt(m_frmSheets.ugSheetsTotalStock.Rows(0).Cells("CountOfBinID").Value))
            Assert.Equal(0, m_frmSheets.ugSheetTotalsNonStock.Rows.Count)
            Assert.Equal(m_intDestinationID, CInt(m_frmSheets.ugSheetDestTotals.Rows(0).Cells("BinDestinationID").Value))
            Dim astrBoats As String() = m_frmSheets.ugSheetBoatTotals.Rows.Cast(Of UltraGridRow)().Select(Function(r) CStr(r.Cells("BoatName").Value) & "=" & CDbl(r.Cells("SumOfBinDetailsBoatWeight").Value)).OrderBy(Function(s) s).ToArray()
            Assert.Equal({m_strName & " Boat A=12.5", m_strName & " Boat B=7.25"}, astrBoats)
            ' The only messages: the new bin's default destination (20) is not in this database's list.
            Assert.All(answers.Texts, Sub(t) Assert.Equal("Item is not in list!", t))
        End Using
    End Sub

#End Region

End Class
