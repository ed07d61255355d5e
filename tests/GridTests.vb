Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The jobs that rest on the grid and combo stand-in: a boats grid bound to its table that follows
''' the record boxes and saves a name typed into a cell, the absent-boats grid laid out on load with
''' boat names shown for the stored IDs, and a destination combo whose value and selected row fill
''' the destination label, a destination edited in the grid that the bound boxes show and keep when
''' tabbed through, the last-five grader grid headed with its columns' display names, the pallets
''' counter following each tick, an absence deleted with the Delete key, Stock Pallets opened again
''' after a logoff and logon, price rows typed one after another through the add row, Stock Pallets'
''' columns shown in the order the form sets, and an absence typed across its row with Tab.
''' </summary>
<Collection("Database")>
Public Class GridTests

    Private ReadOnly m_fixture As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
    End Sub

    ''' <summary>
    ''' Adds a real boat whose licence number is "L-" followed by the name, then finds its ID by
    ''' looking the name up again, so the name must not already be in tblBoat.
    ''' </summary>
    Private Function AddBoat(strName As String) As Integer
        m_fixture.Execute("INSERT INTO tblBoat (BoatName, BoatLicenseNo, BoatReal) VALUES (@Name, @License, 1)",
                          New SqlParameter("@Name", strName), New SqlParameter("@License", "L-" & strName))
        Return CInt(m_fixture.Scalar("SELECT BoatID FROM tblBoat WHERE BoatName = @Name", New SqlParameter("@Name", strName)))
    End Function

    ''' <summary>
    ''' Adds a local, non-stock destination with weight resolution 1 and finds its ID by name, the
    ''' same way AddBoat does.
    ''' </summary>
    Private Function AddDestination(strName As String) As Integer
        m_fixture.Execute("INSERT INTO tblDestination (DestinationName, DestinationLocal, DestinationStock, DestinationWeightResolution) VALUES (@Name, 1, 0, 1)",
                          New SqlParameter("@Name", strName))
        Return CInt(m_fixture.Scalar("SELECT DestinationID FROM tblDestination WHERE DestinationName = @Name", New SqlParameter("@Name", strName)))
    End Function

    ''' <summary>
    ''' The pallet ID is not left to the table: it is read as the highest PalletID plus one and then
    ''' inserted explicitly, so if the highest is 57 the new pallet gets 58. On an empty tblPallets,
    ''' MAX is NULL and so is NULL + 1, so at least one pallet must already exist.
    ''' </summary>
    Private Function AddPallet(intDestination As Integer) As Integer
        Dim intPalletID As Integer = CInt(m_fixture.Scalar("SELECT MAX(PalletID) + 1 FROM tblPallets"))
        ' The pallet has species 1, product 1, weights 1 to 2, is unfinished, has status 1 and is
        ' not selected.
        m_fixture.Execute("INSERT INTO tblPallets (PalletID, PalletDestinationID, PalletFishSpeciesID, PalletFishSpecies, PalletProductID, PalletMinWeight, PalletMaxWeight, PalletFinished, PalletStatus, PalletSelect) VALUES (@ID, @Destination, 1, '', 1, 1, 2, 0, 1, 0)",
                          New SqlParameter("@ID", intPalletID), New SqlParameter("@Destination", intDestination))
        Return intPalletID
    End Function

    ''' <summary>Types a text into a cell as a user does: focus, edit mode, the editor's text, leave the editor.</summary>
    Private Shared Sub TypeIntoCell(ugGrid As UltraGrid, aCell As UltraGridCell, strText As String)
        ' Focus comes first and DoEvents lets the grid's focus events run before its active cell
        ' is changed.
        ugGrid.Focus()
        Application.DoEvents()
        ugGrid.ActiveCell = aCell
        ' EnterEditMode opens the editor on the active cell, and DoEvents lets the editing control
        ' be created before it is written to.
        ugGrid.PerformAction(UltraGridAction.EnterEditMode)
        Application.DoEvents()
        ' The text goes straight into the editing control of the DataGridView that the grid hosts;
        ' Single() requires exactly one such child control.
        ugGrid.Controls.OfType(Of DataGridView)().Single().EditingControl.Text = strText
        ' Leaving the editor puts the text into the cell. The first test shows that the database
        ' is still unchanged at this point and is only written once the row is left.
        ugGrid.PerformAction(UltraGridAction.ExitEditMode)
    End Sub

    Private Const WM_KEYDOWN As Integer = &H100

    ''' <summary>Hands a message to the control as the message loop does: key pre-processing first, then the window procedure.</summary>
    Private Shared Sub SendMessage(ctlTarget As Control, intMessage As Integer, intWParam As Integer, intLParam As Integer)
        ' Reading Handle creates the window handle if the control does not have one yet.
        Dim msg As Message = Message.Create(ctlTarget.Handle, intMessage, New IntPtr(intWParam), New IntPtr(intLParam))
        ' Only key-down messages go through PreProcessMessage, where dialog keys such as Tab and
        ' the arrows are handled. When it returns True the key has been used and the window
        ' procedure is skipped.
        If intMessage <> WM_KEYDOWN OrElse Not ctlTarget.PreProcessMessage(msg) Then
            ' WndProc is protected, so it is found by reflection on Control; because it is
            ' virtual, the call reaches the target's own override.
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctlTarget, {msg})
        End If
        ' Pumping messages here lets anything posted in response to the message run before the
        ' caller asserts.
        Application.DoEvents()
    End Sub

    ''' <summary>A key pressed in the grid: in the cell's editor while one is open, else on the grid's view.</summary>
    Private Shared Sub PressKey(ugGrid As UltraGrid, kKey As Keys)
        Dim dgvView As DataGridView = ugGrid.Controls.OfType(Of DataGridView)().Single()
        ' The Keys value is passed as the virtual-key code in wParam. While a cell is being
        ' edited, the key goes to its editor, so Left and Right act there as they would for a
        ' user.
        SendMessage(If(dgvView.IsCurrentCellInEditMode AndAlso dgvView.EditingControl IsNot Nothing, dgvView.EditingControl, dgvView), WM_KEYDOWN, kKey, 0)
    End Sub

    ''' <summary>A left click in the middle of a cell (a check box cell's box), or of a row's header for column -1.</summary>
    Private Shared Sub ClickCell(ugGrid As UltraGrid, intRow As Integer, intColumn As Integer)
        Dim dgvView As DataGridView = ugGrid.Controls.OfType(Of DataGridView)().Single()
        ' The row rectangle supplies Y and Height. For column -1 its width is cut to the row
        ' header's width, so the midpoint falls on the header.
        Dim rctCell As Rectangle = dgvView.GetRowDisplayRectangle(intRow, False)
        If intColumn >= 0 Then rctCell = dgvView.GetCellDisplayRectangle(intColumn, intRow, False) Else rctCell.Width = dgvView.RowHeadersWidth
        ' The point is packed as y in the high word and x in the low word. For example, a cell at
        ' X 100, Y 40, 120 wide and 22 high gives x 160 and y 51, so the value is (51 << 16) Or
        ' 160 = 3342496.
        Dim intPoint As Integer = ((rctCell.Y + rctCell.Height \ 2) << 16) Or (rctCell.X + rctCell.Width \ 2)
        ' These are a left button down (with the MK_LBUTTON flag in wParam) followed by a left
        ' button up at the same point.
        SendMessage(dgvView, &H201, 1, intPoint)
        SendMessage(dgvView, &H202, 0, intPoint)
    End Sub

    <Fact>
    Public Sub BoatNameTypedIntoTheGridIsSavedWhenTheRowIsLeft()
        Dim intBoatA As Integer = AddBoat("Grid Boat A")
        Dim intBoatB As Integer = AddBoat("Grid Boat B")
        Using frm As New frmBoat
            frm.Show()
            Application.DoEvents()
            Dim ugBoats As UltraGrid = frm.ugBoats
            ' Rows are found by the value of their ID cell, not by their position.
            Dim rowA As UltraGridRow = ugBoats.Rows.Single(Function(r) CInt(r.Cells("ID").Value) = intBoatA)
            Dim rowB As UltraGridRow = ugBoats.Rows.Single(Function(r) CInt(r.Cells("ID").Value) = intBoatB)

            ' Selecting a boat in the grid moves the record boxes bound to the same table.
            ugBoats.ActiveRow = rowB
            ' No DoEvents is needed here: the record boxes follow the active row at once.
            Assert.Equal("Grid Boat B", frm.txtBoatName.Text)

            ' Typing into A's cell makes row A the current row while B is left untouched.
            TypeIntoCell(ugBoats, rowA.Cells("Name"), "Grid Boat A renamed")
            ' Not saved while the row is still being edited.
            Assert.Equal("Grid Boat A", m_fixture.Scalar("SELECT BoatName FROM tblBoat WHERE BoatID = @ID", New SqlParameter("@ID", intBoatA)))
            ' Making B active again leaves row A, and that is when its edit is stored. Checking B
            ' afterwards shows that only the edited row was written.
            ugBoats.ActiveRow = rowB
            Application.DoEvents()

            Assert.Equal("Grid Boat A renamed", m_fixture.Scalar("SELECT BoatName FROM tblBoat WHERE BoatID = @ID", New SqlParameter("@ID", intBoatA)))
            Assert.Equal("Grid Boat B", m_fixture.Scalar("SELECT BoatName FROM tblBoat WHERE BoatID = @ID", New SqlParameter("@ID", intBoatB)))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AbsentBoatsGridIsLaidOutOnLoadAndShowsTheBoatNameForAStoredBoatID()
        Dim intBoat As Integer = AddBoat("Grid Absent Boat")
        Using frm As New frmBoatAbsent
            frm.Show()
            Application.DoEvents()
            Dim aBand As UltraGridBand = frm.ugBoatAbsent.DisplayLayout.Bands(0)

            ' The boat column is captioned "Boat" and placed first, the note is placed third, and
            ' the ID column is hidden.
            Assert.Equal("Boat", aBand.Columns("AbsentBoatID").Header.Caption)
            Assert.Equal(0, aBand.Columns("AbsentBoatID").Header.VisiblePosition)
            Assert.Equal(2, aBand.Columns("AbsentNote").Header.VisiblePosition)
            Assert.True(aBand.Columns("AbsentID").Hidden)

            ' A new row starts with empty (DBNull) cells; the boat cell stores the ID and shows the name.
            Dim aRow As UltraGridRow = aBand.AddNew()
            Assert.True(aRow.IsAddRow)
            Assert.IsType(Of DBNull)(aRow.Cells("AbsentBoatID").Value)
            aRow.Cells("AbsentBoatID").Value = intBoat
            Assert.Equal("Grid Absent Boat", aRow.Cells("AbsentBoatID").Text)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SheetBinGridRefusesADestinationNotInTheListAndTakesOneThatIs()
        Dim intDestA As Integer = AddDestination("Grid Sheet Dest A")
        Dim intDestB As Integer = AddDestination("Grid Sheet Dest B")
        Dim intBoat As Integer = AddBoat("Grid Sheet Boat")
        ' The employee and sheet IDs are read back as MAX, which assumes that the row just added
        ' has the highest ID.
        m_fixture.Execute("INSERT INTO tblEmployees (FirstName, LastName, UserName, Master) VALUES ('Grid', 'Sheets', 'gridsheets', 0)")
        Dim intEmployee As Integer = CInt(m_fixture.Scalar("SELECT MAX(EmployeeID) FROM tblEmployees"))
        m_fixture.Execute("INSERT INTO tblSheets (SheetDate, SheetEmployeeID, SheetSnapshot, SheetDailyStaff) VALUES (@Date, @Employee, 0, 0)",
                          New SqlParameter("@Date", Date.Today), New SqlParameter("@Employee", intEmployee))
        Dim intSheet As Integer = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
        ' BinDate and BinTime both take the same @Date parameter, which is given Date.Now.
        m_fixture.Execute("INSERT INTO tblBin (BinSheetID, BinDate, BinTime, BinDestinationID, BinBoatID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinMix, BinSplit, BoxSerialNo) " &
                          "VALUES (@Sheet, @Date, @Date, @Dest, @Boat, 1, 1, 0, 0, 0, 0, 'L1')",
                          New SqlParameter("@Sheet", intSheet), New SqlParameter("@Date", Date.Now), New SqlParameter("@Dest", intDestA), New SqlParameter("@Boat", intBoat))
        Dim intBin As Integer = CInt(m_fixture.Scalar("SELECT MAX(BinID) FROM tblBin"))

        ' Each message box answered while this is in scope has its text collected in
        ' answerer.Texts, which the assertions below read.
        Using answerer As New DialogAnswerer(DialogResult.OK)
            Using frm As New frmSheets
                frm.Show()
                Application.DoEvents()
                Dim ugBins As UltraGrid = frm.ugSheetBinSubForm
                Dim rowBin As UltraGridRow = ugBins.Rows.Single(Function(r) CInt(r.Cells("BinID").Value) = intBin)

                ' 999999 is taken to be a destination ID that is not in the list.
                TypeIntoCell(ugBins, rowBin.Cells("BinDestinationID"), "999999")
                Assert.Contains("Item is not in list!", answerer.Texts)
                ' After the refusal the cell still holds destination A.
                Assert.Equal(intDestA, CInt(rowBin.Cells("BinDestinationID").Value))

                ' The code relies on the editor still being open after the refusal, so B's ID goes
                ' into that same editor. UpdateData then pushes the pending edit through to the
                ' database.
                ugBins.Controls.OfType(Of DataGridView)().Single().EditingControl.Text = CStr(intDestB)
                ugBins.UpdateData()
                Application.DoEvents()
                Assert.Equal(intDestB, CInt(m_fixture.Scalar("SELECT BinDestinationID FROM tblBin WHERE BinID = @Bin", New SqlParameter("@Bin", intBin))))
                frm.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DestinationComboValueFillsTheDestinationLabelFromItsSelectedRow()
        Dim intDestA As Integer = AddDestination("Grid Dest A")
        Dim intDestB As Integer = AddDestination("Grid Dest B")
        ' SheetID is set by the initializer before Show, so it is already set when the form loads.
        Using frm As New frmBulkPrintDestination With {.SheetID = 1}
            frm.Show()
            Application.DoEvents()
            ' Load selects the first destination, whose name the label shows.
            Assert.NotNull(frm.ucDestinations.Value)
            ' The label must match whichever destination Load selected first, not a fixed name.
            Assert.Equal(CStr(frm.ucDestinations.SelectedRow.Cells("DestinationName").Value), frm.lblDestination.Text)

            ' Setting Value to an ID updates the label straight away, without DoEvents.
            frm.ucDestinations.Value = intDestB
            Assert.Equal("Grid Dest B", frm.lblDestination.Text)

            ' A pick from the list changes the value and the label too.
            frm.ucDestinations.SelectedIndex = frm.ucDestinations.Items.IndexOf(CStr(intDestA))
            Assert.Equal(intDestA, CInt(frm.ucDestinations.Value))
            Assert.Equal("Grid Dest A", frm.lblDestination.Text)

            frm.ucDestinations.Value = Nothing
            Assert.Null(frm.ucDestinations.Value)
            ' With no value, the label is empty rather than keeping the last name.
            Assert.Equal("", frm.lblDestination.Text)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DestinationEditedInTheGridIsShownInTheBoxesAndKeptWhenTheyAreTabbedThrough()
        AddDestination("Grid Edit Dest A")
        Dim intDest As Integer = AddDestination("Grid Edit Dest B")
        AddDestination("Grid Edit Dest C")
        Using frm As New frmDestination
            frm.Show()
            Application.DoEvents()
            Dim ugDestinations As UltraGrid = frm.ugDestinations
            Dim rowDest As UltraGridRow = ugDestinations.Rows.Single(Function(r) CInt(r.Cells("ID").Value) = intDest)
            ' If the row were first, the boxes might show it simply because it is the first
            ' record; the check rules that out.
            Assert.NotEqual(0, rowDest.Index)

            ugDestinations.ActiveRow = rowDest
            TypeIntoCell(ugDestinations, rowDest.Cells("Destination"), "Grid Edit Dest B renamed")
            ' Leaving the grid for the boxes commits the row, and the boxes show it.
            frm.txtDestinationName.Focus()
            Application.DoEvents()
            Assert.Equal("Grid Edit Dest B renamed", frm.txtDestinationName.Text)
            Assert.Equal("Grid Edit Dest B renamed", m_fixture.Scalar("SELECT DestinationName FROM tblDestination WHERE DestinationID = @ID", New SqlParameter("@ID", intDest)))

            ' Tabbing through the boxes writes back what they show.
            For intTab As Integer = 1 To 4
                ' Each call moves forward to the next tab stop, including nested controls, and
                ' wraps round. Four steps from the name box pass through the other boxes, and each
                ' one writes back what it shows.
                frm.SelectNextControl(frm.ActiveControl, True, True, True, True)
                Application.DoEvents()
            Next
            Assert.Equal("Grid Edit Dest B renamed", m_fixture.Scalar("SELECT DestinationName FROM tblDestination WHERE DestinationID = @ID", New SqlParameter("@ID", intDest)))
            ' The renamed value survives both in the table and in the grid row.
            Assert.Equal("Grid Edit Dest B renamed", CStr(rowDest.Cells("Destination").Value))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LastFiveGraderGridIsHeadedWithTheDisplayNamesOfItsColumns()
        ' The five newest bins, graded and on a pallet (the window reads no NULLs); removed after.
        Dim intFirstBin As Integer = CInt(m_fixture.Scalar("SELECT COALESCE(MAX(BinID), 0) FROM tblBin")) + 1
        For intBay As Integer = 1 To 5
            ' The five bins are in bays 1 to 5, with 10 fish each, on pallet 1, and are marked by
            ' their serial so they can be removed afterwards.
            m_fixture.Execute("INSERT INTO tblBin (BinGraderBay, BinTotalCount, BinPalletID, BoxSerialNo) VALUES (@Bay, 10, 1, 'GridLastFive')", New SqlParameter("@Bay", intBay))
        Next
        Try
            Using answerer As New DialogAnswerer(DialogResult.OK)
                Using frm As New frmGraderData
                    frm.Show()
                    Application.DoEvents()
                    ' Loading the window shows no message box.
                    Assert.Empty(answerer.Texts)
                    Assert.Equal(5, frm.ugGraderData.Rows.Count)
                    Assert.Equal("Bay", frm.ugGraderData.DisplayLayout.Bands(0).Columns("BinGraderBay").Header.Caption)
                    ' The visible columns of the hosted view, sorted by DisplayIndex, give the
                    ' headers in the order they are drawn.
                    Dim astrHeaders() As String = frm.ugGraderData.Controls.OfType(Of DataGridView)().Single().Columns.Cast(Of DataGridViewColumn)().
                        Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.HeaderText).ToArray()
                    Assert.Equal({"Bay", "Bin", "Cnt", "Pallet"}, astrHeaders)
                    frm.Close()
                End Using
            End Using
        Finally
            ' Only rows at or above the first new ID that also carry the marker serial are
            ' deleted, so older bins are left as they are.
            m_fixture.Execute("DELETE FROM tblBin WHERE BinID >= @First AND BoxSerialNo = 'GridLastFive'", New SqlParameter("@First", intFirstBin))
        End Try
    End Sub

    <Fact>
    Public Sub PalletsSelectedCountsEachTickAndUntickOfTheSelectBox()
        Dim intDestination As Integer = AddDestination("Grid Tick Dest")
        AddPallet(intDestination)
        AddPallet(intDestination)
        ' Both the form and the answerer are disposed when the block ends.
        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            ' The listing filtered to the two pallets of the destination.
            frm.ucDestination.Value = intDestination
            ' The filter runs on the destination value set just above, so the listing shows only
            ' this test's two pallets.
            frm.btnFilter.PerformClick()
            Application.DoEvents()
            Dim ugGrid As UltraGrid = frm.ugPalletListings
            ' The index of the select column in the hosted view is what ClickCell needs in order
            ' to find the cell's rectangle.
            Dim intSelect As Integer = ugGrid.Controls.OfType(Of DataGridView)().Single().Columns("PalletSelect").Index
            Assert.Equal(2, ugGrid.Rows.Count)
            Assert.Equal("0", frm.txtSelectedPallets.Text)

            ' Both ticked with the mouse, then the second one unticked with the space key and ticked again.
            ClickCell(ugGrid, 0, intSelect)
            Assert.Equal("1", frm.txtSelectedPallets.Text)
            ClickCell(ugGrid, 1, intSelect)
            Assert.Equal("2", frm.txtSelectedPallets.Text)
            ' The second click made row 1's select cell current, so Space toggles that same box,
            ' first off and then on.
            PressKey(ugGrid, Keys.Space)
            Assert.Equal("1", frm.txtSelectedPallets.Text)
            PressKey(ugGrid, Keys.Space)
            Assert.Equal("2", frm.txtSelectedPallets.Text)
            ' None of the ticks or unticks raised a message box.
            Assert.Empty(answers.Texts)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AbsenceDeletedWithTheDeleteKeyIsGoneFromTheTableAtOnce()
        Dim intBoat As Integer = AddBoat("Grid Delete Key Boat")
        m_fixture.Execute("INSERT INTO tblAbsent (AbsentDate, AbsentBoatID, AbsentReasonID, AbsentNote) VALUES (@Date, @Boat, 1, 'Grid delete key')",
                          New SqlParameter("@Date", Date.Today), New SqlParameter("@Boat", intBoat))
        Using frm As New frmBoatAbsent, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            ' The absence is found by the boat ID stored in its row.
            Dim aRow As UltraGridRow = frm.ugBoatAbsent.Rows.Single(Function(r) CInt(r.Cells("AbsentBoatID").Value) = intBoat)

            ' The row selected by its header, then the Delete key.
            ClickCell(frm.ugBoatAbsent, aRow.Index, -1)
            PressKey(frm.ugBoatAbsent, Keys.Delete)

            ' The row is gone from tblAbsent at once, before the form is closed and without any
            ' save step.
            Assert.Equal(0, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM tblAbsent WHERE AbsentBoatID = @Boat", New SqlParameter("@Boat", intBoat))))
            ' No confirmation box appeared, since the answerer would have recorded it.
            Assert.Empty(answers.Texts)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub StockPalletsOpensAgainAfterLogoffAndLogon()
        ' Destination 1 is assumed to exist, so the listing has at least one pallet to show.
        AddPallet(1)
        ' The GUID without dashes makes the user name unique to this run.
        Dim strUser As String = "grid-" & Guid.NewGuid().ToString("N")
        m_fixture.Execute("INSERT INTO tblEmployees (FirstName, LastName, UserName, Password, Master) VALUES ('Grid', 'Logon', @User, 'pw', 0)", New SqlParameter("@User", strUser))
        Dim frmFirst As New frmMain
        Dim frmSecond As frmMain = Nothing
        ' An exception in an event of the message loop, which would end the program.
        Dim lstUnhandled As New List(Of Exception)
        ' A handler on Application.ThreadException replaces the default exception dialog, so
        ' exceptions raised in UI events are collected in the list instead.
        Dim tehRecord As New Threading.ThreadExceptionEventHandler(Sub(sender, e) lstUnhandled.Add(e.Exception))
        AddHandler Application.ThreadException, tehRecord
        Try
            frmFirst.Show()
            Application.DoEvents()
            ' The menu's buttons are found by their control names inside uebMenu.
            CType(frmFirst.uebMenu.Controls("itemStock Pallets"), Button).PerformClick()
            Application.DoEvents()

            ' Logoff asks for a logon, which opens a new main window.
            Using tmrLogon As New Timer With {.Interval = 50}
                AddHandler tmrLogon.Tick,
                    Sub()
                        Dim frmAsk As frmLogon = Application.OpenForms.OfType(Of frmLogon)().FirstOrDefault(Function(f) f.Visible)
                        If frmAsk Is Nothing Then Exit Sub
                        tmrLogon.Stop()
                        frmAsk.txtUserName.Text = strUser
                        frmAsk.txtPassword.Text = "pw"
                        frmAsk.btnOk.PerformClick()
                    End Sub
                tmrLogon.Start()
                CType(frmFirst.uebMenu.Controls("itemLogoff"), Button).PerformClick()
            End Using
            ' Single requires exactly one main window other than the first, namely the one the
            ' logon opened.
            frmSecond = Application.OpenForms.OfType(Of frmMain)().Single(Function(f) f IsNot frmFirst)

            CType(frmSecond.uebMenu.Controls("itemStock Pallets"), Button).PerformClick()
            Application.DoEvents()
            Assert.Empty(lstUnhandled)
            ' Stock Pallets opens as a visible MDI child of the new main window.
            Assert.Contains(frmSecond.MdiChildren, Function(f) TypeOf f Is frmPallet AndAlso f.Visible)
        Finally
            RemoveHandler Application.ThreadException, tehRecord
            If frmSecond IsNot Nothing Then frmSecond.Close()
            frmFirst.Close()
            ' OpenForms is copied with ToList before disposing, because disposed forms leave that
            ' collection during the loop. This covers pallet and main-menu forms still open after
            ' a failed run.
            For Each frm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) TypeOf f Is frmPallet OrElse TypeOf f Is frmMainMenu).ToList()
                frm.Dispose()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub PriceRowsTypedOneAfterAnotherAreEachStoredWhenLeft()
        Dim intDestination As Integer = AddDestination("Grid Price Dest")
        m_fixture.Execute("INSERT INTO tblFishSpecies (FishSpeciesCommonName, FishSpeciesName, FishSpeciesKg, FishSpeciesReject) VALUES ('Grid Price Species', 'Species', 1, 0)")
        Dim intSpecies As Integer = CInt(m_fixture.Scalar("SELECT MAX(FishSpeciesID) FROM tblFishSpecies"))
        m_fixture.Execute("INSERT INTO tblProduct (ProductDescription, ProductFrozen) VALUES ('Grid Price Product', 0)")
        Dim intProduct As Integer = CInt(m_fixture.Scalar("SELECT MAX(ProductID) FROM tblProduct"))
        ' Try/Finally removes this species' price rows even when an assertion fails.
        Try
            Using frm As New frmStockValueReport, answers As New DialogAnswerer(DialogResult.OK)
                frm.Show()
                Application.DoEvents()
                Dim ugGrid As UltraGrid = frm.ugPalletReportSubForm
                Dim dgvView As DataGridView = ugGrid.Controls.OfType(Of DataGridView)().Single()
                ugGrid.Focus()
                ' Making the last existing row active means that Down goes on to the add row.
                If ugGrid.Rows.Count > 0 Then ugGrid.ActiveRow = ugGrid.Rows(ugGrid.Rows.Count - 1)

                ' Down from the last row starts a row; each is typed from its first cell with the
                ' arrow keys (back across the new row's empty cells from the second row on).
                For intRow As Integer = 1 To 3
                    PressKey(ugGrid, Keys.Down)
                    ' At most eight Left presses are made, stopping as soon as the destination
                    ' column is current.
                    For intLeft As Integer = 1 To 8
                        If dgvView.CurrentCell.ColumnIndex = dgvView.Columns("fldPalletReportDestinationID").Index Then Exit For
                        PressKey(ugGrid, Keys.Left)
                    Next
                    ' Each value is looked up by column name. The min size is the row number and
                    ' the max size one more, so the rows differ: row 1 is 1 to 2, row 2 is 2 to 3,
                    ' row 3 is 3 to 4.
                    Dim dicValues As New Dictionary(Of String, Integer) From {
                        {"fldPalletReportDestinationID", intDestination}, {"fldPalletReportSpeciesID", intSpecies}, {"fldPalletReportProductID", intProduct},
                        {"fldPalletReportMinSize", intRow}, {"fldPalletReportMaxSize", intRow + 1}, {"fldPalletReportBinCount", 2},
                        {"fldPalletReportBinKG", 20}, {"fldPalletReportCostPriceKG", 5}, {"fldPalletReportSellPriceKG", 7}}
                    ' There are nine values with Right between them. Each cell takes the
                    ' dictionary entry for its current column, so the column order need not match
                    ' the dictionary order, but a column missing from the dictionary throws
                    ' KeyNotFoundException.
                    For intCell As Integer = 1 To dicValues.Count
                        If intCell > 1 Then PressKey(ugGrid, Keys.Right)
                        dgvView.EditingControl.Text = CStr(dicValues(dgvView.CurrentCell.OwningColumn.Name))
                    Next
                Next
                ' The third row is left by Down, and the new row then left untyped is dropped.
                PressKey(ugGrid, Keys.Down)
                PressKey(ugGrid, Keys.Up)

                Assert.Empty(answers.Texts)
                ' The last row not being an add row shows that the blank row was dropped.
                Assert.False(ugGrid.Rows.Last().IsAddRow)
                ' Three distinct min sizes with max = min + 1 and sell price 7 means each of the
                ' three typed rows was stored.
                Assert.Equal(3, CInt(m_fixture.Scalar("SELECT COUNT(DISTINCT fldPalletReportMinSize) FROM tblPalletReport WHERE fldPalletReportSpeciesID = @Species AND fldPalletReportMaxSize = fldPalletReportMinSize + 1 AND fldPalletReportSellPriceKG = 7",
                                                      New SqlParameter("@Species", intSpecies))))
                frm.Close()
            End Using
        Finally
            m_fixture.Execute("DELETE FROM tblPalletReport WHERE fldPalletReportSpeciesID = @Species", New SqlParameter("@Species", intSpecies))
        End Try
    End Sub

    <Fact>
    Public Sub StockPalletsShowsItsColumnsInTheOrderTheFormSets()
        Using frm As New frmPallet, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            ' The visible columns, sorted by DisplayIndex, give the headers in the order they are
            ' drawn.
            Dim astrHeaders() As String = frm.ugPalletListings.Controls.OfType(Of DataGridView)().Single().Columns.Cast(Of DataGridViewColumn)().
                Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.HeaderText).ToArray()
            Assert.Equal({"Select", "ID", "Dest.", "Species", "Product", "Min Weight", "Max Weight", "Date", "Finished", "Mixed", "Status"}, astrHeaders)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AbsenceTypedAcrossItsRowWithTabPutsEachValueInItsCell()
        Dim intBoat As Integer = AddBoat("Grid Tab Boat")
        Using frm As New frmBoatAbsent, answers As New DialogAnswerer(DialogResult.OK)
            frm.Show()
            Application.DoEvents()
            Dim ugGrid As UltraGrid = frm.ugBoatAbsent
            Dim dgvView As DataGridView = ugGrid.Controls.OfType(Of DataGridView)().Single()
            ugGrid.Focus()
            ' Making the last row active means that Down goes on to the add row, whose boat cell
            ' is then made current.
            If ugGrid.Rows.Count > 0 Then ugGrid.ActiveRow = ugGrid.Rows(ugGrid.Rows.Count - 1)
            PressKey(ugGrid, Keys.Down)
            ugGrid.ActiveCell = ugGrid.ActiveRow.Cells("AbsentBoatID")

            ' Boat, Tab, reason, Tab, note, Tab: the last Tab leaves the grid, which stores the row.
            For Each strText As String In {"Grid Tab Boat", "3", "Grid Tab note"}
                ' Each value goes into a freshly opened editor, and Tab moves on to the next cell.
                ugGrid.PerformAction(UltraGridAction.EnterEditMode)
                ' The boat is typed as its name, but the check below finds the row by the boat ID,
                ' so the name must be turned into the stored ID.
                dgvView.EditingControl.Text = strText
                PressKey(ugGrid, Keys.Tab)
            Next

            ' The last Tab took focus out of the grid, which is what stores the row.
            Assert.False(ugGrid.ContainsFocus)
            Assert.Equal(3, CInt(m_fixture.Scalar("SELECT AbsentReasonID FROM tblAbsent WHERE AbsentBoatID = @Boat", New SqlParameter("@Boat", intBoat))))
            Assert.Equal("Grid Tab note", m_fixture.Scalar("SELECT AbsentNote FROM tblAbsent WHERE AbsentBoatID = @Boat", New SqlParameter("@Boat", intBoat)))
            Assert.Empty(answers.Texts)
            frm.Close()
        End Using
    End Sub

End Class
