''' <summary>
''' The program's own SQL on the SQL Server stand-in: the logon lookup, a bin and a pallet report
''' written and read back with their types, the marking of the bins of selected pallets
''' (UPDATE ... FROM ... JOIN), the species lists written through SqlBulkCopy into #Source, the
''' open pallet found by its weight range, and the box serial search.
''' </summary>
<Collection("Database")>
Public Class SqlServerTests
    Implements IDisposable

    Private ReadOnly m_fixture As DatabaseFixture
    ' The rows a test adds, removed again afterwards so that other tests do not see them.
    Private ReadOnly m_lstPallets As New List(Of Integer)
    Private ReadOnly m_lstBins As New List(Of Integer)

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and calls Dispose after it, so the
    ''' two lists hold only the rows of the running test; the fixture is shared by every class in
    ''' the "Database" collection.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
    End Sub

    <Fact>
    Public Sub LogonLookupFindsTheUserWhateverTheCase()
        ' The user name is stored in mixed case here, and the lookup below asks for it in upper
        ' case, so the test passes only if the comparison ignores case.
        m_fixture.Execute("INSERT INTO [tblEmployees] ([FirstName], [LastName], [UserName], [Password], [Master]) VALUES (@FirstName, @LastName, @UserName, @Password, @Master)",
                          New SqlParameter("@FirstName", "Logon"), New SqlParameter("@LastName", "Case"), New SqlParameter("@UserName", "Sql.Tester"),
                          New SqlParameter("@Password", "pw"), New SqlParameter("@Master", True))

        Dim dtEmployees As clsDbtblEmployees.clsDttblEmployees = clsDbtblEmployees.GetDataTable(New SqlParameter("@UserName", "SQL.TESTER"))

        Assert.Equal(1, dtEmployees.Rows.Count)
        Assert.Equal("Sql.Tester", dtEmployees.Rows(0)("UserName"))
        Assert.Equal(True, dtEmployees.Rows(0)("Master"))
    End Sub

    <Fact>
    Public Sub BinIsReadBackWithItsIdentityAndValues()
        Dim dtBins As New clsDbtblBin.clsDttblBin
        Dim drBin As clsDbtblBin.clsDrtblBin = dtBins.NewtblBinRow()
        drBin("BinSheetID") = 4711
        drBin("BinDate") = New Date(2024, 3, 5)
        drBin("BinTime") = New Date(2024, 3, 5, 14, 25, 36)
        drBin("BinDestinationID") = 1
        drBin("BinTotalWeight") = 12.3F
        drBin("BinTotalCount") = 17
        drBin("BinMix") = True
        drBin("BinNote") = "Größe 3"
        drBin("BinPalletID") = 0

        ' InsertAutoKeys writes the row and puts the generated BinID back into drBin, which the
        ' next line reads.
        clsDbtblBin.InsertAutoKeys(drBin)

        Dim intBinID As Integer = CInt(drBin("BinID"))
        ' Recorded before the asserts so that Dispose removes the bin even when an assertion
        ' fails.
        m_lstBins.Add(intBinID)
        Assert.True(intBinID > 0)
        Dim drRead As clsDbtblBin.clsDrtblBin = clsDbtblBin.GetDataRow(New SqlParameter("@BinID", intBinID))
        Assert.Equal(New Date(2024, 3, 5, 14, 25, 36), drRead("BinTime"))
        ' Compared as a Single with no tolerance, so the column must give back exactly the
        ' single-precision value written.
        Assert.Equal(12.3F, drRead("BinTotalWeight"))
        Assert.Equal(17, drRead("BinTotalCount"))
        Assert.Equal(True, drRead("BinMix"))
        ' The non-ASCII letters check that the note keeps its characters on the round trip.
        Assert.Equal("Größe 3", drRead("BinNote"))
        ' BinTemperature was never set on the row, so it must come back as DBNull.
        Assert.True(IsDBNull(drRead("BinTemperature")))
        ' A SQL Server rowversion value is always 8 bytes.
        Assert.Equal(8, CType(drRead("SSMA_TimeStamp"), Byte()).Length)
    End Sub

    <Fact>
    Public Sub PalletReportGetsAGuidKeyAndKeepsItsPrices()
        ' Read first only for its columns, so that NewRow gets the report schema.
        Dim dtReports As DataTable = clsDbtblPalletReport.GetPalletReports()
        Dim drReport As DataRow = dtReports.NewRow()
        drReport("fldPalletReportDestinationID") = 9201L
        drReport("fldPalletReportSpeciesID") = 3L
        drReport("fldPalletReportProductID") = 1L
        drReport("fldPalletReportMinSize") = 10L
        drReport("fldPalletReportMaxSize") = 20L
        drReport("fldPalletReportBinCount") = 4L
        ' 5,000,000,000 is above Int32.MaxValue (2,147,483,647), so this checks that the column
        ' holds 64-bit values.
        drReport("fldPalletReportBinKG") = 5000000000L
        drReport("fldPalletReportCostPriceKG") = 12.5D
        drReport("fldPalletReportSellPriceKG") = 13.75D

        clsDbtblPalletReport.Insert(drReport)

        ' Single throws unless exactly one row has destination 9201. This report is not in the
        ' tracked lists, so the test deletes it itself further down.
        Dim drRead As DataRow = clsDbtblPalletReport.GetPalletReports().Select("fldPalletReportDestinationID = 9201").Single()
        Assert.NotEqual(Guid.Empty, drRead("PalletReportID"))
        Assert.Equal(5000000000L, drRead("fldPalletReportBinKG"))
        Assert.Equal(12.5D, drRead("fldPalletReportCostPriceKG"))
        Assert.Equal(13.75D, drRead("fldPalletReportSellPriceKG"))
        clsDbtblPalletReport.DeletePalletReport(CType(drRead("PalletReportID"), Guid))
        ' Confirms that DeletePalletReport removed the row by its GUID key.
        Assert.Empty(clsDbtblPalletReport.GetPalletReports().Select("fldPalletReportDestinationID = 9201"))
    End Sub

    <Fact>
    Public Sub BinsOfSelectedPalletsAreMarked()
        AddPallet(9301, blnSelect:=True)
        AddPallet(9302, blnSelect:=False)
        ' Both bins have species 3 and start with BinMark 0 (see AddBin), so any later difference
        ' comes only from their pallet's PalletSelect.
        Dim intSelectedBin As Integer = AddBin(9301, 3)
        Dim intOtherBin As Integer = AddBin(9302, 3)

        RunSql(qryUpdatePalletBinsSelected)

        Assert.Equal(True, m_fixture.Scalar("SELECT [BinMark] FROM [tblBin] WHERE [BinID] = @BinID", New SqlParameter("@BinID", intSelectedBin)))
        ' The bin of the unselected pallet must stay unmarked, which shows that the update is
        ' limited to pallets with PalletSelect set.
        Assert.Equal(False, m_fixture.Scalar("SELECT [BinMark] FROM [tblBin] WHERE [BinID] = @BinID", New SqlParameter("@BinID", intOtherBin)))
    End Sub

    <Fact>
    Public Sub PalletSpeciesListsAreWrittenThroughTheTempTable()
        AddPallet(9401, blnSelect:=False)
        AddPallet(9402, blnSelect:=False)
        ' Pallet 9402 gets an outdated list and no bins, so the expected empty string shows that
        ' the update also clears the lists of pallets without bins.
        m_fixture.Execute("UPDATE [tblPallets] SET [PalletFishSpecies] = @PalletFishSpecies WHERE [PalletID] = @PalletID", New SqlParameter("@PalletFishSpecies", ",9:9,"), New SqlParameter("@PalletID", 9402))
        ' One bin of species 5 and two of species 3 give ",3:2,5:1,": species in ascending order,
        ' each with its bin count, between commas.
        AddBin(9401, 5)
        AddBin(9401, 3)
        AddBin(9401, 3)

        UpdatePalletSpecies()

        Assert.Equal(",3:2,5:1,", m_fixture.Scalar("SELECT [PalletFishSpecies] FROM [tblPallets] WHERE [PalletID] = @PalletID", New SqlParameter("@PalletID", 9401)))
        Assert.Equal("", m_fixture.Scalar("SELECT [PalletFishSpecies] FROM [tblPallets] WHERE [PalletID] = @PalletID", New SqlParameter("@PalletID", 9402)))
    End Sub

    <Fact>
    Public Sub OpenPalletIsFoundByItsWeightRange()
        ' SCOPE_IDENTITY returns a numeric value, hence the CInt. It runs in the same batch as the
        ' INSERT, so it gives this destination's new key.
        Dim intDestination As Integer = CInt(m_fixture.Scalar("INSERT INTO [tblDestination] ([DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) VALUES (@DestinationName, 0, 0, 1); SELECT SCOPE_IDENTITY()",
                                                               New SqlParameter("@DestinationName", "Weight range")))
        ' The weights are sent as Real so that the stored bounds are the same single-precision
        ' values that FindPalletNo is given below.
        m_fixture.Execute("INSERT INTO [tblPallets] ([PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletFinished], [PalletStatus], [PalletSelect]) VALUES (@PalletID, @PalletDestinationID, 7, 1, @PalletMinWeight, @PalletMaxWeight, 0, 1, 0)",
                          New SqlParameter("@PalletID", 9501), New SqlParameter("@PalletDestinationID", intDestination),
                          New SqlParameter("@PalletMinWeight", SqlDbType.Real) With {.Value = 12.3F}, New SqlParameter("@PalletMaxWeight", SqlDbType.Real) With {.Value = 14.7F})

        m_lstPallets.Add(9501)

        Assert.Equal(9501L, FindPalletNo(intDestination, 7, 1, 12.3F, 14.7F, False))
        ' The destination is not tracked by Dispose, so it is removed here. The pallet is removed
        ' later by Dispose.
        m_fixture.Execute("DELETE FROM [tblDestination] WHERE [DestinationID] = @DestinationID", New SqlParameter("@DestinationID", intDestination))
    End Sub

    <Fact>
    Public Sub BoxSerialSearchIgnoresCase()
        Dim intBinID As Integer = AddBin(0, 3)
        m_fixture.Execute("UPDATE [tblBin] SET [BoxSerialNo] = @BoxSerialNo WHERE [BinID] = @BinID", New SqlParameter("@BoxSerialNo", "E98765"), New SqlParameter("@BinID", intBinID))

        ' The lower-case, partial "e9876" must find "E98765".
        Dim dtFound As clsDbtblBin.clsDttblBin = clsDbtblBin.GetDataTableLike(clsDbtblBin.LikeParamBoxSerialNo("e9876"))

        ' The arrays are compared element by element, so the search must return this bin and no
        ' other.
        Assert.Equal({intBinID}, dtFound.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("BinID"))).ToArray())
    End Sub

    Private Sub AddPallet(intPalletID As Integer, blnSelect As Boolean)
        ' PalletID is given explicitly, and destination, species and product are fixed at 1. The
        ' tests choose IDs in the 9300–9500 range for their pallets.
        m_fixture.Execute("INSERT INTO [tblPallets] ([PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletProductID], [PalletFinished], [PalletStatus], [PalletSelect]) VALUES (@PalletID, 1, 1, 1, 0, 1, @PalletSelect)",
                          New SqlParameter("@PalletID", intPalletID), New SqlParameter("@PalletSelect", blnSelect))
        m_lstPallets.Add(intPalletID)
    End Sub

    Private Function AddBin(intPalletID As Integer, intSpecies As Integer) As Integer
        ' BinMark starts at 0, so a marked bin can only have been set by the code under test.
        Dim intBinID As Integer = CInt(m_fixture.Scalar("INSERT INTO [tblBin] ([BinDestinationID], [BinFishSpeciesID], [BinPalletID], [BinMark]) VALUES (1, @BinFishSpeciesID, @BinPalletID, 0); SELECT SCOPE_IDENTITY()",
                                     New SqlParameter("@BinFishSpeciesID", intSpecies), New SqlParameter("@BinPalletID", intPalletID)))
        m_lstBins.Add(intBinID)
        Return intBinID
    End Function

    ''' <summary>
    ''' Bins are deleted before pallets. The logon user is not tracked in a list, so it is deleted
    ''' by name after every test. When no such row exists, the DELETE affects no rows.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each intBinID In m_lstBins
            m_fixture.Execute("DELETE FROM [tblBin] WHERE [BinID] = @BinID", New SqlParameter("@BinID", intBinID))
        Next
        For Each intPalletID In m_lstPallets
            m_fixture.Execute("DELETE FROM [tblPallets] WHERE [PalletID] = @PalletID", New SqlParameter("@PalletID", intPalletID))
        Next
        m_fixture.Execute("DELETE FROM [tblEmployees] WHERE [UserName] = @UserName", New SqlParameter("@UserName", "Sql.Tester"))
    End Sub
End Class
