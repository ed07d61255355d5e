''' <summary>
''' The data classes on the SQL Server stand-in: a new row's identity read back, the Like helpers'
''' escaping, the order-by checks, a fill into a typed table, and the DLookup and DCount helpers.
''' </summary>
<Collection("Database")>
Public Class DataLayerTests
    ''' <summary>
    ''' The fixture is shared by the whole "Database" collection, so rows that other tests insert
    ''' stay in the same tables; each test therefore uses descriptions of its own.
    ''' </summary>
    Private ReadOnly m_fixture As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
    End Sub

    <Fact>
    Public Sub InsertReturnsTheNewIdentity()
        ' Both inserts return the identity of the new row, so the second value must be greater
        ' than the first; reading the row back by that key proves the value is a real key.
        Dim intFirst As Integer = clsDbtblPalletStatus.Insert("Identity first")
        Dim intSecond As Integer = clsDbtblPalletStatus.Insert("Identity second")

        Assert.True(intSecond > intFirst)
        Assert.Equal("Identity second", clsDbtblPalletStatus.GetDataRow(intSecond).PalletstatusDescription)
    End Sub

    <Fact>
    Public Sub LikeParamTakesPercentLiterally()
        clsDbtblPalletStatus.Insert("Like 50% off")
        clsDbtblPalletStatus.Insert("Like 500 off")

        ' If the % were taken as a wildcard, "Like 500 off" would match as well and the count
        ' would be two.
        Dim dtFound As DataTable = clsDbtblPalletStatus.GetDataTableLike(clsDbtblPalletStatus.LikeParamPalletstatusDescription("Like 50%"))

        Assert.Equal(1, dtFound.Rows.Count)
        Assert.Equal("Like 50% off", dtFound.Rows(0)("PalletstatusDescription"))
    End Sub

    <Fact>
    Public Sub SortTakesColumnsAndDirection()
        clsDbtblPalletStatus.Insert("Sort a")
        clsDbtblPalletStatus.Insert("Sort b")

        Dim dtSorted As DataTable = clsDbtblPalletStatus.GetDataTableSort("[PalletstatusDescription] DESC")

        Dim lstSorted As List(Of String) = dtSorted.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("PalletstatusDescription"))).ToList()
        ' The table holds other tests' rows too, so only the relative positions of the two rows
        ' are compared.
        Assert.True(lstSorted.IndexOf("Sort b") < lstSorted.IndexOf("Sort a"))
    End Sub

    <Fact>
    Public Sub SortRefusesUnsafeText()
        clsDbtblPalletStatus.Insert("Sort kept")

        ' One text carries a second statement after a semicolon and the other a function call;
        ' both must be refused with ApplicationException.
        Assert.Throws(Of ApplicationException)(Function() clsDbtblPalletStatus.GetDataTableSort("PalletStatus; DELETE FROM tblPalletStatus"))
        Assert.Throws(Of ApplicationException)(Function() clsDbtblBoat.GetDataTableSort("LEN(BoatName)"))

        ' The row still being there shows the refused text never reached the database.
        Assert.Equal(1, DCount("*", "tblPalletStatus", "[PalletstatusDescription] = 'Sort kept'"))
    End Sub

    <Fact>
    Public Sub SortRefusesASecondStatementInWords()
        clsDbtblPalletStatus.Insert("Sort words kept")

        ' With no semicolon at all, the words DELETE FROM alone must still be refused.
        Assert.Throws(Of ApplicationException)(Function() clsDbtblPalletStatus.GetDataTableSort("PalletStatus DELETE FROM tblPalletStatus"))

        Assert.Equal(1, DCount("*", "tblPalletStatus", "[PalletstatusDescription] = 'Sort words kept'"))
    End Sub

    <Fact>
    Public Sub SortWithoutTextOrdersByTheKey()
        clsDbtblPalletStatus.Insert("Unsorted b")
        clsDbtblPalletStatus.Insert("Unsorted a")

        ' Both Nothing and the empty string must fall back to ordering by the key; the keys are
        ' compared with a sorted copy of themselves.
        For Each strOrderBy As String In {Nothing, ""}
            Dim lstKeys As List(Of Integer) = clsDbtblPalletStatus.GetDataTableSort(strOrderBy).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("PalletStatus"))).ToList()
            Assert.Equal(lstKeys.OrderBy(Function(i) i), lstKeys)
        Next
    End Sub

    <Fact>
    Public Sub GetDataSetFillsTheTypedTable()
        m_fixture.Execute("INSERT INTO [tblEmployees] ([FirstName], [LastName]) VALUES (@FirstName, @LastName)", New SqlParameter("@FirstName", "Fill"), New SqlParameter("@LastName", "Typed"))

        Dim dsEmployees As DataSet = clsDbtblEmployees.GetDataSet(clsDbtblEmployees.ParamFirstName("Fill"))

        ' Assert.IsType passes only if the filled table made typed rows, and it returns the row
        ' already cast.
        Dim drEmployee As clsDbtblEmployees.clsDrtblEmployees = Assert.IsType(Of clsDbtblEmployees.clsDrtblEmployees)(dsEmployees.Tables("tblEmployees").Rows(0))
        Assert.Equal("Typed", drEmployee.LastName)
    End Sub

    <Fact>
    Public Sub DLookupGivesTheValueOrNothing()
        Dim intStatus As Integer = clsDbtblPalletStatus.Insert("Lookup")

        Assert.Equal("Lookup", DLookup("[PalletstatusDescription]", "tblPalletStatus", "[PalletStatus]=" & intStatus))
        ' When no row matches, DLookup gives Nothing rather than DBNull or an error.
        Assert.Null(DLookup("[PalletstatusDescription]", "tblPalletStatus", "[PalletStatus]=-1"))
    End Sub

    <Fact>
    Public Sub DCountCountsTheMatchingRows()
        clsDbtblPalletStatus.Insert("Count")
        clsDbtblPalletStatus.Insert("Count")

        ' Two is expected only because no other test in the collection inserts the description
        ' 'Count'.
        Assert.Equal(2, DCount("[PalletStatus]", "tblPalletStatus", "[PalletstatusDescription] = 'Count'"))
        Assert.Equal(0, DCount("[PalletStatus]", "tblPalletStatus", "[PalletstatusDescription] = 'No such'"))
    End Sub
End Class
