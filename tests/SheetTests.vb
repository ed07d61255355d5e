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

    ''' <summary>
    ''' The fixture the helpers use. OnANewDatabase swaps it for a fresh one for the length of a
    ''' single test and then puts the shared one back, which is why it is not ReadOnly.
    ''' </summary>
    Private m_fixture As DatabaseFixture
    ''' <summary>
    ''' A folder unique to this test instance, under the temp path. The constructor publishes it
    ''' through EXLABEL_OUTPUT, the label tests read the files printed there, and Dispose deletes
    ''' it.
    ''' </summary>
    Private ReadOnly m_strLabelFolder As String = Path.Combine(Path.GetTempPath(), "sms-sheet-labels-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' A name unique to this instance: the first 8 hex digits of a new Guid, e.g. "Sheet 3f9a0c12".
    ''' It names the employee, species, product and destination, and is the prefix of the boats'
    ''' names, so that AddRow can find its own rows among those other tests left in the shared
    ''' database.
    ''' </summary>
    Private ReadOnly m_strName As String = "Sheet " & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' The window under test. OpenSheets sets it, and Dispose or OnANewDatabase disposes it.
    ''' </summary>
    Private m_frmSheets As frmSheets

    ''' <summary>
    ''' Keys of the master rows stored by ArrangeMasterData; AddSheet, AddBin and the assertions use
    ''' them.
    ''' </summary>
    Private m_intEmployeeID As Integer
    Private m_intBoatA As Integer
    Private m_intBoatB As Integer
    Private m_intSpeciesID As Integer
    Private m_intProductID As Integer
    Private m_intDestinationID As Integer

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own name and label folder.
    ''' The fixture is shared by every class in the "Database" collection.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
        ' This is a process-wide setting, so it stays in force until Dispose clears it. Tests of
        ' one xUnit collection run one after another, so no other test in the collection sees this
        ' folder.
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", m_strLabelFolder)
    End Sub

    ''' <summary>
    ''' Runs after each test. It closes the windows the test left open, clears the variable, and
    ''' removes the label folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the list first, because disposing a form takes it out of
        ' Application.OpenForms while the loop is running.
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Matches forms whose Name starts with frmSheet, plus the report viewer. frmPallet is
            ' not matched, so its test disposes it itself.
            If frm.Name.StartsWith("frmSheet") OrElse frm.Name = "frmReportViewer" Then frm.Dispose()
        Next
        ' Setting the variable to Nothing removes it from the process environment.
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", Nothing)
        ' The folder exists only if a label was printed. True deletes it together with the files
        ' in it.
        If Directory.Exists(m_strLabelFolder) Then Directory.Delete(m_strLabelFolder, True)
    End Sub

