''' <summary>
''' Grading from the fish grader (frmGraderInterface): Start and Stop, and frames handed to the
''' form's receive path (RXDChar, which the port's DataReceived handler calls with the text it
''' read; Mono raises no DataReceived, so the serial link itself is not run). Each frame becomes a
''' bin with its details, a pallet and a label (written by the ExLabel stand-in to EXLABEL_OUTPUT).
''' </summary>
<Collection("Database")>
Public Class GraderTests
    Implements IDisposable

    Private ReadOnly m_dbFixture As DatabaseFixture
    Private ReadOnly m_strLabelFolder As String = Path.Combine(Path.GetTempPath(), "sms-grader-labels-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_strName As String = "Grader " & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private m_frmGrader As frmGraderInterface
    Private m_frmSheets As frmSheets

    Private m_intBoatID As Integer
    Private m_intProductID As Integer
    Private m_intSpeciesID As Integer
    Private m_intDestinationID As Integer
    Private m_intSheetID As Integer

    Public Sub New(dbFixture As DatabaseFixture)
        m_dbFixture = dbFixture
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", m_strLabelFolder)
    End Sub

    <Fact>
    Public Sub FrameForABayMakesTheBinItsDetailsPalletAndLabel()
        ArrangeRun()
        ' The sheet's window (it shows the last sheet, this test's) opens the grader on F1
        Using answers As New DialogAnswerer(DialogResult.OK)
            m_frmSheets = New frmSheets
            m_frmSheets.Show()
            Application.DoEvents()
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m_frmSheets, {New KeyEventArgs(Keys.F1)})
            Application.DoEvents()
            Assert.Empty(answers.Texts)
        End Using
        m_frmGrader = Application.OpenForms.OfType(Of frmGraderInterface)().Single()
        Assert.Equal(m_intSheetID.ToString(), m_frmGrader.txtSheetNo.Text)
        SelectAndStart()

        ReceiveFrame(1, 40, 12540, 500, 1000)

        Dim dtBin As DataTable = clsDbGeneral.GetDataTable("SELECT * FROM tblBin WHERE BinSheetID = " & m_intSheetID)
        Dim drBin As DataRow = Assert.Single(dtBin.Rows.Cast(Of DataRow)())
        Dim intBinID As Integer = CInt(drBin("BinID"))
        Assert.Equal(m_intDestinationID, CInt(drBin("BinDestinationID")))
        Assert.Equal(m_intBoatID, CInt(drBin("BinBoatID")))
        Assert.Equal(m_intSpeciesID, CInt(drBin("BinFishSpeciesID")))
        Assert.Equal(m_intProductID, CInt(drBin("BinProductID")))
        Assert.Equal(1, CInt(drBin("BinGraderBay")))
        Assert.Equal(40, CInt(drBin("BinTotalCount")))
        ' 12.54 kg cut to the destination's one decimal, then to whole kg (bay 1 has Fix ticked)
        Assert.Equal(12.5F, CSng(drBin("BinAccurateWeight")))
        Assert.Equal(12.0F, CSng(drBin("BinTotalWeight")))
        Assert.Equal(500.0F, CSng(drBin("BinGradeMinWeight")))
        Assert.Equal(1000.0F, CSng(drBin("BinGradeMaxWeight")))
        Assert.Equal("E" & intBinID, CStr(drBin("BoxSerialNo")))
        Assert.Equal(m_frmGrader.txtLabelNote.Text, CStr(drBin("BinNote")))
        Assert.Equal("X", CStr(drBin("BinPalletIDPart")))

        ' An export destination with no open pallet gets a new one
        Dim intPalletID As Integer = CInt(drBin("BinPalletID"))
        Assert.NotEqual(0, intPalletID)
        Assert.Equal(m_intDestinationID, CInt(m_dbFixture.Scalar("SELECT PalletDestinationID FROM tblPallets WHERE PalletID = @p", New SqlParameter("@p", intPalletID))))
        Assert.Equal(intPalletID.ToString(), m_frmGrader.txtPallet1.Text)
        Assert.Equal("1", m_frmGrader.txtPalletBins1.Text)

        Dim dtDetails As DataTable = clsDbGeneral.GetDataTable("SELECT * FROM tblBinDetails WHERE BinDetailsID = " & intBinID)
        Dim drDetails As DataRow = Assert.Single(dtDetails.Rows.Cast(Of DataRow)())
        Assert.Equal(m_intBoatID, CInt(drDetails("BinDetailsBoatID")))
        Assert.Equal(m_intSpeciesID, CInt(drDetails("BinDetailsFishSpeciesID")))
        Assert.Equal(40, CInt(drDetails("BinDetailsBoatCount")))
        Assert.Equal(12.0F, CSng(drDetails("BinDetailsBoatWeight")))

        ' Print and Tag are both ticked for bay 1: two labels of the bin
        Dim astrFiles() As String = Directory.GetFiles(m_strLabelFolder)
        Assert.Equal(2, astrFiles.Length)
        Dim astrLines() As String = File.ReadAllLines(astrFiles(0))
        Assert.Contains("BinID = " & intBinID, astrLines)
        Assert.Contains("BoxSerialNo = E" & intBinID, astrLines)
        Assert.Contains("SumOfBinDetailsBoatCount = 40", astrLines)

        ' The last-five window shows the bin
        Dim frmData As frmGraderData = Application.OpenForms.OfType(Of frmGraderData)().Single()
        Assert.Equal("Ser: " & intBinID, frmData.ttSerial.Text)
        Assert.Equal("Plt: " & intPalletID, frmData.ttPallet.Text)

        ' and the sheet's bin list has it
        Assert.Contains(m_frmSheets.ugSheetBinSubForm.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow)(), Function(r) CInt(r.Cells("BinID").Value) = intBinID)
    End Sub

    <Fact>
    Public Sub BoatSplitsOfTheBayAreConsumedByItsNextBin()
        ArrangeRun()
        m_dbFixture.Execute("INSERT INTO tblBoat (BoatName) VALUES (@b)", New SqlParameter("@b", m_strName & " split boat"))
        Dim intSplitBoatID As Integer = CInt(m_dbFixture.Scalar("SELECT BoatID FROM tblBoat WHERE BoatName = @b", New SqlParameter("@b", m_strName & " split boat")))
        m_dbFixture.Execute("DELETE FROM tblBoatSplits WHERE fldGraderBin = 2")
        m_dbFixture.Execute("INSERT INTO tblBoatSplits (fldBoatSplitID, fldBoatID, fldGraderBin, fldWeight, fldCount) VALUES (@id, @b, 2, 4, 10)", New SqlParameter("@id", Guid.NewGuid()), New SqlParameter("@b", intSplitBoatID))
        OpenAndStart()

        ReceiveFrame(2, 30, 12540, 500, 1000)

        Dim intBinID As Integer = CInt(m_dbFixture.Scalar("SELECT BinID FROM tblBin WHERE BinSheetID = @s", New SqlParameter("@s", m_intSheetID)))
        Assert.True(CBool(m_dbFixture.Scalar("SELECT BinSplit FROM tblBin WHERE BinID = @b", New SqlParameter("@b", intBinID))))
        Dim dtDetails As DataTable = clsDbGeneral.GetDataTable("SELECT * FROM tblBinDetails WHERE BinDetailsID = " & intBinID & " ORDER BY BinDetailsBoatCount")
        Assert.Equal(2, dtDetails.Rows.Count)
        ' The split boat's share, then the rest for the run's boat
        Assert.Equal(intSplitBoatID, CInt(dtDetails.Rows(0)("BinDetailsBoatID")))
        Assert.Equal(10, CInt(dtDetails.Rows(0)("BinDetailsBoatCount")))
        Assert.Equal(4.0F, CSng(dtDetails.Rows(0)("BinDetailsBoatWeight")))
        Assert.Equal(m_intBoatID, CInt(dtDetails.Rows(1)("BinDetailsBoatID")))
        Assert.Equal(20, CInt(dtDetails.Rows(1)("BinDetailsBoatCount")))
        Assert.Equal(8.0F, CSng(dtDetails.Rows(1)("BinDetailsBoatWeight")))
        ' The splits are used up
        Assert.Equal(0, CInt(m_dbFixture.Scalar("SELECT COUNT(*) FROM tblBoatSplits WHERE fldGraderBin = 2")))
    End Sub

    <Fact>
    Public Sub FullPalletIsClosedAndTheBinGoesOnANewOne()
        ArrangeRun()
        Dim intFullPalletID As Integer = CInt(m_dbFixture.Scalar("SELECT COALESCE(MAX(PalletID), 0) + 1 FROM tblPallets"))
        m_dbFixture.Execute("INSERT INTO tblPallets (PalletID, PalletDestinationID, PalletFishSpeciesID, PalletProductID, PalletMinWeight, PalletMaxWeight, PalletFinished, PalletStatus) VALUES (@p, @d, @s, @pr, 500, 1000, 0, 1)",
                            New SqlParameter("@p", intFullPalletID), New SqlParameter("@d", m_intDestinationID), New SqlParameter("@s", m_intSpeciesID), New SqlParameter("@pr", m_intProductID))
        m_dbFixture.Execute("INSERT INTO tblPalletSetup (PalletSetupSpecies, PalletSetupDestination, PalletSetupBins) VALUES (@s, @d, 2)", New SqlParameter("@s", m_intSpeciesID), New SqlParameter("@d", m_intDestinationID))
        OpenAndStart()

        ' Two bins fill the pallet: its setup holds two
        ReceiveFrame(3, 20, 10000, 500, 1000)
        ReceiveFrame(3, 20, 10000, 500, 1000)
        Assert.Equal(2, CInt(m_dbFixture.Scalar("SELECT COUNT(*) FROM tblBin WHERE BinPalletID = @p", New SqlParameter("@p", intFullPalletID))))
        Assert.False(CBool(m_dbFixture.Scalar("SELECT PalletFinished FROM tblPallets WHERE PalletID = @p", New SqlParameter("@p", intFullPalletID))))

        ' With the setup's count reached, the next bin closes the pallet and starts a new one
        ReceiveFrame(3, 20, 10000, 500, 1000)

        Assert.True(CBool(m_dbFixture.Scalar("SELECT PalletFinished FROM tblPallets WHERE PalletID = @p", New SqlParameter("@p", intFullPalletID))))
        Dim intNewPalletID As Integer = CInt(m_dbFixture.Scalar("SELECT BinPalletID FROM tblBin WHERE BinSheetID = @s ORDER BY BinID DESC", New SqlParameter("@s", m_intSheetID)))
        Assert.NotEqual(intFullPalletID, intNewPalletID)
        Dim dtPallet As DataTable = clsDbGeneral.GetDataTable("SELECT * FROM tblPallets WHERE PalletID = " & intNewPalletID)
        Dim drPallet As DataRow = Assert.Single(dtPallet.Rows.Cast(Of DataRow)())
        Assert.Equal(m_intDestinationID, CInt(drPallet("PalletDestinationID")))
        Assert.Equal(m_intSpeciesID, CInt(drPallet("PalletFishSpeciesID")))
        Assert.False(CBool(drPallet("PalletFinished")))
        Assert.Equal(intNewPalletID.ToString(), m_frmGrader.txtPallet3.Text)
        Assert.Equal("1", m_frmGrader.txtPalletBins3.Text)
    End Sub

    <Fact>
    Public Sub MalformedFrameIsReportedAndNotSaved()
        ArrangeRun()
        OpenAndStart()

        ReceiveText(Chr(2) & "0000BAY GARBAGE" & Chr(3))

        Assert.Equal(0, CInt(m_dbFixture.Scalar("SELECT COUNT(*) FROM tblBin WHERE BinSheetID = @s", New SqlParameter("@s", m_intSheetID))))
        Assert.Contains("not valid", m_frmGrader.txtEventWindow.Text)
    End Sub

    <Fact>
    Public Sub FrameWithoutItsStartMakesNoBinWhenBayZeroIsProcessed()
        ArrangeRun()
        OpenAndStart()
        ' The grader's Grader8Setup option (read from the registry on load) has bay 0 processed
        blnGrader8Setup = True
        Try
            ' The end of a frame whose STX was lost
            ReceiveText(New String("0"c, 40) & Chr(3))
        Finally
            blnGrader8Setup = False
        End Try

        Assert.Equal(0, CInt(m_dbFixture.Scalar("SELECT COUNT(*) FROM tblBin WHERE BinSheetID = @s", New SqlParameter("@s", m_intSheetID))))
    End Sub

    <Fact>
    Public Sub StartNeedsBoatProductAndSpeciesAndStopHandsTheSelectionBack()
        ArrangeRun()
        OpenGrader()
        m_frmGrader.cmbBoat.Value = m_intBoatID
        m_frmGrader.cmbProduct.Value = m_intProductID

        Using answers As New DialogAnswerer(DialogResult.OK)
            m_frmGrader.btnStart.PerformClick()
            Assert.Contains("You Must Select A Boat, Product And Species Before Starting !", answers.Texts)
        End Using
        Assert.Equal("Grader Interface Stopped !!!", m_frmGrader.lblInterfacePrompt.Text)
        Assert.True(m_frmGrader.cmbBoat.Enabled)

        m_frmGrader.cmbSpecies.Value = m_intSpeciesID
        StartGrader()
        Assert.Equal("Grader Interface Active", m_frmGrader.lblInterfacePrompt.Text)
        Assert.False(m_frmGrader.cmbBoat.Enabled)
        Assert.False(m_frmGrader.btnStart.Enabled)
        Assert.True(Application.OpenForms.OfType(Of frmGraderData)().Single().Visible)

        ' Exit is refused while the grader runs
        Using answers As New DialogAnswerer(DialogResult.Yes)
            m_frmGrader.btnExit.PerformClick()
            Assert.Equal({"You Must Stop the Grader Interface Before Exit !"}, answers.Texts)
        End Using
        Assert.True(m_frmGrader.Visible)

        m_frmGrader.btnStop.PerformClick()
        Application.DoEvents()
        Assert.Equal("Grader Interface Stopped !!!", m_frmGrader.lblInterfacePrompt.Text)
        Assert.True(m_frmGrader.cmbBoat.Enabled)
        Assert.True(m_frmGrader.chkBin1Print.Enabled)
        Assert.True(m_frmGrader.btnStart.Enabled)
        Assert.Empty(Application.OpenForms.OfType(Of frmGraderData)())

        ' A second start opens the last-five window again
        StartGrader()
        Assert.Equal("Grader Interface Active", m_frmGrader.lblInterfacePrompt.Text)
        Assert.True(Application.OpenForms.OfType(Of frmGraderData)().Single().Visible)

        ' Once stopped, Exit asks and closes the grader
        m_frmGrader.btnStop.PerformClick()
        Using answers As New DialogAnswerer(DialogResult.Yes)
            m_frmGrader.btnExit.PerformClick()
            Assert.Equal({"Are You Sure You Want To Exit ?"}, answers.Texts)
        End Using
        Assert.True(m_frmGrader.IsDisposed)
    End Sub

    <Fact>
    Public Sub OffsetGivenAtStartIsTakenOffABayWithoutFixedWeight()
        ArrangeRun()
        OpenGrader()
        m_frmGrader.txtOffsetWeight.Text = "300"
        m_frmGrader.chkBin4FixWeight.Checked = False
        SelectAndStart()

        ReceiveFrame(4, 40, 12540, 500, 1000)

        Dim dtBin As DataTable = clsDbGeneral.GetDataTable("SELECT * FROM tblBin WHERE BinSheetID = " & m_intSheetID)
        Dim drBin As DataRow = Assert.Single(dtBin.Rows.Cast(Of DataRow)())
        ' 12.5 kg less 300 g, to one decimal and not cut to whole kg
        Assert.Equal(12.5F, CSng(drBin("BinAccurateWeight")))
        Assert.Equal(12.2F, CSng(drBin("BinTotalWeight")))
        Dim astrLines() As String = File.ReadAllLines(Directory.GetFiles(m_strLabelFolder).First())
        Assert.Contains("SumOfBinDetailsBoatWeight = 12.2", astrLines)
    End Sub

    ''' <summary>
    ''' A boat, product, species, export destination and sheet of this test's own.
    ''' </summary>
    Private Sub ArrangeRun()
        m_dbFixture.Execute("INSERT INTO tblBoat (BoatName) VALUES (@b)", New SqlParameter("@b", m_strName))
        m_dbFixture.Execute("INSERT INTO tblProduct (ProductDescription, ProductFrozen) VALUES (@p, 0)", New SqlParameter("@p", m_strName))
        m_dbFixture.Execute("INSERT INTO tblFishSpecies (FishSpeciesCommonName, FishSpeciesName, FishSpeciesKg) VALUES (@c, @c, 0)", New SqlParameter("@c", m_strName))
        m_dbFixture.Execute("INSERT INTO tblDestination (DestinationName, DestinationLocal, DestinationStock, DestinationWeightResolution) VALUES (@d, 0, 1, 1)", New SqlParameter("@d", m_strName))
        m_dbFixture.Execute("INSERT INTO tblSheets (SheetDate, SheetEmployeeID, SheetSnapshot, SheetDailyStaff) VALUES (@d, 1, 0, 0)", New SqlParameter("@d", Date.Today))
        m_intBoatID = CInt(m_dbFixture.Scalar("SELECT BoatID FROM tblBoat WHERE BoatName = @b", New SqlParameter("@b", m_strName)))
        m_intProductID = CInt(m_dbFixture.Scalar("SELECT ProductID FROM tblProduct WHERE ProductDescription = @p", New SqlParameter("@p", m_strName)))
        m_intSpeciesID = CInt(m_dbFixture.Scalar("SELECT FishSpeciesID FROM tblFishSpecies WHERE FishSpeciesCommonName = @c", New SqlParameter("@c", m_strName)))
        m_intDestinationID = CInt(m_dbFixture.Scalar("SELECT DestinationID FROM tblDestination WHERE DestinationName = @d", New SqlParameter("@d", m_strName)))
        m_intSheetID = CInt(m_dbFixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
    End Sub

    ''' <summary>
    ''' Opens the grader window as frmSheets' F1 does, for this test's sheet.
    ''' </summary>
    Private Sub OpenGrader()
        m_frmGrader = New frmGraderInterface With {.SheetID = m_intSheetID, .SheetDate = Date.Today}
        m_frmGrader.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Presses Start; the port can't be set up or opened here, and its message boxes are answered.
    ''' </summary>
    Private Sub StartGrader()
        Using answers As New DialogAnswerer(DialogResult.OK)
            m_frmGrader.btnStart.PerformClick()
            Application.DoEvents()
        End Using
    End Sub

    ''' <summary>
    ''' Opens the grader, selects the run's boat, product and species and its destination on every
    ''' bay, and starts it.
    ''' </summary>
    Private Sub OpenAndStart()
        OpenGrader()
        SelectAndStart()
    End Sub

    Private Sub SelectAndStart()
        m_frmGrader.cmbBoat.Value = m_intBoatID
        m_frmGrader.cmbProduct.Value = m_intProductID
        m_frmGrader.cmbSpecies.Value = m_intSpeciesID
        For Each cmbDestination In {m_frmGrader.cmbDestination1, m_frmGrader.cmbDestination2, m_frmGrader.cmbDestination3, m_frmGrader.cmbDestination4, m_frmGrader.cmbDestination5, m_frmGrader.cmbDestination6, m_frmGrader.cmbDestination7, m_frmGrader.cmbDestination8, m_frmGrader.cmbDestination9}
            cmbDestination.Value = m_intDestinationID
        Next
        StartGrader()
        Assert.Equal("Grader Interface Active", m_frmGrader.lblInterfacePrompt.Text)
    End Sub

    ''' <summary>
    ''' Hands the grader's frame (STX, fixed-width fields, ETX) to the form's receive path.
    ''' </summary>
    Private Sub ReceiveFrame(intBay As Integer, intCount As Integer, intGrams As Integer, intMinGrams As Integer, intMaxGrams As Integer)
        ReceiveText(Chr(2) & New String("0"c, 14) & intBay.ToString("00") & New String("0"c, 14) & intCount.ToString("0000") & New String("0"c, 10) &
                    intGrams.ToString("00000000") & intMinGrams.ToString("00000000") & intMaxGrams.ToString("00000000") & Chr(3))
    End Sub

    ''' <summary>
    ''' The port's text goes to RXDChar, as the DataReceived handler hands it on; the ACK it sends
    ''' can't go out here (the port is closed), and that message box is answered. The work the
    ''' receive path queues on the form then runs.
    ''' </summary>
    Private Sub ReceiveText(strText As String)
        Using answers As New DialogAnswerer(DialogResult.OK)
            m_frmGrader.RXDChar(strText)
            For intPass As Integer = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Next
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_frmGrader IsNot Nothing AndAlso Not m_frmGrader.IsDisposed Then
            If m_frmGrader.lblInterfacePrompt.Text = "Grader Interface Active" Then m_frmGrader.btnStop.PerformClick()
            m_frmGrader.Close()
        End If
        If m_frmSheets IsNot Nothing AndAlso Not m_frmSheets.IsDisposed Then m_frmSheets.Close()
        For Each frmData As frmGraderData In Application.OpenForms.OfType(Of frmGraderData)().ToList()
            frmData.Close()
        Next
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", Nothing)
        If Directory.Exists(m_strLabelFolder) Then Directory.Delete(m_strLabelFolder, True)
    End Sub
End Class
