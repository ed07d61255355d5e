Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Boat absences, boat splits, the date range picker and the master-data windows (boats,
''' destinations, species, products, employees) against the SQL Server stand-in, each driven
''' through its own buttons and grid; then the validation branches those windows have.
''' </summary>
<Collection("Database")>
Public Class MasterDataTests
    Implements IDisposable

    Private ReadOnly m_fixture As DatabaseFixture
    Private ReadOnly m_strName As String = "MD " & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly m_lstForms As New List(Of Form)

    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In m_lstForms
            frm.Dispose()
        Next
    End Sub

#Region "Helpers"

    Private Function Open(Of T As {Form, New})() As T
        Dim frm As New T
        m_lstForms.Add(frm)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Function AddBoat(strName As String) As Integer
        m_fixture.Execute("INSERT INTO tblBoat (BoatName, BoatLicenseNo, BoatReal) VALUES (@Name, 'LIC', 1)", New SqlParameter("@Name", strName))
        Return CInt(m_fixture.Scalar("SELECT BoatID FROM tblBoat WHERE BoatName = @Name", New SqlParameter("@Name", strName)))
    End Function

    Private Function Count(strSql As String, ParamArray aspParams() As SqlParameter) As Integer
        Return CInt(m_fixture.Scalar(strSql, aspParams))
    End Function

    Private Shared Function FindRow(ugGrid As UltraGrid, strColumn As String, objValue As Object) As UltraGridRow
        Return ugGrid.Rows.Cast(Of UltraGridRow)().SingleOrDefault(Function(r) Equals(CStr(r.Cells(strColumn).Value.ToString()), objValue.ToString()))
    End Function

    ''' <summary>Activates the row as a click on it does, so the bound boxes show it.</summary>
    Private Shared Sub Activate(ugGrid As UltraGrid, rowRow As UltraGridRow)
        ugGrid.ActiveRow = rowRow
        Application.DoEvents()
    End Sub

#End Region

#Region "Jobs"

    <Fact>
    Public Sub BoatAbsence_RecordedOnThePickedDate_AndShownWhenTheDateIsPickedAgain()
        Dim intBoatID As Integer = AddBoat(m_strName & " Absent")
        Dim dtDate As Date = New Date(2031, 1, 1).AddDays(New Random().Next(0, 3000))

        Using answers As New DialogAnswerer(DialogResult.OK)
            Dim frm As frmBoatAbsent = Open(Of frmBoatAbsent)()
            frm.sfCalender.SelectedDate = dtDate
            Application.DoEvents()

            Dim rowNew As UltraGridRow = frm.ugBoatAbsent.DisplayLayout.Bands(0).AddNew()
            rowNew.Cells("AbsentBoatID").Value = intBoatID
            rowNew.Cells("AbsentReasonID").Value = 2
            rowNew.Cells("AbsentNote").Value = m_strName
            frm.ugBoatAbsent.UpdateData()
            Application.DoEvents()

            Assert.Empty(answers.Texts)
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblAbsent WHERE AbsentBoatID = @Boat AND AbsentDate = @Date AND AbsentReasonID = 2 AND AbsentNote = @Note",
                                  New SqlParameter("@Boat", intBoatID), New SqlParameter("@Date", dtDate), New SqlParameter("@Note", m_strName)))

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
            rowNew.Cells("fldGraderBin").Value = 7
            rowNew.Cells("fldBoatID").Value = intBoatID
            rowNew.Cells("fldWeight").Value = 12.5
            rowNew.Cells("fldCount").Value = 4
            frm.ugBoatSplits.UpdateData()
            Application.DoEvents()
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblBoatSplits WHERE fldBoatID = @Boat AND fldGraderBin = 7 AND fldWeight = 12.5 AND fldCount = 4", New SqlParameter("@Boat", intBoatID)))

            rowNew.Cells("fldWeight").Value = 8.25
            frm.ugBoatSplits.UpdateData()
            Application.DoEvents()
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblBoatSplits WHERE fldBoatID = @Boat AND fldWeight = 8.25", New SqlParameter("@Boat", intBoatID)))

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
        Dim tmrWatch As New Timer With {.Interval = 50}
        AddHandler tmrWatch.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If TypeOf frm Is frmDateRange AndAlso frm.Visible AndAlso frmPicker Is Nothing Then
                        frmPicker = DirectCast(frm, frmDateRange)
                        frmPicker.sfCalenderStartDate.SelectedDate = New Date(2030, 3, 4)
                        frmPicker.sfCalendarEndDate.SelectedDate = New Date(2030, 4, 5)
                        frmPicker.btnOk.PerformClick()
                    End If
                Next
            End Sub
        Using tmrWatch
            tmrWatch.Start()
            frmReportsWindow.btnDateRange.PerformClick()
        End Using

        Assert.NotNull(frmPicker)
        Assert.Equal("04/03/2030", frmReportsWindow.txtStartDate.Text)
        Assert.Equal("05/04/2030", frmReportsWindow.txtEndDate.Text)
    End Sub

    <Fact>
    Public Sub Boat_AddedEditedAndDeleted()
        Dim strName As String = m_strName & " Boat"
        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmBoat = Open(Of frmBoat)()
            ' The first click clears the boxes, the second inserts.
            frm.btnAddRecord.PerformClick()
            frm.txtBoatName.Text = strName
            frm.txtLicense.Text = "FV 42"
            frm.btnAddRecord.PerformClick()
            Application.DoEvents()
            Dim intBoatID As Integer = CInt(m_fixture.Scalar("SELECT BoatID FROM tblBoat WHERE BoatName = @Name AND BoatLicenseNo = 'FV 42'", New SqlParameter("@Name", strName)))
            Dim rowBoat As UltraGridRow = FindRow(frm.ugBoats, "ID", intBoatID)
            Assert.NotNull(rowBoat)

            rowBoat.Cells("License").Value = "FV 43"
            frm.ugBoats.UpdateData()
            Application.DoEvents()
            Assert.Equal("FV 43", CStr(m_fixture.Scalar("SELECT BoatLicenseNo FROM tblBoat WHERE BoatID = @ID", New SqlParameter("@ID", intBoatID))))

            Activate(frm.ugBoats, rowBoat)
            Assert.Equal(CStr(intBoatID), frm.txtBoatID.Text)
            frm.btnDeleteRecord.PerformClick()
            Application.DoEvents()
            Assert.Empty(answers.Texts)
            Assert.Equal(0, Count("SELECT COUNT(*) FROM tblBoat WHERE BoatID = @ID", New SqlParameter("@ID", intBoatID)))
            Assert.Null(FindRow(frm.ugBoats, "ID", intBoatID))
        End Using
    End Sub

    <Fact>
    Public Sub Destination_AddedEditedAndDeleted()
        Dim strName As String = m_strName & " Dest"
        Using answers As New DialogAnswerer(DialogResult.Yes)
            Dim frm As frmDestination = Open(Of frmDestination)()
            frm.btnAddRecord.PerformClick()
            frm.txtDestinationName.Text = strName
            frm.chkLocal.Checked = True
            frm.txtWeightResolution.Text = "50"
            frm.btnAddRecord.PerformClick()
            Application.DoEvents()
            Dim intID As Integer = CInt(m_fixture.Scalar("SELECT DestinationID FROM tblDestination WHERE DestinationName = @Name AND DestinationLocal = 1 AND DestinationStock = 0 AND DestinationWeightResolution = 50", New SqlParameter("@Name", strName)))
            Dim rowDest As UltraGridRow = FindRow(frm.ugDestinations, "ID", intID)
            Assert.NotNull(rowDest)

            rowDest.Cells("Stock").Value = True
            rowDest.Cells("WeightResolution").Value = 100
            frm.ugDestinations.UpdateData()
            Application.DoEvents()
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblDestination WHERE DestinationID = @ID AND DestinationStock = 1 AND DestinationWeightResolution = 100", New SqlParameter("@ID", intID)))

            Activate(frm.ugDestinations, rowDest)
            Assert.Equal(CStr(intID), frm.txtDestinationID.Text)
            frm.btnDeleteRecord.PerformClick()
            Application.DoEvents()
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
            Assert.Equal(1, Count("SELECT COUNT(*) FROM tblEmployees WHERE EmployeeID = @ID AND LastName = 'After' AND Suburb = 'Nelson' AND FirstName = @Name",
                                  New SqlParameter("@ID", intID), New SqlParameter("@Name", m_strName)))
        End Using
    End Sub

#End Region

End Class
