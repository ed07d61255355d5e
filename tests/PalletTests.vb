Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Pallets: one pallet's header and bins (frmPalletNew, frmPalletBins), the pallet grid's bulk
''' update (frmPallet), automatic selection (frmAutomaticSelection), bulk bin printing with labels
''' (frmBulkPrint) and the roll-over of a pallet at the bin count of its setup (frmPalletSetup,
''' FindPalletNo), all against the SQL Server stand-in and the label printer stand-in.
''' </summary>
<Collection("Database")>
Public Class PalletTests
    Implements IDisposable

    ''' <summary>
    ''' Database fixture that xUnit shares across the "Database" collection. Every insert and lookup
    ''' in this class goes through its Execute and Scalar calls.
    ''' </summary>
    Private ReadOnly m_fixture As DatabaseFixture
    ''' <summary>
    ''' A GUID gives each test-class instance its own label folder. xUnit builds a new instance for
    ''' every test, so label files from different tests never mix. LabelFiles reads this folder and
    ''' Dispose deletes it.
    ''' </summary>
    Private ReadOnly m_strLabelFolder As String = Path.Combine(Path.GetTempPath(), "sms-pallet-labels-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Runs before each test. It points EXLABEL_OUTPUT at this instance's folder, and the tests
    ''' later read the printed label files from there.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", m_strLabelFolder)
    End Sub

    ''' <summary>
    ''' Runs after each test, even one that failed. It clears the variable, deletes the label folder
    ''' with everything in it, and disposes pallet forms left open. Child forms such as frmPalletNew
    ''' or frmAutomaticSelection are opened by the forms under test, so no Using block in a test
    ''' owns them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("EXLABEL_OUTPUT", Nothing)
        If Directory.Exists(m_strLabelFolder) Then Directory.Delete(m_strLabelFolder, True)
        ' ToList takes a snapshot first. Disposing a form removes it from Application.OpenForms,
        ' and changing that collection while enumerating it would throw.
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' The "frmPallet" prefix covers frmPallet, frmPalletNew, frmPalletBins and
            ' frmPalletSetup. The other two names are matched exactly.
            If frm.Name.StartsWith("frmPallet") OrElse frm.Name = "frmAutomaticSelection" OrElse frm.Name = "frmBulkPrint" Then frm.Dispose()
        Next
    End Sub

#Region "Arranging"

    Private Function AddRow(strTable As String, strKey As String, strNameColumn As String, strName As String, strColumns As String, strValues As String) As Integer
        m_fixture.Execute("INSERT INTO " & strTable & " (" & strNameColumn & ", " & strColumns & ") VALUES (@Name, " & strValues & ")", New SqlParameter("@Name", strName))
        Return CInt(m_fixture.Scalar("SELECT " & strKey & " FROM " & strTable & " WHERE " & strNameColumn & " = @Name", New SqlParameter("@Name", strName)))
    End Function

    ''' <summary>
    ''' The local flag becomes the literal 1 or 0. Stock and weight resolution are always 1.
    ''' </summary>
    Private Function AddDestination(strName As String, blnLocal As Boolean) As Integer
        Return AddRow("tblDestination", "DestinationID", "DestinationName", strName, "DestinationLocal, DestinationStock, DestinationWeightResolution", If(blnLocal, "1", "0") & ", 1, 1")
    End Function

    ''' <summary>
    ''' Fixed scientific name 'Species', Kg flag 1 and reject flag 0. The common name is what
    ''' identifies the row.
    ''' </summary>
    Private Function AddSpecies(strName As String) As Integer
        Return AddRow("tblFishSpecies", "FishSpeciesID", "FishSpeciesCommonName", strName, "FishSpeciesName, FishSpeciesKg, FishSpeciesReject", "'Species', 1, 0")
    End Function

    ''' <summary>
    ''' Every product made here is unfrozen.
    ''' </summary>
    Private Function AddProduct(strName As String) As Integer
        Return AddRow("tblProduct", "ProductID", "ProductDescription", strName, "ProductFrozen", "0")
    End Function

    ''' <summary>
    ''' The licence number is empty and BoatReal is 1.
    ''' </summary>
    Private Function AddBoat(strName As String) As Integer
        Return AddRow("tblBoat", "BoatID", "BoatName", strName, "BoatLicenseNo, BoatReal", "'', 1")
    End Function

    ''' <summary>
    ''' Written out instead of using AddRow because the status table has only the description column
    ''' to fill. Its key column is PalletStatus itself.
    ''' </summary>
    Private Function AddStatus(strName As String) As Integer
        m_fixture.Execute("INSERT INTO tblPalletStatus (PalletstatusDescription) VALUES (@Name)", New SqlParameter("@Name", strName))
        Return CInt(m_fixture.Scalar("SELECT PalletStatus FROM tblPalletStatus WHERE PalletstatusDescription = @Name", New SqlParameter("@Name", strName)))
    End Function

    ''' <summary>
    ''' PalletID is computed here as MAX(PalletID) + 1 and inserted explicitly. This relies on
    ''' tblPallets already holding a row: on an empty table MAX gives NULL and CInt of DBNull
    ''' throws. Each new pallet therefore gets a higher ID than the ones before it, which the
    ''' sorting test depends on.
    ''' </summary>
    Private Function AddPallet(intDestination As Integer, intSpecies As Integer, intProduct As Integer, sngMin As Single, sngMax As Single, intStatus As Integer) As Integer
        Dim intPalletID As Integer = CInt(m_fixture.Scalar("SELECT MAX(PalletID) + 1 FROM tblPallets"))
        ' Date and time both take one Date.Now. The species list starts empty, and the pallet
        ' starts neither finished nor selected.
        m_fixture.Execute("INSERT INTO tblPallets (PalletID, PalletDestinationID, PalletFishSpeciesID, PalletFishSpecies, PalletProductID, PalletMinWeight, PalletMaxWeight, PalletDate, PalletTime, PalletFinished, PalletStatus, PalletSelect) " &
                          "VALUES (@ID, @Destination, @Species, '', @Product, @Min, @Max, @Now, @Now, 0, @Status, 0)",
                          New SqlParameter("@ID", intPalletID), New SqlParameter("@Destination", intDestination), New SqlParameter("@Species", intSpecies),
                          New SqlParameter("@Product", intProduct), New SqlParameter("@Min", sngMin), New SqlParameter("@Max", sngMax),
                          New SqlParameter("@Now", Date.Now), New SqlParameter("@Status", intStatus))
        Return intPalletID
    End Function

    ''' <summary>
    ''' Inserts a bin with total weight 20 and count 10, sheet 0 and the given pallet. A pallet of 0
    ''' is how the tests mark a bin that is on no pallet. It also writes one tblBinDetails row
    ''' carrying boat count 10 and weight 20.
    ''' </summary>
    Private Function AddBin(intPallet As Integer, intDestination As Integer, intSpecies As Integer, intProduct As Integer, intBoat As Integer, sngMin As Single, sngMax As Single) As Integer
        ' A fresh GUID note is the only unique handle on the new row, so it is used to read back
        ' the BinID the table assigns.
        Dim strNote As String = "bin-" & Guid.NewGuid().ToString("N")
        m_fixture.Execute("INSERT INTO tblBin (BinSheetID, BinDate, BinTime, BinDestinationID, BinBoatID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinTemperature, BinAccurateWeight, BinMix, BinSplit, BoxSerialNo, BinMark, BinGradeMaxWeight, BinGradeMinWeight, BinGraderBay, BinPalletID, BinPalletIDPart, BinNote, BinNewWeight) " &
                          "VALUES (0, @Now, @Now, @Destination, @Boat, @Species, @Product, 20, 10, 0, 0, 0, 0, '', 0, @Max, @Min, 0, @Pallet, '', @Note, '')",
                          New SqlParameter("@Now", Date.Now), New SqlParameter("@Destination", intDestination), New SqlParameter("@Boat", intBoat),
                          New SqlParameter("@Species", intSpecies), New SqlParameter("@Product", intProduct), New SqlParameter("@Max", sngMax),
                          New SqlParameter("@Min", sngMin), New SqlParameter("@Pallet", intPallet), New SqlParameter("@Note", strNote))
        Dim intBinID As Integer = CInt(m_fixture.Scalar("SELECT BinID FROM tblBin WHERE BinNote = @Note", New SqlParameter("@Note", strNote)))
        ' The detail row's BinDetailsID is set to the BinID, which ties the detail to its bin.
        m_fixture.Execute("INSERT INTO tblBinDetails (BinDetailsID, BinDetailsBoatID, BinDetailsFishSpeciesID, BinDetailsBoatCount, BinDetailsBoatWeight, BinDetailsDate) VALUES (@ID, @Boat, @Species, 10, 20, @Now)",
                          New SqlParameter("@ID", intBinID), New SqlParameter("@Boat", intBoat), New SqlParameter("@Species", intSpecies), New SqlParameter("@Now", Date.Now))
        Return intBinID
    End Function

    ''' <summary>
    ''' Reads one column of one pallet. The column name is spliced into the SQL, so callers pass
    ''' only literal column names. The deletion test expects Nothing back for a pallet that no
    ''' longer exists.
    ''' </summary>
    Private Function PalletValue(intPalletID As Integer, strColumn As String) As Object
        Return m_fixture.Scalar("SELECT " & strColumn & " FROM tblPallets WHERE PalletID = @ID", New SqlParameter("@ID", intPalletID))
    End Function

    ''' <summary>
    ''' Same as PalletValue, but for one column of one bin.
    ''' </summary>
    Private Function BinValue(intBinID As Integer, strColumn As String) As Object
        Return m_fixture.Scalar("SELECT " & strColumn & " FROM tblBin WHERE BinID = @ID", New SqlParameter("@ID", intBinID))
    End Function

    ''' <summary>Ticks a check box cell as a user's click does: the cell's edited value, then the row left.</summary>
    Private Shared Sub TickCell(ugGrid As UltraGrid, aCell As UltraGridCell)
        ' The cell is made active first so that EnterEditMode acts on it.
        ugGrid.ActiveCell = aCell
        ugGrid.PerformAction(UltraGridAction.EnterEditMode)
        ' Lets the grid create its editing control before it is looked up.
        Application.DoEvents()
        ' Single throws unless exactly one DataGridView sits among the grid's child controls.
        Dim dgvView As DataGridView = ugGrid.Controls.OfType(Of DataGridView)().Single()
        ' Sets the value through the editing-cell interface, as a click on the check box would,
        ' rather than writing the cell's Value.
        CType(dgvView.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = True
        ' Marks the cell dirty so that ExitEditMode commits the new value instead of discarding
        ' the edit.
        dgvView.NotifyCurrentCellDirty(True)
        ugGrid.PerformAction(UltraGridAction.ExitEditMode)
    End Sub

    ''' <summary>Runs the steps on the named dialog once its own message loop shows it (as the user at that dialog).</summary>
    Private Shared Function OnDialog(strForm As String, actSteps As Action(Of Form)) As Timer
        ' A modal dialog blocks the click that opened it but runs its own message loop. This
        ' Windows Forms timer ticks on that loop every 50 ms, so the steps run while the dialog is
        ' up. The caller disposes the returned timer with Using.
        Dim tmrTimer As New Timer With {.Interval = 50}
        AddHandler tmrTimer.Tick,
            Sub()
                ' Requires Visible so the steps wait until the dialog is actually shown, not
                ' merely created.
                Dim frm As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = strForm AndAlso f.Visible)
                ' The dialog is not open yet, so wait for the next tick.
                If frm Is Nothing Then Exit Sub
                ' Stops before the steps run. The steps click buttons and pump messages, and a
                ' running timer would otherwise fire them again into the same dialog.
                tmrTimer.Stop()
                actSteps(frm)
            End Sub
        ' Started before the caller clicks the button that opens the dialog, because that click
        ' returns only once the dialog closes.
        tmrTimer.Start()
        Return tmrTimer
    End Function

    ''' <summary>
    ''' Returns an empty array when nothing was printed and the folder was never created.
    ''' </summary>
    Private Function LabelFiles() As String()
        If Not Directory.Exists(m_strLabelFolder) Then Return New String() {}
        ' Sorted by full path, so the order follows file names. The bulk print test pairs the i-th
        ' file with the i-th bin by BinID, so names must sort in print order.
        Return Directory.GetFiles(m_strLabelFolder).OrderBy(Function(f) f).ToArray()
    End Function

#End Region

    ''' <summary>
    ''' Pallets 1 and 2 are ticked and pallet 3 is not. Bins sit on pallets 1 and 3 only.
    ''' DialogAnswerer answers every message box with Yes, and its recorded texts are checked.
    ''' </summary>
    <Fact>
    Public Sub BulkUpdateSetsStatusAndDestinationOfTheTickedPalletsAndTheirBins()
        Dim intDestA As Integer = AddDestination("Bulk Dest A", False)
        Dim intDestB As Integer = AddDestination("Bulk Dest B", False)
        Dim intSpecies As Integer = AddSpecies("Bulk Snapper")
        Dim intProduct As Integer = AddProduct("Bulk Whole")
        Dim intBoat As Integer = AddBoat("Bulk Boat")
        Dim intOpen As Integer = AddStatus("Bulk Open")
        Dim intShipped As Integer = AddStatus("Bulk Shipped")
        Dim intPallet1 As Integer = AddPallet(intDestA, intSpecies, intProduct, 1, 2, intOpen)
        Dim intPallet2 As Integer = AddPallet(intDestA, intSpecies, intProduct, 1, 2, intOpen)
        Dim intPallet3 As Integer = AddPallet(intDestA, intSpecies, intProduct, 1, 2, intOpen)
        Dim intBin1 As Integer = AddBin(intPallet1, intDestA, intSpecies, intProduct, intBoat, 1, 2)
        Dim intBin3 As Integer = AddBin(intPallet3, intDestA, intSpecies, intProduct, intBoat, 1, 2)

        ' Yes answers the bulk update confirmation.
        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.Yes)
            frm.Show()
            Application.DoEvents()
            Dim ugGrid As UltraGrid = frm.ugPalletListings
            For Each intPallet As Integer In {intPallet1, intPallet2}
                ' Each tick is committed through the grid's editor, as a click would be.
                TickCell(ugGrid, ugGrid.Rows.Single(Function(r) CInt(r.Cells("PalletID").Value) = intPallet).Cells("PalletSelect"))
            Next
            ' Moves off the last ticked row. The database asserts that follow expect both ticks in
            ' PalletSelect only after this row change.
            ugGrid.ActiveRow = ugGrid.Rows.Single(Function(r) CInt(r.Cells("PalletID").Value) = intPallet3)
            Application.DoEvents()
            Assert.True(CBool(PalletValue(intPallet1, "PalletSelect")))
            Assert.True(CBool(PalletValue(intPallet2, "PalletSelect")))

            ' These combo values are applied only to the ticked pallets.
            frm.ucStatusUpdate.Value = intShipped
            frm.ucDestinationUpdate.Value = intDestB
            frm.btnUpdateSelected.PerformClick()
            ' Exactly two messages are expected, in this order: the confirmation, then the success
            ' notice.
            Assert.Equal({"You are about to perform a bulk update of pallet and bin information." & vbNewLine & vbNewLine & "Are you sure you want to continue with the current settings ?",
                          "Pallet Update Completed Successfully !"}, answers.Texts)
        End Using

        ' The checks are made after the form is disposed. Pallet 1 takes the new status, pallet 2
        ' the new destination, and bin 1 on pallet 1 follows its pallet's destination.
        Assert.Equal(intShipped, CInt(PalletValue(intPallet1, "PalletStatus")))
        Assert.Equal(intDestB, CInt(PalletValue(intPallet2, "PalletDestinationID")))
        Assert.Equal(intDestB, CInt(BinValue(intBin1, "BinDestinationID")))
        ' The pallet left unticked and its bin keep their values; the ticks are cleared.
        Assert.Equal(intOpen, CInt(PalletValue(intPallet3, "PalletStatus")))
        Assert.Equal(intDestA, CInt(BinValue(intBin3, "BinDestinationID")))
        ' Ticks are cleared once the update has run.
        Assert.False(CBool(PalletValue(intPallet1, "PalletSelect")))
    End Sub


    ''' <summary>
    ''' Two Ling bins and one Hoki bin are unallocated (pallet 0), and one more Ling bin sits on
    ''' another pallet. Only the two unallocated Ling bins should move to the new pallet.
    ''' </summary>
    <Fact>
    Public Sub NewPalletTakesUnallocatedBinsLosesOneAndRecomputesItsSpeciesList()
        Dim intDest As Integer = AddDestination("New Pallet Dest", False)
        Dim intHoki As Integer = AddSpecies("New Pallet Hoki")
        Dim intLing As Integer = AddSpecies("New Pallet Ling")
        Dim intProduct As Integer = AddProduct("New Pallet Fillets")
        Dim intBoat As Integer = AddBoat("New Pallet Boat")
        Dim intStatus As Integer = AddStatus("New Pallet Open")
        Dim intShown As Integer = AddPallet(intDest, intHoki, intProduct, 3, 4, intStatus)
        Dim intOther As Integer = AddPallet(intDest, intLing, intProduct, 3, 4, intStatus)
        Dim intBinOther As Integer = AddBin(intOther, intDest, intLing, intProduct, intBoat, 3, 4)
        Dim intBin1 As Integer = AddBin(0, intDest, intLing, intProduct, intBoat, 3, 4)
        Dim intBin2 As Integer = AddBin(0, intDest, intLing, intProduct, intBoat, 3, 4)
        Dim intBin3 As Integer = AddBin(0, intDest, intHoki, intProduct, intBoat, 3, 4)

        ' OK answers any message box, and the test expects no message at all to appear.
        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            ' As a click on the pallet's row, then View Pallet Bins
            frm.PalletID = intShown
            ' Opens frmPalletNew for the current pallet. It is found next as the single instance
            ' open.
            frm.btnViewPalletBins.PerformClick()
            Application.DoEvents()
            Dim frmNew As frmPalletNew = Application.OpenForms.OfType(Of frmPalletNew)().Single()

            ' The new pallet copies destination, product and weights from the header on screen.
            ' Its ID replaces the shown one in PalletID and txtPalletID.
            frmNew.btnNewPallet.PerformClick()
            Dim intNew As Integer = CInt(frmNew.PalletID)
            Assert.NotEqual(intShown, intNew)
            ' The new pallet copies the header shown
            Assert.Equal(intDest, CInt(PalletValue(intNew, "PalletDestinationID")))
            Assert.Equal(intProduct, CInt(PalletValue(intNew, "PalletProductID")))
            Assert.Equal(4.0F, CSng(PalletValue(intNew, "PalletMaxWeight")))
            Assert.Equal(CStr(intNew), frmNew.txtPalletID.Text)
            Assert.Empty(answers.Texts)
            ' and the pallet listing that opened the form shows it
            Assert.Contains(frm.ugPalletListings.Rows, Function(r) CInt(r.Cells("PalletID").Value) = intNew)

            ' Add Bins: filter the unallocated Ling bins, select all, add them to the pallet
            Dim intListed As Integer = -1
            ' The steps are queued before Add Bins is clicked, because that click returns only
            ' after frmPalletBins closes. The filter on species, product and destination should
            ' list exactly the two unallocated Ling bins.
            Using tmrBins As Timer = OnDialog("frmPalletBins",
                Sub(f)
                    Dim frmBins As frmPalletBins = CType(f, frmPalletBins)
                    frmBins.ucSpecies.Value = intLing
                    frmBins.ucProducts.Value = intProduct
                    frmBins.ucDestinations.Value = intDest
                    frmBins.btnFilter.PerformClick()
                    ' Captured inside the dialog so it can be asserted once the click returns.
                    intListed = frmBins.ugBins.Rows.Count
                    frmBins.btnSelectAll.PerformClick()
                    frmBins.btnAddSelectedToPallet.PerformClick()
                End Sub)
                frmNew.btnAddBins.PerformClick()
            End Using
            ' Two, not three: the Ling bin already on another pallet is left out of the listing.
            Assert.Equal(2, intListed)
            Assert.Equal(intNew, CInt(BinValue(intBin1, "BinPalletID")))
            Assert.Equal(intNew, CInt(BinValue(intBin2, "BinPalletID")))
            ' A Ling bin on another pallet and the Hoki bin stay where they were
            Assert.Equal(intOther, CInt(BinValue(intBinOther, "BinPalletID")))
            Assert.Equal(0, CInt(BinValue(intBin3, "BinPalletID")))
            ' The species list has the form ",<species ID>:<bin count>,". With a Ling ID of 57 and
            ' two bins it reads ",57:2,".
            Assert.Equal("," & intLing & ":2,", CStr(PalletValue(intNew, "PalletFishSpecies")))
            Assert.Equal(2, frmNew.ugBins.Rows.Count)

            ' Take bin 1 off the pallet
            frmNew.ugBins.Rows.Single(Function(r) CInt(r.Cells("BinID").Value) = intBin1).Selected = True
            frmNew.btnDeleteBinFromPallet.PerformClick()
            ' A removed bin gets a NULL pallet, not the 0 used for bins that were never allocated.
            Assert.True(IsDBNull(BinValue(intBin1, "BinPalletID")))
            Assert.Equal(1, frmNew.ugBins.Rows.Count)

            ' Recounts from the one remaining bin. With Ling 57 the list becomes ",57:1,", both in
            ' the table and in the form's box.
            frmNew.btnUpdateFishSpecies.PerformClick()
            Assert.Equal("," & intLing & ":1,", CStr(PalletValue(intNew, "PalletFishSpecies")))
            Assert.Equal("," & intLing & ":1,", frmNew.txtPalletFishSpecies.Text)
            Assert.Empty(answers.Texts)
            frmNew.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Each header box is focused, changed, and then left by focusing the next control. The final
    ''' DoEvents lets the last leave event run before the button click. The values are read from the
    ''' database after the form is gone.
    ''' </summary>
    <Fact>
    Public Sub PalletHeaderEditedInItsBoxesIsSavedAsEachBoxIsLeft()
        Dim intDest As Integer = AddDestination("Header Dest", False)
        Dim intSpecies As Integer = AddSpecies("Header Gemfish")
        Dim intProduct As Integer = AddProduct("Header Whole")
        Dim intOpen As Integer = AddStatus("Header Open")
        Dim intShipped As Integer = AddStatus("Header Shipped")
        Dim intPallet As Integer = AddPallet(intDest, intSpecies, intProduct, 1, 2, intOpen)

        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            frm.PalletID = intPallet
            frm.btnViewPalletBins.PerformClick()
            Application.DoEvents()
            Dim frmNew As frmPalletNew = Application.OpenForms.OfType(Of frmPalletNew)().Single()
            ' Each box is changed, then left for the next one
            frmNew.txtPalletMaxWeight.Focus()
            frmNew.txtPalletMaxWeight.Text = "2.5"
            frmNew.txtPalletMinWeight.Focus()
            frmNew.txtPalletMinWeight.Text = "1.5"
            frmNew.ucPalletStatus.Focus()
            frmNew.ucPalletStatus.Value = intShipped
            frmNew.chkPalletFinished.Focus()
            frmNew.chkPalletFinished.Checked = True
            frmNew.btnUpdateFishSpecies.Focus()
            Application.DoEvents()
            ' Recounting species must not reload the header: the edited max weight still reads
            ' "2.5".
            frmNew.btnUpdateFishSpecies.PerformClick()
            Assert.Equal("2.5", frmNew.txtPalletMaxWeight.Text)
            frmNew.btnClose.PerformClick()
            Assert.Empty(answers.Texts)
        End Using

        ' These checks run after the Using block, once the form has been disposed.
        Assert.Equal(2.5F, CSng(PalletValue(intPallet, "PalletMaxWeight")))
        Assert.Equal(1.5F, CSng(PalletValue(intPallet, "PalletMinWeight")))
        Assert.Equal(intShipped, CInt(PalletValue(intPallet, "PalletStatus")))
        Assert.True(CBool(PalletValue(intPallet, "PalletFinished")))
    End Sub

    ''' <summary>
    ''' Three pallets fit 701-702 exactly, one is 701-703 and one is 801-802. The criteria ask for 1
    ''' pallet of 701-702, raised to 2 in the grid, and 3 pallets of 801-802. No other pallet in
    ''' this file uses these sizes.
    ''' </summary>
    <Fact>
    Public Sub AutomaticSelectionTicksPalletsOfEachCriterionAndMarksTheCompletedOnes()
        Dim intDest As Integer = AddDestination("Auto Dest", False)
        Dim intSpecies As Integer = AddSpecies("Auto Tarakihi")
        Dim intProduct As Integer = AddProduct("Auto Whole")
        Dim intStatus As Integer = AddStatus("Auto Open")
        Dim aintFits() As Integer = {AddPallet(intDest, intSpecies, intProduct, 701, 702, intStatus),
                                     AddPallet(intDest, intSpecies, intProduct, 701, 702, intStatus),
                                     AddPallet(intDest, intSpecies, intProduct, 701, 702, intStatus)}
        ' Same minimum but a different maximum, so it must not match the 701-702 criterion.
        Dim intOtherSize As Integer = AddPallet(intDest, intSpecies, intProduct, 701, 703, intStatus)
        Dim intShort As Integer = AddPallet(intDest, intSpecies, intProduct, 801, 802, intStatus)
        ' Both criteria start as not completed.
        m_fixture.Execute("INSERT INTO tblPalletAuto (fldPalletAutoQTY, fldPalletAutoMinSize, fldPalletAutoMaxSize, fldPalletAutoSpeciesID, fldPalletAutoCompleted) VALUES (1, 701, 702, @Species, 0)",
                          New SqlParameter("@Species", intSpecies))
        m_fixture.Execute("INSERT INTO tblPalletAuto (fldPalletAutoQTY, fldPalletAutoMinSize, fldPalletAutoMaxSize, fldPalletAutoSpeciesID, fldPalletAutoCompleted) VALUES (3, 801, 802, @Species, 0)",
                          New SqlParameter("@Species", intSpecies))

        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            frm.btnAutomaticSelection.PerformClick()
            Application.DoEvents()
            Dim frmAuto As frmAutomaticSelection = Application.OpenForms.OfType(Of frmAutomaticSelection)().Single()
            Dim ugCriteria As UltraGrid = frmAuto.ugPalletCriteria
            ' Exactly two rows, so the table must hold no other criteria. This test deletes its
            ' own rows at the end.
            Assert.Equal(2, ugCriteria.Rows.Count)
            ' The quantity of the first criterion is raised to 2 in the grid
            ugCriteria.ActiveCell = ugCriteria.Rows.Single(Function(r) CInt(r.Cells("fldPalletAutoMinSize").Value) = 701).Cells("fldPalletAutoQTY")
            ugCriteria.PerformAction(UltraGridAction.EnterEditMode)
            Application.DoEvents()
            ' The text typed into the editing control is committed by ExitEditMode, as with the
            ' tick in TickCell.
            ugCriteria.Controls.OfType(Of DataGridView)().Single().EditingControl.Text = "2"
            ugCriteria.PerformAction(UltraGridAction.ExitEditMode)

            frmAuto.btnAutoSelectPallets.PerformClick()
            ' Two of the three pallets of 701-702 are ticked, and the one of 801-802 though three were asked
            Assert.Equal(2, aintFits.Count(Function(id) CBool(PalletValue(id, "PalletSelect"))))
            Assert.False(CBool(PalletValue(intOtherSize, "PalletSelect")))
            Assert.True(CBool(PalletValue(intShort, "PalletSelect")))
            Assert.True(CBool(m_fixture.Scalar("SELECT fldPalletAutoCompleted FROM tblPalletAuto WHERE fldPalletAutoMinSize = 701")))
            Assert.False(CBool(m_fixture.Scalar("SELECT fldPalletAutoCompleted FROM tblPalletAuto WHERE fldPalletAutoMinSize = 801")))
            ' Exactly one message is recorded, and it reports the incomplete selection.
            Assert.StartsWith("Not all selection was completed", answers.Texts.Single())
            ' The grid shows which criterion was completed
            Assert.True(CBool(frmAuto.ugPalletCriteria.Rows.Single(Function(r) CInt(r.Cells("fldPalletAutoMinSize").Value) = 701).Cells("fldPalletAutoCompleted").Value))
            frmAuto.Close()
        End Using
        ' Removes this test's criteria so later automatic selections start from an empty table.
        m_fixture.Execute("DELETE FROM tblPalletAuto WHERE fldPalletAutoSpeciesID = @Species", New SqlParameter("@Species", intSpecies))
    End Sub

    ''' <summary>
    ''' A setup of 10 bins per pallet covers this species and destination, so three printed bins all
    ''' fit on one pallet. Each label file must carry that bin's ID, serial, pallet, count and note.
    ''' </summary>
    <Fact>
    Public Sub BulkPrintMakesEachBinOnThePalletFoundAndPrintsItsLabel()
        Dim intDest As Integer = AddDestination("Bulk Print Export", False)
        Dim intSpecies As Integer = AddSpecies("Bulk Print Gurnard")
        Dim intProduct As Integer = AddProduct("Bulk Print Whole")
        Dim intBoat As Integer = AddBoat("Bulk Print Boat")
        m_fixture.Execute("INSERT INTO tblPalletSetup (PalletSetupSpecies, PalletSetupDestination, PalletSetupBins) VALUES (@Species, @Dest, 10)",
                          New SqlParameter("@Species", intSpecies), New SqlParameter("@Dest", intDest))
        ' MAX + 1000 gives a sheet number no existing bin uses. COALESCE makes it 1000 when tblBin
        ' is empty.
        Dim intSheet As Integer = CInt(m_fixture.Scalar("SELECT COALESCE(MAX(BinSheetID), 0) + 1000 FROM tblBin"))

        Using frm As New frmBulkPrint, answers As New DialogAnswerer(DialogResult.OK)
            ' Set before Show, so the form has its sheet from the start.
            frm.SheetID = intSheet
            frm.Show()
            Application.DoEvents()
            frm.ucBoats.Value = intBoat
            frm.ucDestinations.Value = intDest
            frm.ucProducts.Value = intProduct
            frm.ucSpecies.Value = intSpecies
            frm.txtMin.Text = "5"
            frm.txtMax.Text = "6"
            frm.txtBinWeight.Text = "25.5"
            ' The bin count typed here is what the labels report as SumOfBinDetailsBoatCount.
            frm.txtBinCount.Text = "40"
            frm.txtPrintQty.Text = "3"
            frm.btnStartPrint.PerformClick()
            Assert.Empty(answers.Texts)
        End Using

        ' Ordered by BinID, which is print order. Each row is compared with the label file at the
        ' same index.
        Dim dtBins As DataTable = clsDbGeneral.GetDataTable("SELECT BinID, BinPalletID, BoxSerialNo, BinNote FROM tblBin WHERE BinSheetID = " & intSheet & " ORDER BY BinID")
        Assert.Equal(3, dtBins.Rows.Count)
        ' A new pallet of this destination, species, product and weight class takes all three
        Dim intPallet As Integer = CInt(dtBins.Rows(0)("BinPalletID"))
        ' All three bins land on one pallet, since 3 is below the setup's 10.
        Assert.All(dtBins.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(intPallet, CInt(r("BinPalletID"))))
        Assert.Equal(intSpecies, CInt(PalletValue(intPallet, "PalletFishSpeciesID")))
        Assert.Equal(5.0F, CSng(PalletValue(intPallet, "PalletMinWeight")))
        Dim astrFiles() As String = LabelFiles()
        Assert.Equal(3, astrFiles.Length)
        For i As Integer = 0 To 2
            Dim astrLines() As String = File.ReadAllLines(astrFiles(i))
            Dim drBin As DataRow = dtBins.Rows(i)
            Assert.Contains("BinID = " & CInt(drBin("BinID")), astrLines)
            ' The serial is "E" followed by the BinID. For bin 812 it is E812.
            Assert.Contains("BoxSerialNo = E" & CInt(drBin("BinID")), astrLines)
            Assert.Contains("BinPalletID = " & intPallet, astrLines)
            Assert.Contains("SumOfBinDetailsBoatCount = 40", astrLines)
            Assert.Contains("BinNote = " & CStr(drBin("BinNote")), astrLines)
            ' The note saved on each bin is the best-before text taken from the label note box.
            Assert.StartsWith("BEST BEFORE : ", CStr(drBin("BinNote")))
        Next
    End Sub

    ''' <summary>
    ''' Unticking empties and disables the note box. Ticking it again re-enables it and refills the
    ''' best-before text rather than leaving it empty.
    ''' </summary>
    <Fact>
    Public Sub LabelNoteTickedAgainGetsItsBestBeforeDateBack()
        Using frm As New frmBulkPrint, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            frm.chkLabelNote.Checked = False
            Assert.False(frm.txtLabelNote.Enabled)
            Assert.Equal("", frm.txtLabelNote.Text)
            frm.chkLabelNote.Checked = True
            Assert.True(frm.txtLabelNote.Enabled)
            Assert.StartsWith("BEST BEFORE : ", frm.txtLabelNote.Text)
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' The setup gives this species and destination 2 bins per pallet. Printing 3 bins should fill
    ''' one pallet with two bins, finish it, and start a second pallet.
    ''' </summary>
    <Fact>
    Public Sub PalletRollsOverAtTheBinCountOfItsSetup()
        Dim intDest As Integer = AddDestination("Roll Export", False)
        Dim intSpecies As Integer = AddSpecies("Roll Blue Cod")
        Dim intProduct As Integer = AddProduct("Roll Whole")
        Dim intBoat As Integer = AddBoat("Roll Boat")
        ' A fresh sheet, found the same way as in the bulk print test.
        Dim intSheet As Integer = CInt(m_fixture.Scalar("SELECT COALESCE(MAX(BinSheetID), 0) + 1000 FROM tblBin"))

        ' The rule is added in Pallet Setup: while a rule is shown, the first Add clears the fields
        Using frm As New frmPalletSetup, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            ' An empty ID box means the form already shows blank fields, so one Add is enough to
            ' save.
            If frm.txtPalletSetupID.Text <> "" Then frm.btnAdd.PerformClick()
            frm.ucSpecies.Value = intSpecies
            frm.ucPalletSetupDestination.Value = intDest
            frm.txtBins.Text = "2"
            frm.btnAdd.PerformClick()
            Assert.Empty(answers.Texts)
            ' The rule is read back by species and destination, the pair that must be unique.
            Assert.Equal(2, CInt(m_fixture.Scalar("SELECT PalletSetupBins FROM tblPalletSetup WHERE PalletSetupSpecies = @Species AND PalletSetupDestination = @Dest",
                                                  New SqlParameter("@Species", intSpecies), New SqlParameter("@Dest", intDest))))
            ' A second rule for the same species and destination is refused
            frm.btnAdd.PerformClick()
            frm.ucSpecies.Value = intSpecies
            frm.ucPalletSetupDestination.Value = intDest
            frm.txtBins.Text = "5"
            frm.btnAdd.PerformClick()
            ' Single means the refusal is the only message raised by the whole setup session.
            Assert.StartsWith("Pallet Setup already exists", answers.Texts.Single())
        End Using

        Using frm As New frmBulkPrint, answers As New DialogAnswerer(DialogResult.OK)
            frm.SheetID = intSheet
            frm.Show()
            Application.DoEvents()
            frm.ucBoats.Value = intBoat
            frm.ucDestinations.Value = intDest
            frm.ucProducts.Value = intProduct
            frm.ucSpecies.Value = intSpecies
            frm.txtMin.Text = "1"
            frm.txtMax.Text = "2"
            frm.txtPrintQty.Text = "3"
            frm.btnStartPrint.PerformClick()
        End Using

        ' For example, pallets P and Q give [P, P, Q]: the third bin goes to a new pallet.
        Dim aintPallets() As Integer = clsDbGeneral.GetDataTable("SELECT BinPalletID FROM tblBin WHERE BinSheetID = " & intSheet & " ORDER BY BinID").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray()
        ' The first pallet is finished at its second bin, and the third bin starts a new one
        Assert.Equal(3, aintPallets.Length)
        Assert.Equal(aintPallets(0), aintPallets(1))
        Assert.NotEqual(aintPallets(0), aintPallets(2))
        Assert.True(CBool(PalletValue(aintPallets(0), "PalletFinished")))
        Assert.False(CBool(PalletValue(aintPallets(2), "PalletFinished")))
    End Sub

    ''' <summary>
    ''' The first pallet holds one bin of each species, the second only the other species. Filtering
    ''' by the first species must keep only the first pallet, even though its header species alone
    ''' does not decide the match.
    ''' </summary>
    <Fact>
    Public Sub SpeciesFilterShowsOnlyPalletsHoldingThatSpecies()
        Dim intDest As Integer = AddDestination("Filter Dest", False)
        Dim intSpecies As Integer = AddSpecies("Filter Trevally")
        Dim intOtherSpecies As Integer = AddSpecies("Filter Kahawai")
        Dim intProduct As Integer = AddProduct("Filter Whole")
        Dim intBoat As Integer = AddBoat("Filter Boat")
        Dim intStatus As Integer = AddStatus("Filter Open")
        Dim intWith As Integer = AddPallet(intDest, intSpecies, intProduct, 1, 2, intStatus)
        Dim intWithout As Integer = AddPallet(intDest, intOtherSpecies, intProduct, 1, 2, intStatus)
        AddBin(intWith, intDest, intSpecies, intProduct, intBoat, 1, 2)
        AddBin(intWith, intDest, intOtherSpecies, intProduct, intBoat, 1, 2)
        AddBin(intWithout, intDest, intOtherSpecies, intProduct, intBoat, 1, 2)

        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            ' Opening the form rewrites every pallet's species list from its bins
            Assert.Equal("," & intOtherSpecies & ":1,", CStr(PalletValue(intWithout, "PalletFishSpecies")))
            frm.ucDestination.Value = intDest
            frm.ucSpecies.Value = intSpecies
            ' Choosing a species writes its ID into txtSpecies.
            Assert.Equal(CStr(intSpecies), frm.txtSpecies.Text)
            frm.btnFilter.PerformClick()
            ' The destination filter limits the listing to this test's two pallets.
            Assert.Equal({intWith}, frm.ugPalletListings.Rows.Select(Function(r) CInt(r.Cells("PalletID").Value)).ToArray())
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' After Clear Filter, filtering by destination alone must list both pallets, so the old
    ''' species must not linger.
    ''' </summary>
    <Fact>
    Public Sub ClearFilterDropsTheSpeciesSoTheNextFilterShowsEverySpecies()
        Dim intDest As Integer = AddDestination("Clear Filter Dest", False)
        Dim intSpecies As Integer = AddSpecies("Clear Filter Tarakihi")
        Dim intOtherSpecies As Integer = AddSpecies("Clear Filter Blue Cod")
        Dim intProduct As Integer = AddProduct("Clear Filter Whole")
        Dim intBoat As Integer = AddBoat("Clear Filter Boat")
        Dim intStatus As Integer = AddStatus("Clear Filter Open")
        Dim intWith As Integer = AddPallet(intDest, intSpecies, intProduct, 1, 2, intStatus)
        Dim intWithout As Integer = AddPallet(intDest, intOtherSpecies, intProduct, 1, 2, intStatus)
        AddBin(intWith, intDest, intSpecies, intProduct, intBoat, 1, 2)
        AddBin(intWithout, intDest, intOtherSpecies, intProduct, intBoat, 1, 2)

        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            frm.ucDestination.Value = intDest
            frm.ucSpecies.Value = intSpecies
            frm.btnFilter.PerformClick()
            Assert.Equal({intWith}, frm.ugPalletListings.Rows.Select(Function(r) CInt(r.Cells("PalletID").Value)).ToArray())

            frm.btnClearFilter.PerformClick()
            ' The species ID box is emptied by Clear Filter.
            Assert.Equal("", frm.txtSpecies.Text)
            frm.ucDestination.Value = intDest
            frm.btnFilter.PerformClick()
            ' Sorted before comparing, so the grid's row order does not matter.
            Assert.Equal({intWith, intWithout}, frm.ugPalletListings.Rows.Select(Function(r) CInt(r.Cells("PalletID").Value)).OrderBy(Function(i) i).ToArray())
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' Real mouse clicks sort the listing by ID, highest first, and then pick the top row. The
    ''' current pallet must be the row clicked in the sorted view. AddPallet gives the second pallet
    ''' the higher ID.
    ''' </summary>
    <Fact>
    Public Sub PalletClickedInTheSortedListingBecomesTheCurrentPallet()
        Dim intDest As Integer = AddDestination("Sorted Dest", False)
        Dim intSpecies As Integer = AddSpecies("Sorted Gemfish")
        Dim intProduct As Integer = AddProduct("Sorted Whole")
        Dim intStatus As Integer = AddStatus("Sorted Open")
        Dim intFirst As Integer = AddPallet(intDest, intSpecies, intProduct, 1, 2, intStatus)
        Dim intSecond As Integer = AddPallet(intDest, intSpecies, intProduct, 1, 2, intStatus)

        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            frm.ucDestination.Value = intDest
            frm.btnFilter.PerformClick()
            Dim dgvView As DataGridView = frm.ugPalletListings.Controls.OfType(Of DataGridView)().Single()
            Dim actClick As Action(Of Rectangle) =
                Sub(rctAt)
                    ' &H201 and &H202 are WM_LBUTTONDOWN and WM_LBUTTONUP. The down message
                    ' carries 1 (MK_LBUTTON) as wParam.
                    For Each intMessage As Integer In {&H201, &H202}
                        ' lParam holds y in the high word and x in the low word, at the centre of
                        ' the rectangle. A rectangle at X 100, Y 20, width 80 and height 22 gives
                        ' x 140 and y 31, so lParam is (31 << 16) Or 140 = 2031756.
                        Dim msg As Message = Message.Create(dgvView.Handle, intMessage, New IntPtr(If(intMessage = &H201, 1, 0)), New IntPtr(((rctAt.Y + rctAt.Height \ 2) << 16) Or (rctAt.X + rctAt.Width \ 2)))
                        ' WndProc is protected, so it is called through reflection to deliver the
                        ' message straight to the view.
                        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgvView, {msg})
                        Application.DoEvents()
                    Next
                End Sub
            Dim intColumn As Integer = dgvView.Columns("PalletID").Index

            ' Two clicks on the ID header sort the listing highest first, then a click on the top row
            actClick(dgvView.GetCellDisplayRectangle(intColumn, -1, False))
            actClick(dgvView.GetCellDisplayRectangle(intColumn, -1, False))
            Assert.Equal(intSecond, CInt(dgvView.Rows(0).Cells(intColumn).Value))
            ' Row index 0 is the top row of the sorted display.
            actClick(dgvView.GetCellDisplayRectangle(intColumn, 0, False))
            ' The pallet in that top row becomes PalletID.
            Assert.Equal(CLng(intSecond), frm.PalletID)
            Assert.Empty(answers.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' Printing the current pallet's label writes one file. It names the pallet template and
    ''' carries the pallet's ID, product and max weight.
    ''' </summary>
    <Fact>
    Public Sub PalletLabelPrintsTheCurrentPallet()
        Dim intDest As Integer = AddDestination("Label Pallet Dest", False)
        Dim intSpecies As Integer = AddSpecies("Label Pallet Hapuku")
        Dim intProduct As Integer = AddProduct("Label Pallet Loins")
        Dim intPallet As Integer = AddPallet(intDest, intSpecies, intProduct, 7, 8, AddStatus("Label Pallet Open"))

        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            frm.PalletID = intPallet
            frm.btnPrintSelectedPalletLabels.PerformClick()
            Assert.Empty(answers.Texts)
        End Using

        ' Single: exactly one label file is expected.
        Dim astrLines() As String = File.ReadAllLines(LabelFiles().Single())
        ' The template path is built from the settings' label folder and pallet label name.
        Assert.Contains("Template: " & Path.Combine(Settings.ExLabelPath, Settings.PalletMultiLabel), astrLines)
        Assert.Contains("PalletID = " & intPallet, astrLines)
        Assert.Contains("ProductDescription = Label Pallet Loins", astrLines)
        ' A max weight of 8 is printed as "8", with no decimals.
        Assert.Contains("PalletMaxWeight = 8", astrLines)
    End Sub

    ''' <summary>
    ''' Three bins for destination A and one for B share a fresh sheet. Choosing A should propose a
    ''' quantity of 3 and print A's bins, each once.
    ''' </summary>
    <Fact>
    Public Sub DestinationLabelsPrintEachBinOfTheSheetForThatDestinationOnce()
        Dim intDest As Integer = AddDestination("Dest Labels A", False)
        Dim intOtherDest As Integer = AddDestination("Dest Labels B", False)
        Dim intSpecies As Integer = AddSpecies("Dest Labels Moki")
        Dim intProduct As Integer = AddProduct("Dest Labels Whole")
        Dim intBoat As Integer = AddBoat("Dest Labels Boat")
        Dim intSheet As Integer = CInt(m_fixture.Scalar("SELECT COALESCE(MAX(BinSheetID), 0) + 1000 FROM tblBin"))
        Dim lstBins As New List(Of Integer)
        For i As Integer = 1 To 3
            lstBins.Add(AddBin(0, intDest, intSpecies, intProduct, intBoat, 1, 2))
        Next
        Dim intOtherBin As Integer = AddBin(0, intOtherDest, intSpecies, intProduct, intBoat, 1, 2)
        ' All four bins move to the new sheet in one update. The IDs are integers joined into the
        ' IN list.
        m_fixture.Execute("UPDATE tblBin SET BinSheetID = @Sheet WHERE BinID IN (" & String.Join(",", lstBins) & "," & intOtherBin & ")", New SqlParameter("@Sheet", intSheet))

        Using frm As New frmBulkPrintDestination, answers As New DialogAnswerer(DialogResult.OK)
            frm.SheetID = intSheet
            frm.Show()
            Application.DoEvents()
            frm.ucDestinations.Value = intDest
            ' The print quantity follows the chosen destination's bin count on this sheet: 3, not
            ' 4.
            Assert.Equal("3", frm.txtPrintQty.Text)
            frm.btnStartPrint.PerformClick()
            Assert.Empty(answers.Texts)
        End Using

        Dim astrBinLines() As String = LabelFiles().SelectMany(Function(f) File.ReadAllLines(f)).Where(Function(s) s.StartsWith("BinID = ")).ToArray()
        ' Only the BinID lines are compared. They must match A's bins in BinID order, with no
        ' repeats and no bin from B.
        Assert.Equal(lstBins.Select(Function(id) "BinID = " & id).ToArray(), astrBinLines)
    End Sub


    ''' <summary>
    ''' An edit in the grid is saved once the row is left. Deleting a selected row removes its
    ''' pallet from tblPallets. Yes answers any confirmation, yet no message is expected.
    ''' </summary>
    <Fact>
    Public Sub PalletEditedInTheGridIsSavedAndADeletedOneIsRemoved()
        Dim intDest As Integer = AddDestination("Edit Dest", False)
        Dim intSpecies As Integer = AddSpecies("Edit Warehou")
        Dim intProduct As Integer = AddProduct("Edit Whole")
        Dim intStatus As Integer = AddStatus("Edit Open")
        Dim intEdited As Integer = AddPallet(intDest, intSpecies, intProduct, 1, 2, intStatus)
        Dim intDeleted As Integer = AddPallet(intDest, intSpecies, intProduct, 1, 2, intStatus)

        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.Yes)
            frm.Show()
            Application.DoEvents()
            Dim ugGrid As UltraGrid = frm.ugPalletListings
            ugGrid.ActiveCell = ugGrid.Rows.Single(Function(r) CInt(r.Cells("PalletID").Value) = intEdited).Cells("PalletMaxWeight")
            ugGrid.PerformAction(UltraGridAction.EnterEditMode)
            Application.DoEvents()
            ' Typed into the editing control and committed by ExitEditMode.
            ugGrid.Controls.OfType(Of DataGridView)().Single().EditingControl.Text = "9.5"
            ugGrid.PerformAction(UltraGridAction.ExitEditMode)
            ' Leaving the edited row lets the grid save it. The database check follows.
            ugGrid.ActiveRow = ugGrid.Rows.Single(Function(r) CInt(r.Cells("PalletID").Value) = intDeleted)
            Application.DoEvents()
            Assert.Equal(9.5F, CSng(PalletValue(intEdited, "PalletMaxWeight")))

            ugGrid.ActiveRow.Selected = True
            ugGrid.DeleteSelectedRows()
            Application.DoEvents()
            ' The test expects Nothing for a pallet row that no longer exists.
            Assert.Null(PalletValue(intDeleted, "PalletID"))
            Assert.Empty(answers.Texts)
        End Using
    End Sub


    ''' <summary>
    ''' After Clear Filter the listing includes this test's unallocated bins. Select All and Clear
    ''' All set and reset BinMark on the bins shown, and these writes reach the database directly.
    ''' </summary>
    <Fact>
    Public Sub SelectAllAfterClearFilterMarksTheBinsShownAndClearAllUnmarksThem()
        Dim intDest As Integer = AddDestination("Clear Filter Dest", False)
        Dim intSpecies As Integer = AddSpecies("Clear Filter Hake")
        Dim intProduct As Integer = AddProduct("Clear Filter Whole")
        Dim intBoat As Integer = AddBoat("Clear Filter Boat")
        Dim aintBins() As Integer = {AddBin(0, intDest, intSpecies, intProduct, intBoat, 1, 2), AddBin(0, intDest, intSpecies, intProduct, intBoat, 1, 2)}

        Using frm As New frmPalletBins(Nothing), answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            frm.btnClearFilter.PerformClick()
            ' The bins of this species are shown, so the next buttons act on them.
            Assert.Contains(frm.ugBins.Rows, Function(r) CInt(r.Cells("BinFishSpeciesID").Value) = intSpecies)
            frm.btnSelectAll.PerformClick()
            Assert.All(aintBins, Sub(id) Assert.True(CBool(BinValue(id, "BinMark"))))
            frm.btnClearAll.PerformClick()
            Assert.All(aintBins, Sub(id) Assert.False(CBool(BinValue(id, "BinMark"))))
            Assert.Empty(answers.Texts)
        End Using
    End Sub


    ''' <summary>
    ''' Two bins sit on the pallet and one is unallocated. Yes to the full-details question chooses
    ''' rptPalletBins. The report's data must hold only the pallet's two bins, with PalletID as its
    ''' only parameter.
    ''' </summary>
    <Fact>
    Public Sub CurrentPalletBinsReportShowsTheBinsOfTheCurrentPallet()
        Dim intDest As Integer = AddDestination("Report Dest", False)
        Dim intSpecies As Integer = AddSpecies("Report Bluenose")
        Dim intProduct As Integer = AddProduct("Report Whole")
        Dim intBoat As Integer = AddBoat("Report Boat")
        Dim intPallet As Integer = AddPallet(intDest, intSpecies, intProduct, 1, 2, AddStatus("Report Open"))
        Dim aintBins() As Integer = {AddBin(intPallet, intDest, intSpecies, intProduct, intBoat, 1, 2), AddBin(intPallet, intDest, intSpecies, intProduct, intBoat, 1, 2)}
        AddBin(0, intDest, intSpecies, intProduct, intBoat, 1, 2)

        Dim rdShown As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.Yes)
            frm.Show()
            Application.DoEvents()
            frm.PalletID = intPallet
            ' The viewer is shown as a dialog. Its report document is captured before the viewer
            ' is closed, so it can be inspected afterwards.
            Using tmrViewer As Timer = OnDialog("frmReportViewer",
                Sub(f)
                    rdShown = DirectCast(CType(f, frmReportViewer).crvReport.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                    f.Close()
                End Sub)
                frm.btnPrintCurrentPalletBins.PerformClick()
            End Using
            ' Yes to "full details" chooses the full report
            Assert.StartsWith("Would you like the report to show full details?", answers.Texts.Single())
        End Using

        ' The report file is resolved against the settings' report folder.
        Assert.Equal(Path.Combine(Settings.ReportPath, "rptPalletBins.rpt"), rdShown.FileName)
        Dim dvRows As DataView = Assert.IsType(Of DataView)(rdShown.DataSource)
        ' Rows come in the same order as the bins were created.
        Assert.Equal(aintBins, dvRows.Cast(Of DataRowView)().Select(Function(r) CInt(r("BinID"))).ToArray())
        ' Joins each parameter as name=value, and Single requires exactly one parameter.
        Assert.Equal("PalletID=" & intPallet, rdShown.ParameterFields.Cast(Of CrystalDecisions.Shared.ParameterField)().Select(Function(p) p.Name & "=" & CStr(p.CurrentValue)).Single())
    End Sub

    ''' <summary>
    ''' Both summarised reports are checked the same way. Each report's row for the mixed pallet
    ''' must list both pallets with their species counts. The column name differs per report and is
    ''' paired with its button.
    ''' </summary>
    <Fact>
    Public Sub SummarisedReportsListThePalletsOfTheSameKindWithEachOnesSpecies()
        Dim intDest As Integer = AddDestination("Summary Dest", False)
        Dim intHoki As Integer = AddSpecies("Summary Hoki")
        Dim intLing As Integer = AddSpecies("Summary Ling")
        Dim intProduct As Integer = AddProduct("Summary Whole")
        Dim intBoat As Integer = AddBoat("Summary Boat")
        ' Status 1 itself (a status of 4 would stand for 1 or 2); both pallets open
        Dim intMixed As Integer = AddPallet(intDest, intHoki, intProduct, 1, 2, 1)
        Dim intPlain As Integer = AddPallet(intDest, intLing, intProduct, 1, 2, 1)
        AddBin(intMixed, intDest, intHoki, intProduct, intBoat, 1, 2)
        AddBin(intMixed, intDest, intHoki, intProduct, intBoat, 1, 2)
        AddBin(intMixed, intDest, intLing, intProduct, intBoat, 1, 2)
        AddBin(intPlain, intDest, intLing, intProduct, intBoat, 1, 2)

        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            ' Each tuple pairs a button with the name of the data column its report fills.
            For Each tplReport As Tuple(Of Control, String) In {Tuple.Create(Of Control, String)(frm.btnPrintPalletSummerised, "PalletsReport"), Tuple.Create(Of Control, String)(frm.btnPrintPalletSummerised2, "PalletsReport2")}
                Dim rdShown As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
                Using tmrViewer As Timer = OnDialog("frmReportViewer",
                    Sub(f)
                        rdShown = DirectCast(CType(f, frmReportViewer).crvReport.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                        f.Close()
                    End Sub)
                    ' IButtonControl lets the same call click either button.
                    DirectCast(tplReport.Item1, IButtonControl).PerformClick()
                End Using
                ' The species of a pallet are parted by "/", the pallets by ", "
                Dim drvMixed As DataRowView = DirectCast(rdShown.DataSource, DataView).Cast(Of DataRowView)().Single(Function(r) CInt(r("PalletID")) = intMixed)
                ' With pallets 12 and 13, Hoki 5 and Ling 6, the value is "12-5:2/6:1, 13-6:1":
                ' Hoki two bins and Ling one on the mixed pallet, then Ling one on the plain
                ' pallet.
                Assert.Equal(intMixed & "-" & intHoki & ":2/" & intLing & ":1, " & intPlain & "-" & intLing & ":1", CStr(drvMixed(tplReport.Item2)))
            Next
            Assert.Empty(answers.Texts)
        End Using
    End Sub

End Class