#Region "Arranging"

    ''' <summary>
    ''' Inserts one row with strName in strNameColumn and the fixed values of strValues in
    ''' strColumns, e.g. "BoatReal" with "1", then returns the row's key, found again by name. The
    ''' name should be unique in the table, which m_strName ensures.
    ''' </summary>
    Private Function AddRow(strTable As String, strKey As String, strNameColumn As String, strName As String, strColumns As String, strValues As String) As Integer
        ' Only the name is passed as a parameter. Table, columns and values are pasted into the
        ' SQL text, so they must be literal SQL written in this class.
        m_fixture.Execute("INSERT INTO " & strTable & " (" & strNameColumn & ", " & strColumns & ") VALUES (@Name, " & strValues & ")", New SqlParameter("@Name", strName))
        ' The key is looked up by the name just stored, so this works whichever way the table
        ' numbers its keys.
        Return CInt(m_fixture.Scalar("SELECT " & strKey & " FROM " & strTable & " WHERE " & strNameColumn & " = @Name", New SqlParameter("@Name", strName)))
    End Function

    ''' <summary>
    ''' The master data of ArrangeSheet and a sheet of its employee (the last sheet, which the
    ''' window opens on).
    ''' </summary>
    Private Function ArrangeSheet() As Integer
        ' The master data comes first, because AddSheet stores m_intEmployeeID as the new sheet's
        ' employee.
        ArrangeMasterData()
        ' Returns the new SheetID. It is the highest one, so frmSheets opens on this sheet.
        Return AddSheet()
    End Function

    ''' <summary>
    ''' An employee, two boats, a species, a product and a local destination of this test's own.
    ''' </summary>
    Private Sub ArrangeMasterData()
        ' The employee gets the fixed LastName 'Sheets'. The sheets added later belong to this
        ' employee.
        m_intEmployeeID = AddRow("tblEmployees", "EmployeeID", "FirstName", m_strName, "LastName", "'Sheets'")
        ' Two boats, so that a bin can hold two detail lines; the rule allows only one line per
        ' boat in a bin.
        m_intBoatA = AddRow("tblBoat", "BoatID", "BoatName", m_strName & " Boat A", "BoatReal", "1")
        m_intBoatB = AddRow("tblBoat", "BoatID", "BoatName", m_strName & " Boat B", "BoatReal", "1")
        ' The scientific name and FishSpeciesKg are filled so that the species row is complete.
        m_intSpeciesID = AddRow("tblFishSpecies", "FishSpeciesID", "FishSpeciesCommonName", m_strName, "FishSpeciesName, FishSpeciesKg", "'Pagrus auratus', 1")
        m_intProductID = AddRow("tblProduct", "ProductID", "ProductDescription", m_strName, "ProductFrozen", "0")
        ' DestinationLocal 1 makes bins at this destination get serials starting with L.
        ' DestinationStock 1 puts them in the stock totals, which
        ' NewSheetTakesABinWithTwoDetailLinesSavedAndTotalled checks in ugSheetsTotalStock.
        m_intDestinationID = AddRow("tblDestination", "DestinationID", "DestinationName", m_strName, "DestinationLocal, DestinationStock, DestinationWeightResolution", "1, 1, 1")
    End Sub

    ''' <summary>
    ''' Runs actTest on a database of its own, new from the schema (no sheet yet), and then points
    ''' the program back at the shared one.
    ''' </summary>
    Private Sub OnANewDatabase(actTest As Action)
        ' Keeps the shared fixture so that the Finally block can restore it, whatever actTest
        ' throws.
        Dim fxShared As DatabaseFixture = m_fixture
        ' Every helper reads m_fixture, so from here on AddRow, AddSheet and AddBin write to the
        ' new database.
        m_fixture = New DatabaseFixture
        Try
            ' actTest normally calls OpenSheets, which leaves m_frmSheets open on the new
            ' database.
            actTest()
        Finally
            ' The window is disposed first, while its database is still there.
            If m_frmSheets IsNot Nothing Then m_frmSheets.Dispose()
            ' Only the fresh fixture is disposed here. The shared one belongs to the collection
            ' and lives on.
            m_fixture.Dispose()
            m_fixture = fxShared
            ' Settings holds the connection the program uses. Pointing it back at the shared
            ' fixture and saving it sends the windows of later tests to the shared database, not
            ' the one just disposed.
            Settings.ConnectionString = m_fixture.ConnectionString
            Settings.SaveSettings()
        End Try
    End Sub

    ''' <summary>
    ''' Stores a sheet dated today for m_intEmployeeID, with SheetSnapshot 0 and SheetDailyStaff 0.
    ''' Call ArrangeMasterData first, or the employee key is still 0.
    ''' </summary>
    Private Function AddSheet() As Integer
        m_fixture.Execute("INSERT INTO tblSheets (SheetDate, SheetEmployeeID, SheetSnapshot, SheetDailyStaff) VALUES (@Date, @Employee, 0, 0)",
                          New SqlParameter("@Date", Date.Today), New SqlParameter("@Employee", m_intEmployeeID))
        ' MAX(SheetID) is the sheet just inserted, because the collection's tests do not run at
        ' the same time.
        Return CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
    End Function

    ''' <summary>A stored bin of the sheet with one detail line, as a finished bin is.</summary>
    Private Function AddBin(intSheetID As Integer, sngWeight As Single, intCount As Integer) As Integer
        ' Stores the bin at this test's destination, with boat A, its species and product, and the
        ' weight and count given. Grade bounds are 0 to 1000, pallet and bay are 0, and the serial
        ' is empty until the UPDATE below fills it.
        m_fixture.Execute("INSERT INTO tblBin (BinSheetID, BinDate, BinTime, BinDestinationID, BinBoatID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinTemperature, BinAccurateWeight, BinMix, BinSplit, BoxSerialNo, BinMark, BinGradeMaxWeight, BinGradeMinWeight, BinGraderBay, BinPalletID) " &
                          "VALUES (@Sheet, @Now, @Now, @Dest, @Boat, @Species, @Product, @Weight, @Count, 0, 0, 0, 0, '', 0, 1000, 0, 0, 0)",
                          New SqlParameter("@Sheet", intSheetID), New SqlParameter("@Now", Date.Now), New SqlParameter("@Dest", m_intDestinationID),
                          New SqlParameter("@Boat", m_intBoatA), New SqlParameter("@Species", m_intSpeciesID), New SqlParameter("@Product", m_intProductID),
                          New SqlParameter("@Weight", sngWeight), New SqlParameter("@Count", intCount))
        ' The new bin's number, read the same way AddSheet reads a new sheet's.
        Dim intBinID As Integer = CInt(m_fixture.Scalar("SELECT MAX(BinID) FROM tblBin"))
        ' The serial is "L" plus the bin number, e.g. bin 57 gets "L57". This is the serial the
        ' program gives a bin at a local destination, and the label test expects it.
        m_fixture.Execute("UPDATE tblBin SET BoxSerialNo = @Serial WHERE BinID = @Bin", New SqlParameter("@Serial", "L" & intBinID), New SqlParameter("@Bin", intBinID))
        ' BinDetailsID holds the bin's BinID, which ties the line to its bin. The single line has
        ' the bin's own weight and count, so the stored totals already agree with the details.
        m_fixture.Execute("INSERT INTO tblBinDetails (BinDetailsID, BinDetailsBoatID, BinDetailsFishSpeciesID, BinDetailsBoatCount, BinDetailsBoatWeight, BinDetailsDate) VALUES (@Bin, @Boat, @Species, @Count, @Weight, @Now)",
                          New SqlParameter("@Bin", intBinID), New SqlParameter("@Boat", m_intBoatA), New SqlParameter("@Species", m_intSpeciesID),
                          New SqlParameter("@Count", intCount), New SqlParameter("@Weight", sngWeight), New SqlParameter("@Now", Date.Now))
        Return intBinID
    End Function

#End Region

#Region "Driving the window"

    ''' <summary>
    ''' Every test opens the window through this method, after arranging its data.
    ''' </summary>
    Private Sub OpenSheets()
        m_frmSheets = New frmSheets
        ' Show raises the form's Load, which reads the sheets and fills the grids.
        m_frmSheets.Show()
        ' DoEvents runs the pending messages, such as painting and grid layout, before the test
        ' reads the controls.
        Application.DoEvents()
    End Sub

    ''' <summary>A key pressed on the window (KeyPreview hands it to the form's KeyDown).</summary>
    Private Sub PressKey(kKey As Keys)
        ' OnKeyDown is protected, so it is reached by reflection. Calling it on the form raises
        ' the form's KeyDown directly, without any control seeing the key first. The tests use it
        ' for F4, F5 and F6.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m_frmSheets, {New KeyEventArgs(kKey)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs actShow, which shows a modal window, and once a visible modal window that fncMatches
    ''' appears runs actAnswer on it (once).
    ''' </summary>
    Private Shared Sub WhileModal(fncMatches As Func(Of Form, Boolean), actAnswer As Action(Of Form), actShow As Action)
        ' Forms already answered. A dialog that is still open on the next tick is therefore not
        ' answered a second time.
        Dim hsSeen As New HashSet(Of Form)
        ' A Windows Forms timer ticks on the UI thread from whatever message loop is running,
        ' including the one ShowDialog runs. The handler therefore runs while actShow is blocked
        ' inside the dialog. It checks every 50 ms.
        Using tmrWatch As New Timer With {.Interval = 50}
            AddHandler tmrWatch.Tick,
                Sub()
                    For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        ' Visible and Modal together pick out a window shown by ShowDialog;
                        ' fncMatches chooses which one.
                        If frm.Visible AndAlso frm.Modal AndAlso Not hsSeen.Contains(frm) AndAlso fncMatches(frm) Then
                            hsSeen.Add(frm)
                            ' actAnswer must close the form or set its DialogResult. Otherwise
                            ' ShowDialog never returns and actShow stays blocked.
                            actAnswer(frm)
                        End If
                    Next
                End Sub
            ' The timer is started before actShow, since actShow does not return until the dialog
            ' has closed.
            tmrWatch.Start()
            ' When actShow returns, Using disposes the timer, which stops it. If no matching
            ' dialog ever appears, actAnswer simply never runs.
            actShow()
        End Using
    End Sub

    ''' <summary>
    ''' Returns every control below ctlParent at any depth, depth first, each parent before its
    ''' children. ctlParent itself is not included.
    ''' </summary>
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
        ' The input box is recognised by a Label whose text equals strPrompt exactly.
        WhileModal(Function(frm) AllControls(frm).Any(Function(c) TypeOf c Is Label AndAlso c.Text = strPrompt),
                   Sub(frm)
                       ' Single expects exactly one TextBox and one Button captioned "OK". Any
                       ' other layout throws inside the timer tick.
                       AllControls(frm).OfType(Of TextBox)().Single().Text = strAnswer
                       ' Clicking OK closes the box, so the form's handler gets the typed text and
                       ' carries on.
                       AllControls(frm).OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                   End Sub, actShow)
    End Sub

    ''' <summary>A left click at a point of the control (its window procedure, as the message loop hands it on).</summary>
    Private Shared Sub ClickAt(ctlTarget As Control, ptAt As Point)
        ' The two messages of a left click, in order: button down, then button up.
        For Each intMessage As Integer In {&H201, &H202}
            ' wParam 1 on the down message marks the left button as held, and 0 on the up message.
            ' lParam packs Y into the high 16 bits and X into the low 16 bits, e.g. (100, 40)
            ' gives 40 << 16 Or 100 = 2621540, in ctlTarget's client coordinates.
            Dim msg As Message = Message.Create(ctlTarget.Handle, intMessage, New IntPtr(If(intMessage = &H201, 1, 0)), New IntPtr((ptAt.Y << 16) Or ptAt.X))
            ' WndProc is protected, so it is called by reflection. The control then handles the
            ' click as if the message loop had delivered it, including taking the focus.
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctlTarget, {msg})
            ' DoEvents after each message lets whatever the click posted run before the next
            ' message.
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>A key pressed on the keyboard: it reaches the control with the focus (key pre-processing first).</summary>
    Private Sub PressKeyWhereTheFocusIs(kKey As Keys)
        ' Only the control whose own Focused is true counts, which is the innermost one.
        ' SingleOrDefault expects at most one such control.
        Dim ctlFocused As Control = AllControls(m_frmSheets).SingleOrDefault(Function(c) c.Focused)
        Assert.True(ctlFocused IsNot Nothing, "No control has the focus, so the key reaches none.")
        ' A key-down message with the key code in wParam and 0 in lParam.
        Dim msg As Message = Message.Create(ctlFocused.Handle, &H100, New IntPtr(kKey), IntPtr.Zero)
        ' PreProcessMessage runs the key pre-processing first. Only if that does not consume the
        ' key does the control's WndProc get it, which is the order the message loop uses.
        If Not ctlFocused.PreProcessMessage(msg) Then GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctlFocused, {msg})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns the bin grid's row for the given BinID. Single fails the test if the grid shows that
    ''' bin in no row or in several.
    ''' </summary>
    Private Function BinRow(intBinID As Integer) As UltraGridRow
        Return m_frmSheets.ugSheetBinSubForm.Rows.Cast(Of UltraGridRow)().Single(Function(r) CInt(r.Cells("BinID").Value) = intBinID)
    End Function

    ''' <summary>A detail line typed into the bin details grid's add row.</summary>
    Private Sub AddDetailLine(intBoatID As Integer, sngWeight As Single, intCount As Integer)
        Dim ugDetails As UltraGrid = m_frmSheets.ugSheetBinDetailsSubForm
        ' AddNew on band 0 starts a new row in the details grid. The cells are then given values
        ' directly rather than typed.
        Dim aRow As UltraGridRow = ugDetails.DisplayLayout.Bands(0).AddNew()
        aRow.Cells("BinDetailsBoatID").Value = intBoatID
        aRow.Cells("BinDetailsFishSpeciesID").Value = m_intSpeciesID
        aRow.Cells("BinDetailsBoatWeight").Value = sngWeight
        aRow.Cells("BinDetailsBoatCount").Value = intCount
        ' UpdateData commits the row to the grid's data. That is the point at which the form saves
        ' the line and rolls it up into the bin, as the totals assertions show.
        ugDetails.UpdateData()
        ' DoEvents lets the form's handlers of the commit finish before the caller reads the
        ' database or the text boxes.
        Application.DoEvents()
    End Sub

#End Region

#Region "Jobs"

    ''' <summary>
    ''' With no sheet at all, the window must open without a message box and with an empty sheet
    ''' number.
    ''' </summary>
    <Fact>
    Public Sub OpensWithoutAMessageOnANewDatabase()
        OnANewDatabase(
            Sub()
                ' DialogResult.OK answers any message box, and Texts collects what each one said.
                ' An empty list therefore means no message was shown.
                Using answers As New DialogAnswerer(DialogResult.OK)
                    OpenSheets()
                    Assert.Empty(answers.Texts)
                    Assert.Equal("", m_frmSheets.txtSheetNo.Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub NewSheetOnANewDatabaseIsStoredWithTheEmployeePickedAndIsInTheSheetReport()
        OnANewDatabase(
            Sub()
                ' Only master data is stored, no sheet, so btnNew makes the database's first
                ' sheet.
                ArrangeMasterData()
                Using answers As New DialogAnswerer(DialogResult.OK)
                    OpenSheets()
                    ' The employee is picked from the combo's list, then New (*) starts the sheet
                    m_frmSheets.ucEmployees.SelectedIndex = m_frmSheets.ucEmployees.Items.IndexOf(m_strName)
                    m_frmSheets.btnNew.PerformClick()
                    ' The database had no sheet before, so MAX is the sheet btnNew stored.
                    Dim intSheet As Integer = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
                    Assert.Equal(m_intEmployeeID, CInt(m_fixture.Scalar("SELECT SheetEmployeeID FROM tblSheets WHERE SheetID = @s", New SqlParameter("@s", intSheet))))

                    ' The bin is added straight to the database, giving the report exactly one row
                    ' to show.
                    Dim intBin As Integer = AddBin(intSheet, 10.0F, 5)
                    Dim rdShown As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
                    ' btnPrintSheetReport shows the viewer modally. The answer keeps its
                    ' ReportDocument and closes the viewer, so PerformClick returns.
                    WhileModal(Function(frm) TypeOf frm Is frmReportViewer,
                               Sub(frm)
                                   rdShown = DirectCast(CType(frm, frmReportViewer).crvReport.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                                   frm.Close()
                               End Sub,
                               Sub() m_frmSheets.btnPrintSheetReport.PerformClick())
                    ' The report's data has exactly one row: the bin, joined to the first name of
                    ' the employee picked in the combo.
                    Dim drRow As DataRow = Assert.Single(CType(rdShown.DataSource, DataView).Table.Rows.Cast(Of DataRow)())
                    Assert.Equal(intBin, CInt(drRow("BinID")))
                    Assert.Equal(m_strName, CStr(drRow("FirstName")))
                    Assert.Empty(answers.Texts)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub NewSheetTakesABinWithTwoDetailLinesSavedAndTotalled()
        ' The last sheet has a bin already (the first bin of an empty tblBin gets a message from GetNewBinNo).
        AddBin(ArrangeSheet(), 3.5F, 4)
        ' The highest SheetID before New, to prove that btnNew stored a new sheet.
        Dim intLastBefore As Integer = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            ' The assertions below expect the new sheet to carry m_intEmployeeID, the employee of
            ' the sheet the window opened on.
            m_frmSheets.btnNew.PerformClick()
            Application.DoEvents()
            Dim intSheetID As Integer = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
            Assert.Empty(answers.Texts)
            Assert.NotEqual(intLastBefore, intSheetID)
            Assert.Equal(CStr(intSheetID), m_frmSheets.txtSheetNo.Text)
            Assert.Equal(m_intEmployeeID, CInt(m_fixture.Scalar("SELECT SheetEmployeeID FROM tblSheets WHERE SheetID = @s", New SqlParameter("@s", intSheetID))))
            ' A new sheet starts with no bins.
            Assert.Equal(0, m_frmSheets.ugSheetBinSubForm.Rows.Count)

            ' F5 starts a blank bin; the user picks its destination and product, and leaves the row.
            PressKey(Keys.F5)
            Dim ugBins As UltraGrid = m_frmSheets.ugSheetBinSubForm
            ' F5 leaves the blank bin as the grid's active row.
            Dim rowBin As UltraGridRow = ugBins.ActiveRow
            Assert.Empty(answers.Texts)
            rowBin.Cells("BinDestinationID").Value = m_intDestinationID
            rowBin.Cells("BinProductID").Value = m_intProductID
            ' Committing the row stores the bin, which is then the new sheet's only bin.
            ugBins.UpdateData()
            Application.DoEvents()
            ' The query expects exactly one bin on this sheet, and that bin must be the row in the
            ' grid.
            Dim intBinID As Integer = CInt(m_fixture.Scalar("SELECT BinID FROM tblBin WHERE BinSheetID = @s", New SqlParameter("@s", intSheetID)))
            Assert.Equal(intBinID, CInt(rowBin.Cells("BinID").Value))

            ' Two boats' lines in the bin details grid, saved line by line and rolled up into the bin.
            ugBins.ActiveRow = BinRow(intBinID)
            ' Making the bin active loads its details grid, which is still empty; AddDetailLine
            ' then adds to it.
            Application.DoEvents()
            ' Worked totals: 12.5 + 7.25 = 19.75 kg and 30 + 11 = 41 fish, both in the text boxes
            ' and in tblBin.
            AddDetailLine(m_intBoatA, 12.5F, 30)
            AddDetailLine(m_intBoatB, 7.25F, 11)

            ' Sorted by weight, so boat A's 12.5 line comes first and boat B's 7.25 line second.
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
            ' After the roll-up, BinBoatID is boat B's, the line entered last, even though boat
            ' A's line is heavier.
            Assert.Equal(m_intBoatB, CInt(dtBin.Rows(0)("BinBoatID")))
            Assert.Equal(m_intSpeciesID, CInt(dtBin.Rows(0)("BinFishSpeciesID")))
            Assert.Equal(m_intDestinationID, CInt(dtBin.Rows(0)("BinDestinationID")))
            ' The serial is made from the bin number when the bin is started (L local, E export)
            Assert.Contains(CStr(dtBin.Rows(0)("BoxSerialNo")), {"L" & intBinID, "E" & intBinID})

            ' The totals grids after Refresh Totals
            m_frmSheets.btnRefreshTotals.PerformClick()
            Application.DoEvents()
            ' The 3 is the number of decimal places to which the two doubles must agree.
            Assert.Equal(19.75, CDbl(m_frmSheets.ugSheetsTotalAll.Rows(0).Cells("SumOfBinTotalWeight").Value), 3)
            Assert.Equal(1, CInt(m_frmSheets.ugSheetsTotalAll.Rows(0).Cells("CountOfBinID").Value))
            ' The bin counts in the stock totals because its destination has DestinationStock 1,
            ' so the non-stock grid stays empty.
            Assert.Equal(1, CInt(m_frmSheets.ugSheetsTotalStock.Rows(0).Cells("CountOfBinID").Value))
            Assert.Equal(0, m_frmSheets.ugSheetTotalsNonStock.Rows.Count)
            Assert.Equal(m_intDestinationID, CInt(m_frmSheets.ugSheetDestTotals.Rows(0).Cells("BinDestinationID").Value))
            ' Each row becomes "name=weight" and the list is sorted, so the order of the grid's
            ' rows does not matter.
            Dim astrBoats As String() = m_frmSheets.ugSheetBoatTotals.Rows.Cast(Of UltraGridRow)().Select(Function(r) CStr(r.Cells("BoatName").Value) & "=" & CDbl(r.Cells("SumOfBinDetailsBoatWeight").Value)).OrderBy(Function(s) s).ToArray()
            Assert.Equal({m_strName & " Boat A=12.5", m_strName & " Boat B=7.25"}, astrBoats)
            ' The only messages: the new bin's default destination (20) is not in this database's list.
            Assert.All(answers.Texts, Sub(t) Assert.Equal("Item is not in list!", t))
        End Using
    End Sub


    <Fact>
    Public Sub BrowsingMovesBetweenSheetsAndShowsEachSheetsBins()
        ' Two sheets with one bin each. Sheet 2 is the last one, so the window opens on it.
        Dim intSheet1 As Integer = ArrangeSheet()
        Dim intBin1 As Integer = AddBin(intSheet1, 10.0F, 5)
        Dim intSheet2 As Integer = AddSheet()
        Dim intBin2 As Integer = AddBin(intSheet2, 20.0F, 8)
        ' Sheets that other tests stored without an employee get one (the program always gives one).
        m_fixture.Execute("UPDATE tblSheets SET SheetEmployeeID = @e WHERE SheetEmployeeID IS NULL", New SqlParameter("@e", m_intEmployeeID))
        ' Sheet 1 gets 7 daily staff while sheet 2 has 0, so showing the wrong field or the wrong
        ' sheet's value shows up.
        m_fixture.Execute("UPDATE tblSheets SET SheetDailyStaff = 7 WHERE SheetID = @s", New SqlParameter("@s", intSheet1))
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            ' The window opens on the last sheet.
            Assert.Equal(CStr(intSheet2), m_frmSheets.txtSheetNo.Text)
            Assert.Equal("0", m_frmSheets.txtDailyStaff.Text)
            Assert.Equal(intBin2, CInt(Assert.Single(m_frmSheets.ugSheetBinSubForm.Rows.Cast(Of UltraGridRow)()).Cells("BinID").Value))

            ' Previous moves to the next lower sheet, here sheet 1, since no sheet was stored
            ' between the two.
            m_frmSheets.btnPrevious.PerformClick()
            Assert.Equal(CStr(intSheet1), m_frmSheets.txtSheetNo.Text)
            ' Each sheet shows its own daily staff, not its date
            Assert.Equal("7", m_frmSheets.txtDailyStaff.Text)
            Assert.Equal(intBin1, CInt(Assert.Single(m_frmSheets.ugSheetBinSubForm.Rows.Cast(Of UltraGridRow)()).Cells("BinID").Value))
            ' The first bin is selected, with its detail lines and totals
            Assert.Equal(intBin1, CInt(Assert.Single(m_frmSheets.ugSheetBinDetailsSubForm.Rows.Cast(Of UltraGridRow)()).Cells("BinDetailsID").Value))
            Assert.Equal("10", m_frmSheets.txtTotalBinWeight.Text)
            Assert.Equal(10.0, CDbl(m_frmSheets.ugSheetsTotalAll.Rows(0).Cells("SumOfBinTotalWeight").Value), 3)

            m_frmSheets.btnNext.PerformClick()
            Assert.Equal(CStr(intSheet2), m_frmSheets.txtSheetNo.Text)
            ' Next on the last sheet stays there
            m_frmSheets.btnNext.PerformClick()
            Assert.Equal(CStr(intSheet2), m_frmSheets.txtSheetNo.Text)

            ' First goes to the lowest SheetID in the shared database, which may be another test's
            ' sheet.
            m_frmSheets.btnFirst.PerformClick()
            Assert.Equal(CStr(m_fixture.Scalar("SELECT MIN(SheetID) FROM tblSheets")), m_frmSheets.txtSheetNo.Text)
            ' Last returns to this test's newest sheet.
            m_frmSheets.btnLast.PerformClick()
            Assert.Equal(CStr(intSheet2), m_frmSheets.txtSheetNo.Text)
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub BrowsingStepsOverADeletedSheet()
        Dim intSheet1 As Integer = ArrangeSheet()
        Dim intBin1 As Integer = AddBin(intSheet1, 10.0F, 5)
        Dim intDeleted As Integer = AddSheet()
        Dim intSheet3 As Integer = AddSheet()
        AddBin(intSheet3, 20.0F, 8)
        ' Deleting the middle sheet leaves a gap, e.g. sheets 10 and 12 with 11 gone. Previous
        ' from 12 must land on 10, and Next from 10 on 12.
        m_fixture.Execute("DELETE FROM tblSheets WHERE SheetID = @s", New SqlParameter("@s", intDeleted))
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            Assert.Equal(CStr(intSheet3), m_frmSheets.txtSheetNo.Text)

            m_frmSheets.btnPrevious.PerformClick()
            Assert.Equal(CStr(intSheet1), m_frmSheets.txtSheetNo.Text)
            Assert.Equal(intBin1, CInt(Assert.Single(m_frmSheets.ugSheetBinSubForm.Rows.Cast(Of UltraGridRow)()).Cells("BinID").Value))

            m_frmSheets.btnNext.PerformClick()
            Assert.Equal(CStr(intSheet3), m_frmSheets.txtSheetNo.Text)
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub BinGridShowsAnAfternoonBinsTimeOnThe24HourClock()
        Dim intBin As Integer = AddBin(ArrangeSheet(), 10.0F, 5)
        ' Sets the time to 14:05:09 today. A 12-hour format would show 02 and fail the check.
        m_fixture.Execute("UPDATE tblBin SET BinTime = @Time WHERE BinID = @Bin", New SqlParameter("@Time", Date.Today.Add(New TimeSpan(14, 5, 9))), New SqlParameter("@Bin", intBin))
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            Assert.Equal("14:05:09", BinRow(intBin).Cells("BinTime").Text)
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub FindSheetJumpsToItAndRefusesANumberThatIsNoSheet()
        Dim intSheet1 As Integer = ArrangeSheet()
        Dim intBin1 As Integer = AddBin(intSheet1, 10.0F, 5)
        AddBin(AddSheet(), 20.0F, 8)
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            ' The answer is typed into the box whose prompt matches exactly, and the number found
            ' is shown.
            AnswerInputBox("Please enter the sheet number you want to find.", CStr(intSheet1), Sub() m_frmSheets.btnFindSheets.PerformClick())
            Assert.Equal(CStr(intSheet1), m_frmSheets.txtSheetNo.Text)
            Assert.Equal(intBin1, CInt(Assert.Single(m_frmSheets.ugSheetBinSubForm.Rows.Cast(Of UltraGridRow)()).Cells("BinID").Value))
            Assert.Empty(answers.Texts)

            ' 100 above the highest SheetID, so no sheet has this number.
            Dim intNoSheet As Integer = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets")) + 100
            AnswerInputBox("Please enter the sheet number you want to find.", CStr(intNoSheet), Sub() m_frmSheets.btnFindSheets.PerformClick())
            ' The refusal is the only message of the whole test.
            Assert.Equal({"The Sheet no you tried to find, does not exists !"}, answers.Texts)
            ' Still on the sheet found before: its next sheet is the one after it
            m_frmSheets.btnNext.PerformClick()
            ' The expected number relies on the second sheet having taken the SheetID right after
            ' intSheet1.
            Assert.Equal(CStr(intSheet1 + 1), m_frmSheets.txtSheetNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FindBinOpensItsSheetWithTheBinSelected()
        Dim intSheet1 As Integer = ArrangeSheet()
        Dim intBin1 As Integer = AddBin(intSheet1, 10.0F, 5)
        ' A second bin on the same sheet, so finding it must select a row other than the first.
        Dim intBin2 As Integer = AddBin(intSheet1, 4.5F, 3)
        AddBin(AddSheet(), 20.0F, 8)
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            AnswerInputBox("Please enter the bin number you want to find.", CStr(intBin2), Sub() m_frmSheets.btnFindBin.PerformClick())
            Assert.Equal(CStr(intSheet1), m_frmSheets.txtSheetNo.Text)
            Assert.Equal(2, m_frmSheets.ugSheetBinSubForm.Rows.Count)
            Assert.Equal(intBin2, CInt(m_frmSheets.ugSheetBinSubForm.ActiveRow.Cells("BinID").Value))
            Assert.Equal(intBin2, CInt(Assert.Single(m_frmSheets.ugSheetBinDetailsSubForm.Rows.Cast(Of UltraGridRow)()).Cells("BinDetailsID").Value))
            ' "4.5" is the found bin's weight, so the totals follow the selected bin.
            Assert.Equal("4.5", m_frmSheets.txtTotalBinWeight.Text)
            ' The sheet's first bin, whose row is the one active once the sheet is shown
            AnswerInputBox("Please enter the bin number you want to find.", CStr(intBin1), Sub() m_frmSheets.btnFindBin.PerformClick())
            Assert.Equal(intBin1, CInt(m_frmSheets.ugSheetBinSubForm.ActiveRow.Cells("BinID").Value))
            Assert.Equal(intBin1, CInt(Assert.Single(m_frmSheets.ugSheetBinDetailsSubForm.Rows.Cast(Of UltraGridRow)()).Cells("BinDetailsID").Value))
            Assert.Equal("10", m_frmSheets.txtTotalBinWeight.Text)
            Assert.Empty(answers.Texts)

            ' 100 above the highest BinID, so no bin has this number.
            Dim intNoBin As Integer = CInt(m_fixture.Scalar("SELECT MAX(BinID) FROM tblBin")) + 100
            AnswerInputBox("Please enter the bin number you want to find.", CStr(intNoBin), Sub() m_frmSheets.btnFindBin.PerformClick())
            Assert.Equal({"The Bin no you tried to find, does not exists !"}, answers.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteCurrentBinTakesItOffTheSheet()
        Dim intSheet As Integer = ArrangeSheet()
        Dim intBin1 As Integer = AddBin(intSheet, 10.0F, 5)
        Dim intBin2 As Integer = AddBin(intSheet, 4.5F, 3)
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            ' Selecting bin 2 makes it the one the delete button acts on.
            m_frmSheets.ugSheetBinSubForm.ActiveRow = BinRow(intBin2)
            Application.DoEvents()
            m_frmSheets.btnDeleteCurrentBin.PerformClick()
            Application.DoEvents()
            ' The confirmation names the bin, and the answerer's OK lets the delete go ahead.
            Assert.Equal({"Are you sure you want to delete bin no : " & intBin2 & " ?"}, answers.Texts)
            Assert.Equal(0, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblBin WHERE BinID = @b", New SqlParameter("@b", intBin2))))
            Assert.Equal(1, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblBin WHERE BinID = @b", New SqlParameter("@b", intBin1))))
            Assert.Equal(intBin1, CInt(Assert.Single(m_frmSheets.ugSheetBinSubForm.Rows.Cast(Of UltraGridRow)()).Cells("BinID").Value))
            ' The totals are recalculated to the 10 kg of the bin that is left.
            Assert.Equal(10.0, CDbl(m_frmSheets.ugSheetsTotalAll.Rows(0).Cells("SumOfBinTotalWeight").Value), 3)
            Assert.Equal(intBin1, CInt(Assert.Single(m_frmSheets.ugSheetBinDetailsSubForm.Rows.Cast(Of UltraGridRow)()).Cells("BinDetailsID").Value))

            ' The sheet's last bin: no bin and no detail line is left on show
            m_frmSheets.btnDeleteCurrentBin.PerformClick()
            Application.DoEvents()
            Assert.Equal(0, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblBin WHERE BinSheetID = @s", New SqlParameter("@s", intSheet))))
            Assert.Equal(0, m_frmSheets.ugSheetBinSubForm.Rows.Count)
            Assert.Equal(0, m_frmSheets.ugSheetBinDetailsSubForm.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DetailLineIsEnteredInTheDetailsGridClickedWhileTheNewBinsCellIsBeingEdited()
        ' A bin is stored first so that the bin started with F5 is not tblBin's first; that case
        ' gets a message.
        AddBin(ArrangeSheet(), 3.5F, 4)
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            ' F5 starts a bin with its destination cell being edited; the destination is typed there
            PressKey(Keys.F5)
            ' The grid's cell editor is the EditingControl of a DataGridView inside the grid.
            ' Setting its Text types into the destination cell without committing it.
            m_frmSheets.ugSheetBinSubForm.Controls.OfType(Of DataGridView)().Single().EditingControl.Text = CStr(m_intDestinationID)
            ' The new bin already has its BinID while its cell is still being edited.
            Dim intBinID As Integer = CInt(m_frmSheets.ugSheetBinSubForm.ActiveRow.Cells("BinID").Value)

            ' A click into the empty details grid, then Down there starts the bin's detail line
            Dim ugDetails As UltraGrid = m_frmSheets.ugSheetBinDetailsSubForm
            ' The point is half the details grid's size, e.g. 200 x 120 gives (100, 60), and is
            ' taken as a point in the DataGridView inside it.
            ClickAt(ugDetails.Controls.OfType(Of DataGridView)().Single(), New Point(ugDetails.Width \ 2, ugDetails.Height \ 2))
            ' The click gives the focus to the details grid, and Down there starts one detail
            ' line; Assert.Single checks that exactly one appears.
            PressKeyWhereTheFocusIs(Keys.Down)
            Dim rowLine As UltraGridRow = Assert.Single(ugDetails.Rows.Cast(Of UltraGridRow)())
            ' The new line carries the BinID of the bin being edited in the bin grid.
            Assert.Equal(intBinID, CInt(rowLine.Cells("BinDetailsID").Value))
            rowLine.Cells("BinDetailsBoatID").Value = m_intBoatA
            rowLine.Cells("BinDetailsFishSpeciesID").Value = m_intSpeciesID
            rowLine.Cells("BinDetailsBoatWeight").Value = 12.5F
            rowLine.Cells("BinDetailsBoatCount").Value = 30
            ' Down again leaves the line for a next one, and the line is saved
            PressKeyWhereTheFocusIs(Keys.Down)
            ' The line is in tblBinDetails, so leaving it with Down saved it.
            Assert.Equal(12.5F, CSng(m_fixture.Scalar("SELECT BinDetailsBoatWeight FROM tblBinDetails WHERE BinDetailsID = @b AND BinDetailsBoatID = @boat", New SqlParameter("@b", intBinID), New SqlParameter("@boat", m_intBoatA))))
            Assert.Equal("12.5", m_frmSheets.txtTotalBinWeight.Text)
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub PrintLabelAndTagPrintTheCurrentBin()
        Dim intSheet As Integer = ArrangeSheet()
        AddBin(intSheet, 10.0F, 5)
        Dim intBin2 As Integer = AddBin(intSheet, 4.5F, 3)
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            ' Bin 2 is made active so that the labels printed must be its own and not the first
            ' bin's.
            m_frmSheets.ugSheetBinSubForm.ActiveRow = BinRow(intBin2)
            Application.DoEvents()
            ' Printing writes one file to m_strLabelFolder; Single fails if there is none or more
            ' than one.
            m_frmSheets.btnPrintLabel.PerformClick()
            Dim astrLabel() As String = File.ReadAllLines(Directory.GetFiles(m_strLabelFolder).Single())
            Assert.Contains("Template: " & Path.Combine(Settings.ExLabelPath, Settings.MultiLabel), astrLabel)
            Assert.Contains("BinID = " & intBin2, astrLabel)
            ' The serial is the "L" plus bin number that AddBin stored.
            Assert.Contains("BoxSerialNo = L" & intBin2, astrLabel)
            Assert.Contains("FishSpeciesCommonName = " & m_strName, astrLabel)
            ' Sums over the bin's detail lines. Its only line has 3 fish and 4.5 kg.
            Assert.Contains("SumOfBinDetailsBoatCount = 3", astrLabel)
            Assert.Contains("SumOfBinDetailsBoatWeight = 4.5", astrLabel)

            m_frmSheets.btnPrintTag.PerformClick()
            ' The folder now holds two files; the tag is the one whose lines differ from the
            ' label's.
            Dim strTag As String = Directory.GetFiles(m_strLabelFolder).Single(Function(f) Not File.ReadAllLines(f).SequenceEqual(astrLabel))
            Dim astrTag() As String = File.ReadAllLines(strTag)
            ' The tag uses the small template, MultiLabelSmall, where the label used MultiLabel.
            Assert.Contains("Template: " & Path.Combine(Settings.ExLabelPath, Settings.MultiLabelSmall), astrTag)
            Assert.Contains("BinID = " & intBin2, astrTag)
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub SheetReportShowsTheSheetsBins()
        Dim intSheet As Integer = ArrangeSheet()
        Dim intBin As Integer = AddBin(intSheet, 10.0F, 5)
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            Dim rdShown As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
            ' The report viewer is modal. Its ReportDocument is kept and the viewer closed, so the
            ' click returns.
            WhileModal(Function(frm) TypeOf frm Is frmReportViewer,
                       Sub(frm)
                           rdShown = DirectCast(CType(frm, frmReportViewer).crvReport.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                           frm.Close()
                       End Sub,
                       Sub() m_frmSheets.btnPrintSheetReport.PerformClick())
            Assert.NotNull(rdShown)
            ' The report file is rptSheets.rpt in Settings.ReportPath.
            Assert.Equal(Path.Combine(Settings.ReportPath, "rptSheets.rpt"), rdShown.FileName)
            Dim dvSheets As DataView = CType(rdShown.DataSource, DataView)
            ' The report's data is a view of a table named "Sheets", holding one row for the
            ' sheet's single bin.
            Assert.Equal("Sheets", dvSheets.Table.TableName)
            Dim drRow As DataRow = Assert.Single(dvSheets.Table.Rows.Cast(Of DataRow)())
            Assert.Equal(intSheet, CInt(drRow("SheetID")))
            Assert.Equal(intBin, CInt(drRow("BinID")))
            Assert.Equal(m_strName, CStr(drRow("FirstName")))
            ' Each parameter field's Name and CurrentValue are read by late binding through
            ' CallByName. The expected entry is e.g. "Sheets=42" for sheet 42.
            Assert.Contains("Sheets=" & intSheet, rdShown.ParameterFields.Cast(Of Object)().Select(Function(p) CStr(CallByName(p, "Name", CallType.Get)) & "=" & CStr(CallByName(p, "CurrentValue", CallType.Get))))
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub SnapshotCopiesTheSheetsBinsOnceTheSnapshotPasswordIsGiven()
        ' An earlier sheet without a snapshot, to check later that the button's lock follows the
        ' sheet.
        Dim intOtherSheet As Integer = ArrangeSheet()
        Dim intSheet As Integer = AddSheet()
        Dim intBin As Integer = AddBin(intSheet, 10.0F, 5)
        ' A new database may have no registration row, and the password lives in that row.
        If CInt(m_fixture.Scalar("SELECT COUNT(*) FROM [tblRegistration]")) = 0 Then
            m_fixture.Execute("INSERT INTO [tblRegistration] ([Company]) VALUES (@Company)", New SqlParameter("@Company", "Test"))
        End If
        ' Every registration row gets the password "Snap1".
        m_fixture.Execute("UPDATE [tblRegistration] SET [SnapshotPassword] = @Password", New SqlParameter("@Password", "Snap1"))
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            Dim blnStillOpen As Boolean
            WhileModal(Function(frm) TypeOf frm Is frmSnapshotVerification,
                       Sub(frm)
                           Dim frmPassword As frmSnapshotVerification = CType(frm, frmSnapshotVerification)
                           ' A wrong password first: the dialog says so and stays open for another try
                           frmPassword.txtPassword.Text = "wrong"
                           frmPassword.btnOk.PerformClick()
                           ' Still visible with DialogResult None means the wrong password left
                           ' the dialog open.
                           blnStillOpen = frmPassword.Visible AndAlso frmPassword.DialogResult = DialogResult.None
                           frmPassword.txtPassword.Text = "Snap1"
                           ' The right password closes the dialog, and the snapshot runs.
                           frmPassword.btnOk.PerformClick()
                       End Sub,
                       Sub() m_frmSheets.btnSnapshot.PerformClick())
            Assert.True(blnStillOpen)
            ' Exactly these two messages, in this order, each answered with OK.
            Assert.Equal({"Invalid Password Entered !, Please try again.", "Snapshot Operation Completed Successfully"}, answers.Texts)
            Assert.True(m_frmSheets.chkSnapshot.Checked)
            ' The snapshot copies the bin row and its detail line into the snapshot tables.
            Assert.Equal(1, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblBinSnapshot WHERE BinID = @b AND BinSheetID = @s", New SqlParameter("@b", intBin), New SqlParameter("@s", intSheet))))
            Assert.Equal(1, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblBinDetailsSnapshot WHERE BinDetailsID = @b", New SqlParameter("@b", intBin))))

            ' Taken once: the sheet keeps its flag and the button stays locked on it, not on another sheet
            Assert.True(CBool(m_fixture.Scalar("SELECT SheetSnapshot FROM tblSheets WHERE SheetID = @s", New SqlParameter("@s", intSheet))))
            Assert.False(m_frmSheets.btnSnapshot.Enabled)
            ' On the earlier sheet, which has no snapshot, the flag is clear and the button is
            ' enabled again.
            m_frmSheets.btnPrevious.PerformClick()
            Assert.Equal(CStr(intOtherSheet), m_frmSheets.txtSheetNo.Text)
            Assert.False(m_frmSheets.chkSnapshot.Checked)
            Assert.True(m_frmSheets.btnSnapshot.Enabled)
            ' Back on the snapshot sheet, the flag and the lock are shown again.
            m_frmSheets.btnNext.PerformClick()
            Assert.True(m_frmSheets.chkSnapshot.Checked)
            Assert.False(m_frmSheets.btnSnapshot.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BoatTripInfoShowsTheSheetsTripsAndTheLinesOfTheBinsBoat()
        ' The first sheet gets no trip information; the second gets a bin and a trip.
        Dim intNoTripSheet As Integer = ArrangeSheet()
        Dim intSheet As Integer = AddSheet()
        AddBin(intSheet, 10.0F, 5)
        ' Boat A's trip on the sheet, with 40 pots; the moon phase and temperature are filled as
        ' well.
        m_fixture.Execute("INSERT INTO tblBoatTrip (fldBoatTripSheetID, fldBoatTripBoatID, fldBoatTripNoPots, fldBoatTripMoonPhase, fldBoatTripTemp) VALUES (@s, @b, 40, 0.5, 14)",
                          New SqlParameter("@s", intSheet), New SqlParameter("@b", m_intBoatA))
        ' Two trip lines, numbered 1 and 2, for the same boat and sheet.
        For intLine As Integer = 1 To 2
            m_fixture.Execute("INSERT INTO tblBoatTripLine (fldBoatTripSheetID, fldBoatTripBoatID, fldBoatTripLineNo, fldBoatTripLinePots, fldBoatTripLineLAT, fldBoatTripLineLON, fldBoatTripLineDepth, fldBoatTripLineBaskets) VALUES (@s, @b, @n, 20, -41.2, 174.8, 30, 2)",
                              New SqlParameter("@s", intSheet), New SqlParameter("@b", m_intBoatA), New SqlParameter("@n", intLine))
        Next
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            ' The sheet has its trip information
            Assert.Equal(Color.Black, m_frmSheets.btnBoatTripInfo.ForeColor)
            ' The trip window is not modal: it is found in OpenForms after DoEvents, not through
            ' WhileModal.
            m_frmSheets.btnBoatTripInfo.PerformClick()
            Application.DoEvents()
            Dim frmTrip As frmSheetBoatTripInfo = Application.OpenForms.OfType(Of frmSheetBoatTripInfo)().Single()
            Dim rowTrip As UltraGridRow = Assert.Single(frmTrip.ugSheetBoatTripSubform.Rows.Cast(Of UltraGridRow)())
            Assert.Equal(m_strName & " Boat A", CStr(rowTrip.Cells("BoatName").Value))
            Assert.Equal(40, CInt(rowTrip.Cells("fldBoatTripNoPots").Value))
            ' The trip's lines are listed in line-number order.
            Assert.Equal({1, 2}, frmTrip.ugSheetBoatTripLine.Rows.Cast(Of UltraGridRow)().Select(Function(r) CInt(r.Cells("fldBoatTripLineNo").Value)).ToArray())
            frmTrip.btnClose.PerformClick()
            ' The sheet before it has none
            m_frmSheets.btnPrevious.PerformClick()
            Assert.Equal(CStr(intNoTripSheet), m_frmSheets.txtSheetNo.Text)
            ' The button turns red on a sheet with no trip information.
            Assert.Equal(Color.Red, m_frmSheets.btnBoatTripInfo.ForeColor)
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub F4StartsABinLikeTheLastOneAfterPrintingTheCurrentBinsLabel()
        Dim intSheet As Integer = ArrangeSheet()
        Dim intBin As Integer = AddBin(intSheet, 10.0F, 5)
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            ' F4 prints the current bin's label, then starts a new bin copied from the last one.
            PressKey(Keys.F4)
            ' The label file printed by F4 is the only file in the folder, and it names the
            ' current bin.
            Dim astrLabel() As String = File.ReadAllLines(Directory.GetFiles(m_strLabelFolder).Single())
            Assert.Contains("BinID = " & intBin, astrLabel)

            Dim ugBins As UltraGrid = m_frmSheets.ugSheetBinSubForm
            ' F4 leaves the new bin's product cell in edit mode.
            Assert.Equal("BinProductID", ugBins.ActiveCell.Column.Key)
            ' The product is typed into the cell F4 left in edit mode
            ugBins.Controls.OfType(Of DataGridView)().Single().EditingControl.Text = CStr(m_intProductID)
            ugBins.UpdateData()
            Application.DoEvents()
            ' The new bin is this sheet's only other bin.
            Dim dtNew As DataTable = clsDbGeneral.GetDataTable("SELECT * FROM tblBin WHERE BinSheetID = " & intSheet & " AND BinID <> " & intBin)
            Dim drNew As DataRow = Assert.Single(dtNew.Rows.Cast(Of DataRow)())
            ' The destination, boat and species are copied from the last bin; only the product was
            ' typed.
            Assert.Equal(m_intDestinationID, CInt(drNew("BinDestinationID")))
            Assert.Equal(m_intBoatA, CInt(drNew("BinBoatID")))
            Assert.Equal(m_intSpeciesID, CInt(drNew("BinFishSpeciesID")))
            Assert.Equal(m_intProductID, CInt(drNew("BinProductID")))
            ' The grid now shows both bins.
            Assert.Equal(2, ugBins.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PalletsBulkPrintAndDestinationLabelsOpenForTheSheet()
        Dim intSheet As Integer = ArrangeSheet()
        AddBin(intSheet, 10.0F, 5)
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            Dim lngBulkSheet As Long
            Dim lngDestinationSheet As Long
            ' The bulk print dialog is modal. Its SheetID is recorded, and setting DialogResult
            ' closes it.
            WhileModal(Function(frm) TypeOf frm Is frmBulkPrint,
                       Sub(frm)
                           lngBulkSheet = CType(frm, frmBulkPrint).SheetID
                           frm.DialogResult = DialogResult.Cancel
                       End Sub, Sub() m_frmSheets.btnBulkPrint.PerformClick())
            ' The destination labels dialog is handled the same way.
            WhileModal(Function(frm) TypeOf frm Is frmBulkPrintDestination,
                       Sub(frm)
                           lngDestinationSheet = CType(frm, frmBulkPrintDestination).SheetID
                           frm.DialogResult = DialogResult.Cancel
                       End Sub, Sub() m_frmSheets.btnDestinationLabels.PerformClick())
            Assert.Equal(CLng(intSheet), lngBulkSheet)
            Assert.Equal(CLng(intSheet), lngDestinationSheet)

            ' brnOpenPallets opens frmPallet without blocking, so it is found in OpenForms.
            m_frmSheets.brnOpenPallets.PerformClick()
            Application.DoEvents()
            Dim frmPallets As frmPallet = Application.OpenForms.OfType(Of frmPallet)().Single()
            Assert.True(frmPallets.Visible)
            ' Dispose here, because the class's Dispose closes only frmSheet* forms and the report
            ' viewer.
            frmPallets.Dispose()
            Assert.Empty(answers.Texts)
        End Using
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub BinDetailsRefuseASecondLineForTheSameBoat()
        Dim intSheet As Integer = ArrangeSheet()
        Dim intBin As Integer = AddBin(intSheet, 10.0F, 5)
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            m_frmSheets.ugSheetBinSubForm.ActiveRow = BinRow(intBin)
            Application.DoEvents()
            ' The bin's line is boat A's; another line for boat A is kept back, one for boat B is saved
            AddDetailLine(m_intBoatA, 3.0F, 2)
            ' The refusal message is shown, and the bin still has one detail line in the database.
            Assert.Equal({"Sorry, that boat is already in the list."}, answers.Texts)
            Assert.Equal(1, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblBinDetails WHERE BinDetailsID = @b", New SqlParameter("@b", intBin))))
            ' The refused line stays in the details grid as its active row. Changing its boat to B
            ' and committing it saves the line.
            m_frmSheets.ugSheetBinDetailsSubForm.ActiveRow.Cells("BinDetailsBoatID").Value = m_intBoatB
            m_frmSheets.ugSheetBinDetailsSubForm.UpdateData()
            Application.DoEvents()
            Assert.Equal(2, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblBinDetails WHERE BinDetailsID = @b", New SqlParameter("@b", intBin))))
            ' The bin's total becomes 10 + 3 = 13 kg.
            Assert.Equal(13.0F, CSng(m_fixture.Scalar("SELECT BinTotalWeight FROM tblBin WHERE BinID = @b", New SqlParameter("@b", intBin))))
        End Using
    End Sub

    <Fact>
    Public Sub SerialNumberOfAKeyedBinIsItsNumberAfterLForALocalAndEForAnExportDestination()
        Dim intSheet As Integer = ArrangeSheet()
        AddBin(intSheet, 10.0F, 5)
        ' DestinationLocal 0 makes this an export destination.
        Dim intExport As Integer = AddRow("tblDestination", "DestinationID", "DestinationName", m_strName & " Export", "DestinationLocal, DestinationStock, DestinationWeightResolution", "0, 1, 1")
        Using answers As New DialogAnswerer(DialogResult.OK)
            OpenSheets()
            ' F6 starts a bin with the last bin's destination: the local one, then the export one.
            PressKey(Keys.F6)
            ' Committing the row stores the bin started by F6.
            m_frmSheets.ugSheetBinSubForm.UpdateData()
            Application.DoEvents()
            ' The sheet's highest BinID is the bin just stored.
            Dim intLocalBin As Integer = CInt(m_fixture.Scalar("SELECT MAX(BinID) FROM tblBin WHERE BinSheetID = @s", New SqlParameter("@s", intSheet)))
            ' The last bin's destination was local, so the serial starts with L.
            Assert.Equal("L" & intLocalBin, CStr(m_fixture.Scalar("SELECT BoxSerialNo FROM tblBin WHERE BinID = @b", New SqlParameter("@b", intLocalBin))))

            ' The new bin's destination is switched to export in the database. Refresh Totals
            ' re-reads the sheet, so the next F6 copies the export destination.
            m_fixture.Execute("UPDATE tblBin SET BinDestinationID = @d WHERE BinID = @b", New SqlParameter("@d", intExport), New SqlParameter("@b", intLocalBin))
            m_frmSheets.btnRefreshTotals.PerformClick()
            PressKey(Keys.F6)
            m_frmSheets.ugSheetBinSubForm.UpdateData()
            Application.DoEvents()
            Dim intExportBin As Integer = CInt(m_fixture.Scalar("SELECT MAX(BinID) FROM tblBin WHERE BinSheetID = @s", New SqlParameter("@s", intSheet)))
            Assert.NotEqual(intLocalBin, intExportBin)
            ' An export destination gives the serial "E" plus the bin number.
            Assert.Equal("E" & intExportBin, CStr(m_fixture.Scalar("SELECT BoxSerialNo FROM tblBin WHERE BinID = @b", New SqlParameter("@b", intExportBin))))
        End Using
    End Sub

#End Region

End Class
