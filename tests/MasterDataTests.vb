Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Boat absences, boat splits, the date range picker and the master-data windows (boats,
''' destinations, species, products, employees) against the SQL Server stand-in, each driven
''' through its own buttons and grid; then the validation branches those windows have.
''' </summary>
<Collection("Database")>
Public Class MasterDataTests
    Implements IDisposable

    ''' <summary>
    ''' Shared by every test class in the "Database" collection. xUnit runs the tests of one
    ''' collection one after another, so whole-table counts taken here are not disturbed by a
    ''' concurrent test. Rows left by other tests stay in the tables, though.
    ''' </summary>
    Private ReadOnly m_fixture As DatabaseFixture
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own prefix: "MD " followed
    ''' by the first 8 of the 32 hex digits of a fresh GUID. Names, notes and first names built from
    ''' it let the queries and FindRow pick out only the rows this test made.
    ''' </summary>
    Private ReadOnly m_strName As String = "MD " & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Each form that Open shows is kept here so Dispose can close it after the test, even when an
    ''' assertion failed partway through.
    ''' </summary>
    Private ReadOnly m_lstForms As New List(Of Form)

    ''' <summary>
    ''' Runs before each test, so the NULL updates below are repeated every time. They only touch
    ''' rows that are still NULL, so rerunning them changes nothing already set.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
        ' The windows bind check boxes to the yes/no columns, and a binding cannot show NULL there
        ' (it throws, as on .NET). The program itself always writes these columns; rows that other
        ' tests of the shared database arranged without them get No, as the program would write.
        m_fixture.Execute("UPDATE tblEmployees SET Master = 0 WHERE Master IS NULL")
        m_fixture.Execute("UPDATE tblFishSpecies SET FishSpeciesKg = 0 WHERE FishSpeciesKg IS NULL")
        m_fixture.Execute("UPDATE tblFishSpecies SET FishSpeciesReject = 0 WHERE FishSpeciesReject IS NULL")
        m_fixture.Execute("UPDATE tblDestination SET DestinationLocal = 0 WHERE DestinationLocal IS NULL")
        m_fixture.Execute("UPDATE tblDestination SET DestinationStock = 0 WHERE DestinationStock IS NULL")
        m_fixture.Execute("UPDATE tblProduct SET ProductFrozen = 0 WHERE ProductFrozen IS NULL")
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test, pass or fail. Disposing the shown forms closes their
    ''' windows so none stays open into the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In m_lstForms
            frm.Dispose()
        Next
    End Sub

#Region "Helpers"

    ''' <summary>
    ''' Creates the form through the New constraint and records it for disposal before showing it.
    ''' Show is modeless and returns at once. DoEvents then handles the window messages queued while
    ''' the form loaded, so its grids and boxes are filled before the test reads or clicks them.
    ''' </summary>
    Private Function Open(Of T As {Form, New})() As T
        Dim frm As New T
        m_lstForms.Add(frm)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Inserts a real boat with a fixed licence and reads its ID back by name. Callers pass names
    ''' that begin with m_strName, so the lookup matches only the row inserted here.
    ''' </summary>
    Private Function AddBoat(strName As String) As Integer
        m_fixture.Execute("INSERT INTO tblBoat (BoatName, BoatLicenseNo, BoatReal) VALUES (@Name, 'LIC', 1)", New SqlParameter("@Name", strName))
        Return CInt(m_fixture.Scalar("SELECT BoatID FROM tblBoat WHERE BoatName = @Name", New SqlParameter("@Name", strName)))
    End Function

    ''' <summary>
    ''' Runs a single-value query such as SELECT COUNT(*) and converts the result to Integer. The
    ''' parameters are passed through unchanged.
    ''' </summary>
    Private Function Count(strSql As String, ParamArray aspParams() As SqlParameter) As Integer
        Return CInt(m_fixture.Scalar(strSql, aspParams))
    End Function

    ''' <summary>
    ''' Compares the cell and the wanted value as text, so an Integer ID matches a cell holding
    ''' another numeric type, and a DBNull cell reads as an empty string. SingleOrDefault gives
    ''' Nothing when no top-level row matches and throws when two do, so the searched value must be
    ''' unique in the grid. That is why tests search on values carrying m_strName or a fresh ID.
    ''' </summary>
    Private Shared Function FindRow(ugGrid As UltraGrid, strColumn As String, objValue As Object) As UltraGridRow
        Return ugGrid.Rows.Cast(Of UltraGridRow)().SingleOrDefault(Function(r) r.Cells(strColumn).Value.ToString() = objValue.ToString())
    End Function

    ''' <summary>Activates the row as a click on it does, so the bound boxes show it.</summary>
    Private Shared Sub Activate(ugGrid As UltraGrid, rowRow As UltraGridRow)
        ' Pumping messages after the change lets the window finish reacting to it before the
        ' caller reads its boxes or presses a button that works on the active row.
        ugGrid.ActiveRow = rowRow
        Application.DoEvents()
    End Sub

#End Region

#Region "Jobs"

    <Fact>
    Public Sub BoatAbsence_RecordedOnThePickedDate_AndShownWhenTheDateIsPickedAgain()
        Dim intBoatID As Integer = AddBoat(m_strName & " Absent")
        ' A random day, 0 to 2999 days after a fixed start, so the day this test records on is
        ' unlikely to be one an earlier run already used.
        Dim dtDate As Date = New Date(2031, 1, 1).AddDays(New Random().Next(0, 3000))

        ' The asserts read answers.Texts as the message texts the window showed inside this block,
        ' each answered OK. An empty list means the window reported nothing.
        Using answers As New DialogAnswerer(DialogResult.OK)
            Dim frm As frmBoatAbsent = Open(Of frmBoatAbsent)()
            frm.sfCalender.SelectedDate = dtDate
            Application.DoEvents()

            ' AddNew appends a row to the grid's first band, and the cells are filled as a user
            ' would type them. UpdateData commits the row to its bound data, and the count below
            ' requires the record to be in tblAbsent by then, with no save button pressed.
            Dim rowNew As UltraGridRow = frm.ugBoatAbsent.DisplayLayout.Bands(0).AddNew()
            rowNew.Cells("AbsentBoatID").Value = intBoatID
            rowNew.Cells("AbsentReasonID").Value = 2
            rowNew.Cells("AbsentNote").Value = m_strName
            frm.ugBoatAbsent.UpdateData()
            Application.DoEvents()

            Assert.Empty(answers.Texts)
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblAbsent WHERE AbsentBoatID = @Boat AND AbsentDate = @Date AND AbsentReasonID = 2 AND AbsentNote = @Note",
                                  New SqlParameter("@Boat", intBoatID), New SqlParameter("@Date", dtDate), New SqlParameter("@Note", m_strName)))

            ' Picking the next day must reload the grid with that day's absences only, so the note
            ' disappears. Picking the original day again must show it once more.
            frm.sfCalender.SelectedDate = dtDate.AddDays(1)
            Application.DoEvents()
            Assert.Null(FindRow(frm.ugBoatAbsent, "AbsentNote", m_strName))
            frm.sfCalender.SelectedDate = dtDate
            Application.DoEvents()
            Assert.NotNull(FindRow(frm.ugBoatAbsent, "AbsentNote", m_strName))
        End Using
    End Sub

    <Fact>
    Public Sub BoatSplit_SavedEditedAndDeleted_FromTheGrid()
        Dim intBoatID As Integer = AddBoat(m_strName & " Split")

        Using answers As New DialogAnswerer(DialogResult.OK)
            Dim frm As frmBoatSplits = Open(Of frmBoatSplits)()
            Dim rowNew As UltraGridRow = frm.ugBoatSplits.DisplayLayout.Bands(0).AddNew()
            ' 12.5 and later 8.25 are exact in binary as well as in decimal, so the equality tests
            ' on fldWeight hold whether the column stores a float or a decimal.
            rowNew.Cells("fldGraderBin").Value = 7
            rowNew.Cells("fldBoatID").Value = intBoatID
            rowNew.Cells("fldWeight").Value = 12.5
            rowNew.Cells("fldCount").Value = 4
            frm.ugBoatSplits.UpdateData()
            Application.DoEvents()
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblBoatSplits WHERE fldBoatID = @Boat AND fldGraderBin = 7 AND fldWeight = 12.5 AND fldCount = 4", New SqlParameter("@Boat", intBoatID)))

            ' Editing the same row after it was saved must update that record, not add a second
            ' one. That is why exactly one row must carry the new weight.
            rowNew.Cells("fldWeight").Value = 8.25
            frm.ugBoatSplits.UpdateData()
            Application.DoEvents()
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblBoatSplits WHERE fldBoatID = @Boat AND fldWeight = 8.25", New SqlParameter("@Boat", intBoatID)))

            ' Refresh reloads the grid, so rowNew no longer belongs to it and the saved row is
            ' found again by boat. The row is made active and selected, as a click leaves it,
            ' before Delete Current. No message may appear, and the boat's split must be gone.
            frm.btnRefresh.PerformClick()
            Dim rowSaved As UltraGridRow = FindRow(frm.ugBoatSplits, "fldBoatID", intBoatID)
            Activate(frm.ugBoatSplits, rowSaved)
            rowSaved.Selected = True
            frm.btnDeleteCurrent.PerformClick()
            Application.DoEvents()
            Assert.Empty(answers.Texts)
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblBoatSplits WHERE fldBoatID = @Boat", New SqlParameter("@Boat", intBoatID)))
        End Using
    End Sub

    <Fact>
    Public Sub DateRange_PickedInTheReportsWindow_FillsItsStartAndEndDates()
        Dim frmReportsWindow As frmReports = Open(Of frmReports)()
        Dim frmPicker As frmDateRange = Nothing
        ' A Windows Forms timer ticks only while a message loop runs. The test relies on the
        ' button showing the picker as a dialog, whose own loop keeps the timer firing while
        ' PerformClick waits. Each tick looks for the visible picker and answers it.
        Dim tmrWatch As New Timer With {.Interval = 50}
        AddHandler tmrWatch.Tick,
            Sub()
                ' OpenForms is copied with ToList because pressing OK closes the picker, which
                ' changes that collection while the loop walks it. The frmPicker check makes sure
                ' the picker is answered only once, even if another tick arrives before it closes.
                For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If TypeOf frm Is frmDateRange AndAlso frm.Visible AndAlso frmPicker Is Nothing Then
                        frmPicker = DirectCast(frm, frmDateRange)
                        frmPicker.sfCalenderStartDate.SelectedDate = New Date(2030, 3, 4)
                        frmPicker.sfCalendarEndDate.SelectedDate = New Date(2030, 4, 5)
                        frmPicker.btnOk.PerformClick()
                    End If
                Next
            End Sub
        ' Using disposes the timer once the dialog has closed and PerformClick has returned, so
        ' the timer cannot fire into a later test.
        Using tmrWatch
            tmrWatch.Start()
            frmReportsWindow.btnDateRange.PerformClick()
        End Using

        Assert.NotNull(frmPicker)
        ' The boxes show the day first, then the month, each padded to two digits, then the
        ' four-digit year. So the constructor's (year, 3, 4) reads as 04/03 followed by the year.
        Assert.Equal("04/03/2030", frmReportsWindow.txtStartDate.Text)
        Assert.Equal("05/04/2030", frmReportsWindow.txtEndDate.Text)
    End Sub

    <Fact>
    Public Sub DateRange_OkPressedWithNoDatePicked_LeavesTheDatesEmpty()
        Dim frmReportsWindow As frmReports = Open(Of frmReports)()
        Dim frmPicker As frmDateRange = Nothing
        Dim tmrWatch As New Timer With {.Interval = 50}
        AddHandler tmrWatch.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If TypeOf frm Is frmDateRange AndAlso frm.Visible AndAlso frmPicker Is Nothing Then
                        frmPicker = DirectCast(frm, frmDateRange)
                        ' OK is pressed without either calendar being touched.
                        frmPicker.btnOk.PerformClick()
                    End If
                Next
            End Sub
        Using tmrWatch
            tmrWatch.Start()
            frmReportsWindow.btnDateRange.PerformClick()
        End Using

        Assert.NotNull(frmPicker)
        ' With no day picked, OK must leave both boxes empty rather than write a default date into
        ' them.
        Assert.Equal("", frmReportsWindow.txtStartDate.Text)
        Assert.Equal("", frmReportsWindow.txtEndDate.Text)
    End Sub

    <Fact>
    Public Sub Boat_AddedEditedAndDeleted()
        Dim strName As String = m_strName & " Boat"
        ' Yes would answer any confirmation the boat window asks for. The assert further down
        ' shows it asks none.
        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmBoat = Open(Of frmBoat)()
            ' The first click clears the boxes, the second inserts.
            frm.btnAddRecord.PerformClick()
            frm.txtBoatName.Text = strName
            frm.txtLicense.Text = "FV 42"
            frm.btnAddRecord.PerformClick()
            Application.DoEvents()
            ' The ID is read back by name and licence so the grid row can be found by its "ID"
            ' column.
            Dim intBoatID As Integer = CInt(m_fixture.Scalar("SELECT BoatID FROM tblBoat WHERE BoatName = @Name AND BoatLicenseNo = 'FV 42'", New SqlParameter("@Name", strName)))
            Dim rowBoat As UltraGridRow = FindRow(frm.ugBoats, "ID", intBoatID)
            Assert.NotNull(rowBoat)

            ' A change typed into the grid cell is saved once UpdateData commits it, with no
            ' button pressed.
            rowBoat.Cells("License").Value = "FV 43"
            frm.ugBoats.UpdateData()
            Application.DoEvents()
            Assert.Equal("FV 43", CStr(m_fixture.Scalar("SELECT BoatLicenseNo FROM tblBoat WHERE BoatID = @ID", New SqlParameter("@ID", intBoatID))))

            ' Activating the row must fill the ID box with its key before Delete Record is
            ' pressed.
            Activate(frm.ugBoats, rowBoat)
            Assert.Equal(CStr(intBoatID), frm.txtBoatID.Text)
            frm.btnDeleteRecord.PerformClick()
            Application.DoEvents()
            ' The boat window deletes at once, with no message at all. It does not ask the
            ' confirmation that the destination, species and product windows ask for.
            Assert.Empty(answers.Texts)
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblBoat WHERE BoatID = @ID", New SqlParameter("@ID", intBoatID)))
            Assert.Null(FindRow(frm.ugBoats, "ID", intBoatID))
            ' The boxes no longer show the deleted boat (also when it was the last one).
            Assert.NotEqual(CStr(intBoatID), frm.txtBoatID.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Destination_AddedEditedAndDeleted()
        Dim strName As String = m_strName & " Dest"
        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmDestination = Open(Of frmDestination)()
            frm.btnAddRecord.PerformClick()
            frm.txtDestinationName.Text = strName
            ' Stock is left unchecked, and the query below requires DestinationStock = 0. So an
            ' untouched box must be written as 0, not NULL.
            frm.chkLocal.Checked = True
            frm.txtWeightResolution.Text = "50"
            frm.btnAddRecord.PerformClick()
            Application.DoEvents()
            Dim intID As Integer = CInt(m_fixture.Scalar("SELECT DestinationID FROM tblDestination WHERE DestinationName = @Name AND DestinationLocal = 1 AND DestinationStock = 0 AND DestinationWeightResolution = 50", New SqlParameter("@Name", strName)))
            Dim rowDest As UltraGridRow = FindRow(frm.ugDestinations, "ID", intID)
            Assert.NotNull(rowDest)

            ' The grid's keys differ from the table's columns: Stock for DestinationStock,
            ' WeightResolution for DestinationWeightResolution, ID for DestinationID.
            rowDest.Cells("Stock").Value = True
            rowDest.Cells("WeightResolution").Value = 100
            frm.ugDestinations.UpdateData()
            Application.DoEvents()
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblDestination WHERE DestinationID = @ID AND DestinationStock = 1 AND DestinationWeightResolution = 100", New SqlParameter("@ID", intID)))

            Activate(frm.ugDestinations, rowDest)
            Assert.Equal(CStr(intID), frm.txtDestinationID.Text)
            frm.btnDeleteRecord.PerformClick()
            Application.DoEvents()
            ' The window asks exactly once, with this text, and the Yes answer lets the delete go
            ' ahead.
            Assert.Equal({"Are you sure you want to delete?"}, answers.Texts.ToArray())
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblDestination WHERE DestinationID = @ID", New SqlParameter("@ID", intID)))
        End Using
    End Sub

    <Fact>
    Public Sub Species_AddedEditedAndDeleted()
        Dim strName As String = m_strName & " Snapper"
        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmFishSpecie = Open(Of frmFishSpecie)()
            frm.btnAddRecord.PerformClick()
            frm.txtFishSpeciesCommonName.Text = strName
            frm.txtFishSpeciesName.Text = "Pagrus auratus"
            frm.chkUnitKG.Checked = True
            frm.btnAddRecord.PerformClick()
            Application.DoEvents()
            ' Reject was left unchecked and must be stored as 0. FishSpeciesIDMatch, given
            ' nothing, must be stored as NULL.
            Dim intID As Integer = CInt(m_fixture.Scalar("SELECT FishSpeciesID FROM tblFishSpecies WHERE FishSpeciesCommonName = @Name AND FishSpeciesName = 'Pagrus auratus' AND FishSpeciesKg = 1 AND FishSpeciesReject = 0 AND FishSpeciesIDMatch IS NULL", New SqlParameter("@Name", strName)))
            Dim rowSpecies As UltraGridRow = FindRow(frm.ugFishSpecies, "FishSpeciesID", intID)
            Assert.NotNull(rowSpecies)

            rowSpecies.Cells("FishSpeciesName").Value = "Chrysophrys auratus"
            frm.ugFishSpecies.UpdateData()
            Application.DoEvents()
            Assert.Equal("Chrysophrys auratus", CStr(m_fixture.Scalar("SELECT FishSpeciesName FROM tblFishSpecies WHERE FishSpeciesID = @ID", New SqlParameter("@ID", intID))))

            Activate(frm.ugFishSpecies, rowSpecies)
            Assert.Equal(CStr(intID), frm.txtFishSpeciesID.Text)
            frm.btnDeleteRecord.PerformClick()
            Application.DoEvents()
            Assert.Equal({"Are you sure you want to delete?"}, answers.Texts.ToArray())
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblFishSpecies WHERE FishSpeciesID = @ID", New SqlParameter("@ID", intID)))
        End Using
    End Sub

    <Fact>
    Public Sub Species_DeletedFromTheGrid_IsGoneFromTheDatabase()
        m_fixture.Execute("INSERT INTO tblFishSpecies (FishSpeciesCommonName, FishSpeciesName, FishSpeciesKg, FishSpeciesReject) VALUES (@Name, 'Latris lineata', 1, 0)", New SqlParameter("@Name", m_strName & " Trumpeter"))
        Dim intID As Integer = CInt(m_fixture.Scalar("SELECT FishSpeciesID FROM tblFishSpecies WHERE FishSpeciesCommonName = @Name", New SqlParameter("@Name", m_strName & " Trumpeter")))
        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmFishSpecie = Open(Of frmFishSpecie)()
            Dim rowSpecies As UltraGridRow = FindRow(frm.ugFishSpecies, "FishSpeciesID", intID)
            Activate(frm.ugFishSpecies, rowSpecies)
            rowSpecies.Selected = True
            ' Deleting through the grid itself, not the window's button, must also remove the
            ' record, and without any message.
            frm.ugFishSpecies.DeleteSelectedRows()
            Application.DoEvents()
            Assert.Empty(answers.Texts)
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblFishSpecies WHERE FishSpeciesID = @ID", New SqlParameter("@ID", intID)))
        End Using
    End Sub

    <Fact>
    Public Sub Species_LastRecordNumberTypedAfterAGridDelete_IsIgnored()
        For intSpecies As Integer = 1 To 2
            m_fixture.Execute("INSERT INTO tblFishSpecies (FishSpeciesCommonName, FishSpeciesName, FishSpeciesKg, FishSpeciesReject) VALUES (@Name, 'Mugil cephalus', 1, 0)", New SqlParameter("@Name", m_strName & " Mullet " & intSpecies))
        Next
        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmFishSpecie = Open(Of frmFishSpecie)()
            ' intRows is counted right after loading. The delete below leaves intRows - 1 rows, so
            ' intRows typed as a record number points one past the last row. For example, with 10
            ' rows loaded, 9 remain and typing 10 names a row that no longer exists.
            Dim intRows As Integer = frm.ugFishSpecies.Rows.Count
            Dim rowSpecies As UltraGridRow = FindRow(frm.ugFishSpecies, "FishSpeciesCommonName", m_strName & " Mullet 1")
            Activate(frm.ugFishSpecies, rowSpecies)
            rowSpecies.Selected = True
            frm.ugFishSpecies.DeleteSelectedRows()
            Application.DoEvents()
            Assert.Equal(intRows - 1, frm.ugFishSpecies.Rows.Count)

            ' The box still counts the rows of the grid as it was loaded.
            frm.grsRecordSelectorBinListing.txtRecordSelected.Text = CStr(intRows)
            Application.DoEvents()
            ' Typing the stale number must neither show a message nor change the grid.
            Assert.Empty(answers.Texts)
            Assert.Equal(intRows - 1, frm.ugFishSpecies.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Product_AddedEditedAndDeleted()
        Dim strName As String = m_strName & " Fillet"
        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmProducts = Open(Of frmProducts)()
            frm.btnAddRecord.PerformClick()
            frm.txtProduct.Text = strName
            frm.chkFrozen.Checked = True
            frm.btnAddRecord.PerformClick()
            Application.DoEvents()
            Dim intID As Integer = CInt(m_fixture.Scalar("SELECT ProductID FROM tblProduct WHERE ProductDescription = @Name AND ProductFrozen = 1", New SqlParameter("@Name", strName)))
            Dim rowProduct As UltraGridRow = FindRow(frm.ugProducts, "ProductID", intID)
            Assert.NotNull(rowProduct)

            ' Clearing the bound check-box cell must save ProductFrozen as 0.
            rowProduct.Cells("ProductFrozen").Value = False
            frm.ugProducts.UpdateData()
            Application.DoEvents()
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblProduct WHERE ProductID = @ID AND ProductFrozen = 0", New SqlParameter("@ID", intID)))

            Activate(frm.ugProducts, rowProduct)
            Assert.Equal(CStr(intID), frm.txtProductID.Text)
            frm.btnDeleteRecord.PerformClick()
            Application.DoEvents()
            Assert.Equal({"Are you sure you want to delete?"}, answers.Texts.ToArray())
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblProduct WHERE ProductID = @ID", New SqlParameter("@ID", intID)))
        End Using
    End Sub

    <Fact>
    Public Sub Employee_EditedInTheGrid_IsSaved()
        ' Master is given 0 so the window's check-box binding has a value. FirstName and Username
        ' both take the unique prefix, and the row is found again by FirstName.
        m_fixture.Execute("INSERT INTO tblEmployees (FirstName, LastName, Username, Master) VALUES (@Name, 'Before', @Name, 0)", New SqlParameter("@Name", m_strName))
        Dim intID As Integer = CInt(m_fixture.Scalar("SELECT EmployeeID FROM tblEmployees WHERE FirstName = @Name", New SqlParameter("@Name", m_strName)))

        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmEmployees = Open(Of frmEmployees)()
            Dim rowEmployee As UltraGridRow = FindRow(frm.ugEmployees, "EmployeeID", intID)
            rowEmployee.Cells("LastName").Value = "After"
            rowEmployee.Cells("Suburb").Value = "Nelson"
            frm.ugEmployees.UpdateData()
            Application.DoEvents()

            Assert.Empty(answers.Texts)
            ' The query also requires FirstName to be unchanged, so the grid edit must not disturb
            ' columns that were not touched.
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblEmployees WHERE EmployeeID = @ID AND LastName = 'After' AND Suburb = 'Nelson' AND FirstName = @Name",
                                  New SqlParameter("@ID", intID), New SqlParameter("@Name", m_strName)))
        End Using
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub BoatAbsence_EditedRightAfterItIsAdded_AndDeleted_ReachTheDatabase()
        Dim intBoatID As Integer = AddBoat(m_strName & " Absent2")
        ' This start is ten years after the first absence test's start. That test's days lie
        ' within 2999 days of its own start, so its range ends before this one begins.
        Dim dtDate As Date = New Date(2041, 1, 1).AddDays(New Random().Next(0, 3000))

        Using answers As New DialogAnswerer(DialogResult.OK)
            Dim frm As frmBoatAbsent = Open(Of frmBoatAbsent)()
            frm.sfCalender.SelectedDate = dtDate
            Application.DoEvents()
            ' Only the boat and the note are set; the absence has no reason.
            Dim rowNew As UltraGridRow = frm.ugBoatAbsent.DisplayLayout.Bands(0).AddNew()
            rowNew.Cells("AbsentBoatID").Value = intBoatID
            rowNew.Cells("AbsentNote").Value = "first"
            frm.ugBoatAbsent.UpdateData()
            Application.DoEvents()

            ' The row keeps the key the server gave it, so the edit updates that record.
            rowNew.Cells("AbsentNote").Value = "second"
            frm.ugBoatAbsent.UpdateData()
            Application.DoEvents()
            Assert.Equal("second", CStr(m_fixture.Scalar("SELECT AbsentNote FROM tblAbsent WHERE AbsentBoatID = @Boat AND AbsentDate = @Date", New SqlParameter("@Boat", intBoatID), New SqlParameter("@Date", dtDate))))

            ' The same row, still holding its key, is then deleted through the grid. Every absence
            ' of the boat must be gone afterwards.
            Activate(frm.ugBoatAbsent, rowNew)
            rowNew.Selected = True
            frm.ugBoatAbsent.DeleteSelectedRows()
            Application.DoEvents()
            Assert.Empty(answers.Texts)
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblAbsent WHERE AbsentBoatID = @Boat", New SqlParameter("@Boat", intBoatID)))
        End Using
    End Sub

    <Fact>
    Public Sub BoatAbsence_WithNoDatePicked_IsRecordedForToday_AndShownOnOpening()
        Dim intBoatID As Integer = AddBoat(m_strName & " Today")

        Using answers As New DialogAnswerer(DialogResult.OK)
            ' The calendar is left alone, so the window must be on today's date from the moment it
            ' opens.
            Dim frm As frmBoatAbsent = Open(Of frmBoatAbsent)()
            Dim rowNew As UltraGridRow = frm.ugBoatAbsent.DisplayLayout.Bands(0).AddNew()
            rowNew.Cells("AbsentBoatID").Value = intBoatID
            rowNew.Cells("AbsentNote").Value = m_strName
            frm.ugBoatAbsent.UpdateData()
            frm.btnClose.PerformClick()
            ' The check follows the close, so it passes whether the row was written at UpdateData
            ' or when the window closed.
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblAbsent WHERE AbsentBoatID = @Boat AND AbsentDate = @Date", New SqlParameter("@Boat", intBoatID), New SqlParameter("@Date", Date.Today)))

            ' A fresh window with no date picked must list today's absences, including this one.
            Dim frmAgain As frmBoatAbsent = Open(Of frmBoatAbsent)()
            Assert.NotNull(FindRow(frmAgain.ugBoatAbsent, "AbsentNote", m_strName))
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub BoatSplits_DeleteAll_EmptiesTheTableAndTheGrid()
        Dim intBoatID As Integer = AddBoat(m_strName & " SplitAll")
        For intBay As Integer = 1 To 2
            ' The rows go straight into the table, each with a new GUID as fldBoatSplitID, one in
            ' bin 1 and one in bin 2.
            m_fixture.Execute("INSERT INTO tblBoatSplits (fldBoatSplitID, fldBoatID, fldGraderBin, fldWeight, fldCount) VALUES (@ID, @Boat, @Bay, 5, 1)",
                              New SqlParameter("@ID", Guid.NewGuid()), New SqlParameter("@Boat", intBoatID), New SqlParameter("@Bay", intBay))
        Next

        Using answers As New DialogAnswerer(DialogResult.OK)
            Dim frm As frmBoatSplits = Open(Of frmBoatSplits)()
            ' Only this boat's rows are counted, since other tests may have left splits in the
            ' table.
            Assert.Equal(2, frm.ugBoatSplits.Rows.Cast(Of UltraGridRow)().Count(Function(r) CInt(r.Cells("fldBoatID").Value) = intBoatID))
            frm.btnDeleteAll.PerformClick()
            Application.DoEvents()
            Assert.Empty(answers.Texts)
            ' Delete All must empty the whole table, not only this boat's rows, and leave the grid
            ' with no rows.
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblBoatSplits"))
            Assert.Equal(0, frm.ugBoatSplits.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Boat_AddedAfterAnAdd_LeavesTheBoatShownBeforeAsItWas()
        Using answers As New DialogAnswerer(DialogResult.OK)
            Dim frm As frmBoat = Open(Of frmBoat)()
            For Each strName As String In {"One", "Two", "Three"}
                ' Each pass presses Add twice: the first press clears the boxes, the second
                ' inserts.
                frm.btnAddRecord.PerformClick()
                ' Leaving a box, as a user does, is when a binding writes its text into the row.
                frm.txtBoatName.Focus()
                frm.txtBoatName.Text = m_strName & " " & strName
                frm.txtLicense.Focus()
                frm.txtLicense.Text = strName
                ' Focusing the Add button leaves the licence box, so its text is in the row before
                ' the click.
                frm.btnAddRecord.Focus()
                frm.btnAddRecord.PerformClick()
                Application.DoEvents()
            Next
            Assert.Empty(answers.Texts)
        End Using
        ' Each boat must exist exactly once. A later add must neither overwrite the boat added
        ' before it nor insert that boat again.
        For Each strName As String In {"One", "Two", "Three"}
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblBoat WHERE BoatName = @Name AND BoatLicenseNo = @Licence", New SqlParameter("@Name", m_strName & " " & strName), New SqlParameter("@Licence", strName)))
        Next
    End Sub

    <Fact>
    Public Sub Add_WithoutTheName_InsertsNothing_AndSaysSoWhereTheFormDoes()
        ' Whole-table counts are taken before and compared after, so an insert by any of the four
        ' windows is caught, even one under an unexpected name.
        Dim intBoats As Integer = Count("SELECT COUNT(*) FROM tblBoat")
        Dim intDestinations As Integer = Count("SELECT COUNT(*) FROM tblDestination")
        Dim intSpecies As Integer = Count("SELECT COUNT(*) FROM tblFishSpecies")
        Dim intProducts As Integer = Count("SELECT COUNT(*) FROM tblProduct")

        Using answers As New DialogAnswerer(DialogResult.OK)
            Dim frmB As frmBoat = Open(Of frmBoat)()
            frmB.btnAddRecord.PerformClick()
            ' Only the licence is filled. The boat window refuses the insert without any message,
            ' as the Empty assert below shows.
            frmB.txtLicense.Text = "no name"
            frmB.btnAddRecord.PerformClick()
            Application.DoEvents()
            Assert.Empty(answers.Texts)

            Dim frmD As frmDestination = Open(Of frmDestination)()
            frmD.btnAddRecord.PerformClick()
            ' The weight resolution is given so that the name is the only field left empty.
            frmD.txtWeightResolution.Text = "1"
            frmD.btnAddRecord.PerformClick()
            Application.DoEvents()

            Dim frmS As frmFishSpecie = Open(Of frmFishSpecie)()
            frmS.btnAddRecord.PerformClick()
            frmS.txtFishSpeciesName.Text = "no common name"
            frmS.btnAddRecord.PerformClick()
            Application.DoEvents()

            Dim frmP As frmProducts = Open(Of frmProducts)()
            frmP.btnAddRecord.PerformClick()
            ' The product description stays empty; only the frozen box is set.
            frmP.chkFrozen.Checked = True
            frmP.btnAddRecord.PerformClick()
            Application.DoEvents()

            ' The messages appear in the order the windows were used: destination, species,
            ' product. The boat window added none.
            Assert.Equal({"Invalid Fields", "Invalid Fields", "Invalid feilds!"}, answers.Texts.ToArray())
        End Using
        Assert.Equal(intBoats, Count("SELECT COUNT(*) FROM tblBoat"))
        Assert.Equal(intDestinations, Count("SELECT COUNT(*) FROM tblDestination"))
        Assert.Equal(intSpecies, Count("SELECT COUNT(*) FROM tblFishSpecies"))
        Assert.Equal(intProducts, Count("SELECT COUNT(*) FROM tblProduct"))
    End Sub

    <Fact>
    Public Sub Add_WithTextForANumber_IsReported_AndInsertsNothing()
        Using answers As New DialogAnswerer(DialogResult.OK)
            Dim frmD As frmDestination = Open(Of frmDestination)()
            frmD.btnAddRecord.PerformClick()
            frmD.txtDestinationName.Text = m_strName & " Dest"
            ' The name is valid, so the only fault is text in a numeric box. For the destination
            ' it is "fine" as the weight resolution; for the species it is "female" in the female
            ' match box.
            frmD.txtWeightResolution.Text = "fine"
            frmD.btnAddRecord.PerformClick()
            Application.DoEvents()

            Dim frmS As frmFishSpecie = Open(Of frmFishSpecie)()
            frmS.btnAddRecord.PerformClick()
            frmS.txtFishSpeciesCommonName.Text = m_strName & " Species"
            frmS.txtFemaleMatch.Text = "female"
            frmS.btnAddRecord.PerformClick()
            Application.DoEvents()

            ' Each window shows one message; their wording is not checked.
            Assert.Equal(2, answers.Texts.Count)
        End Using
        Assert.Equal(0, Count("SELECT COUNT(*) FROM tblDestination WHERE DestinationName = @Name", New SqlParameter("@Name", m_strName & " Dest")))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM tblFishSpecies WHERE FishSpeciesCommonName = @Name", New SqlParameter("@Name", m_strName & " Species")))
    End Sub

    <Fact>
    Public Sub Delete_AnsweredNo_KeepsTheRecord()
        m_fixture.Execute("INSERT INTO tblDestination (DestinationName, DestinationLocal, DestinationStock, DestinationWeightResolution) VALUES (@Name, 0, 0, 1)", New SqlParameter("@Name", m_strName))
        m_fixture.Execute("INSERT INTO tblFishSpecies (FishSpeciesCommonName, FishSpeciesKg, FishSpeciesReject) VALUES (@Name, 1, 0)", New SqlParameter("@Name", m_strName))
        m_fixture.Execute("INSERT INTO tblProduct (ProductDescription, ProductFrozen) VALUES (@Name, 0)", New SqlParameter("@Name", m_strName))
        m_fixture.Execute("INSERT INTO tblEmployees (FirstName, LastName, UserName, Master) VALUES (@Name, 'Kept', @Name, 0)", New SqlParameter("@Name", m_strName))

        ' No answers every confirmation, so each window must keep its record.
        Using answers As New DialogAnswerer(DialogResult.No)
            Dim frmD As frmDestination = Open(Of frmDestination)()
            ' Each window's grid is searched by its own key for the name: Destination,
            ' FishSpeciesCommonName, ProductDescription and FirstName.
            Activate(frmD.ugDestinations, FindRow(frmD.ugDestinations, "Destination", m_strName))
            frmD.btnDeleteRecord.PerformClick()
            Dim frmS As frmFishSpecie = Open(Of frmFishSpecie)()
            Activate(frmS.ugFishSpecies, FindRow(frmS.ugFishSpecies, "FishSpeciesCommonName", m_strName))
            frmS.btnDeleteRecord.PerformClick()
            Dim frmP As frmProducts = Open(Of frmProducts)()
            Activate(frmP.ugProducts, FindRow(frmP.ugProducts, "ProductDescription", m_strName))
            frmP.btnDeleteRecord.PerformClick()
            Dim frmE As frmEmployees = Open(Of frmEmployees)()
            Activate(frmE.ugEmployees, FindRow(frmE.ugEmployees, "FirstName", m_strName))
            frmE.btnDeleteEmployee.PerformClick()
            Application.DoEvents()
            ' Four messages means each of the four delete buttons asked once.
            Assert.Equal(4, answers.Texts.Count)
        End Using
        Assert.Equal(1, Count("SELECT COUNT(*) FROM tblDestination WHERE DestinationName = @Name", New SqlParameter("@Name", m_strName)))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM tblFishSpecies WHERE FishSpeciesCommonName = @Name", New SqlParameter("@Name", m_strName)))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM tblProduct WHERE ProductDescription = @Name", New SqlParameter("@Name", m_strName)))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM tblEmployees WHERE FirstName = @Name", New SqlParameter("@Name", m_strName)))
    End Sub

    <Fact>
    Public Sub Employee_EditedInTheBoxes_IsSavedWhenAnotherRowIsChosen_AndDeleted()
        m_fixture.Execute("INSERT INTO tblEmployees (FirstName, LastName, UserName, Master) VALUES (@Name, 'One', @Name, 0)", New SqlParameter("@Name", m_strName))
        m_fixture.Execute("INSERT INTO tblEmployees (FirstName, LastName, UserName, Master) VALUES (@Name, 'Two', @Name, 0)", New SqlParameter("@Name", m_strName))
        ' MIN picks the employee inserted first. The second employee is taken to have the next
        ' identity value, intID + 1, and is looked up that way below.
        Dim intID As Integer = CInt(m_fixture.Scalar("SELECT MIN(EmployeeID) FROM tblEmployees WHERE FirstName = @Name", New SqlParameter("@Name", m_strName)))

        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmEmployees = Open(Of frmEmployees)()
            Dim rowOne As UltraGridRow = FindRow(frm.ugEmployees, "EmployeeID", intID)
            Activate(frm.ugEmployees, rowOne)
            Assert.Equal(CStr(intID), frm.txtEmployeeID.Text)
            ' E-mail is shown only in its box (the grid hides it).
            frm.txtEmail.Focus()
            frm.txtEmail.Text = "one@example.org"
            ' Moving focus to another box leaves the e-mail box, so its text is written into the
            ' active row before another row is chosen.
            frm.txtMobilePhone.Focus()
            Application.DoEvents()
            ' Choosing the second employee must save the edit to the first, silently, with no save
            ' button pressed.
            Activate(frm.ugEmployees, FindRow(frm.ugEmployees, "EmployeeID", intID + 1))
            Assert.Empty(answers.Texts)
            Assert.Equal("one@example.org", CStr(m_fixture.Scalar("SELECT Email FROM tblEmployees WHERE EmployeeID = @ID", New SqlParameter("@ID", intID))))

            ' The active row is now the second employee. The delete removes it after one
            ' confirmation answered Yes, and the first employee stays.
            frm.btnDeleteEmployee.PerformClick()
            Application.DoEvents()
            Assert.Equal({"Are you sure you want to delete?"}, answers.Texts.ToArray())
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblEmployees WHERE EmployeeID = @ID", New SqlParameter("@ID", intID + 1)))
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblEmployees WHERE EmployeeID = @ID", New SqlParameter("@ID", intID)))
        End Using
    End Sub

#End Region

End Class
