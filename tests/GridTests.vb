Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The jobs that rest on the grid and combo stand-in: a boats grid bound to its table that follows
''' the record boxes and saves a name typed into a cell, the absent-boats grid laid out on load with
''' boat names shown for the stored IDs, and a destination combo whose value and selected row fill
''' the destination label, a destination edited in the grid that the bound boxes show and keep when
''' tabbed through, and the last-five grader grid headed with its columns' display names.
''' </summary>
<Collection("Database")>
Public Class GridTests

    Private ReadOnly m_fixture As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
    End Sub

    Private Function AddBoat(strName As String) As Integer
        m_fixture.Execute("INSERT INTO tblBoat (BoatName, BoatLicenseNo, BoatReal) VALUES (@Name, @License, 1)",
                          New SqlParameter("@Name", strName), New SqlParameter("@License", "L-" & strName))
        Return CInt(m_fixture.Scalar("SELECT BoatID FROM tblBoat WHERE BoatName = @Name", New SqlParameter("@Name", strName)))
    End Function

    Private Function AddDestination(strName As String) As Integer
        m_fixture.Execute("INSERT INTO tblDestination (DestinationName, DestinationLocal, DestinationStock, DestinationWeightResolution) VALUES (@Name, 1, 0, 1)",
                          New SqlParameter("@Name", strName))
        Return CInt(m_fixture.Scalar("SELECT DestinationID FROM tblDestination WHERE DestinationName = @Name", New SqlParameter("@Name", strName)))
    End Function

    ''' <summary>Types a text into a cell as a user does: focus, edit mode, the editor's text, leave the editor.</summary>
    Private Shared Sub TypeIntoCell(ugGrid As UltraGrid, aCell As UltraGridCell, strText As String)
        ugGrid.Focus()
        Application.DoEvents()
        ugGrid.ActiveCell = aCell
        ugGrid.PerformAction(UltraGridAction.EnterEditMode)
        Application.DoEvents()
        ugGrid.Controls.OfType(Of DataGridView)().Single().EditingControl.Text = strText
        ugGrid.PerformAction(UltraGridAction.ExitEditMode)
    End Sub

    <Fact>
    Public Sub BoatNameTypedIntoTheGridIsSavedWhenTheRowIsLeft()
        Dim intBoatA As Integer = AddBoat("Grid Boat A")
        Dim intBoatB As Integer = AddBoat("Grid Boat B")
        Using frm As New frmBoat
            frm.Show()
            Application.DoEvents()
            Dim ugBoats As UltraGrid = frm.ugBoats
            Dim rowA As UltraGridRow = ugBoats.Rows.Single(Function(r) CInt(r.Cells("ID").Value) = intBoatA)
            Dim rowB As UltraGridRow = ugBoats.Rows.Single(Function(r) CInt(r.Cells("ID").Value) = intBoatB)

            ' Selecting a boat in the grid moves the record boxes bound to the same table.
            ugBoats.ActiveRow = rowB
            Assert.Equal("Grid Boat B", frm.txtBoatName.Text)

            TypeIntoCell(ugBoats, rowA.Cells("Name"), "Grid Boat A renamed")
            ' Not saved while the row is still being edited.
            Assert.Equal("Grid Boat A", m_fixture.Scalar("SELECT BoatName FROM tblBoat WHERE BoatID = @ID", New SqlParameter("@ID", intBoatA)))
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
        m_fixture.Execute("INSERT INTO tblEmployees (FirstName, LastName, UserName, Master) VALUES ('Grid', 'Sheets', 'gridsheets', 0)")
        Dim intEmployee As Integer = CInt(m_fixture.Scalar("SELECT MAX(EmployeeID) FROM tblEmployees"))
        m_fixture.Execute("INSERT INTO tblSheets (SheetDate, SheetEmployeeID, SheetSnapshot, SheetDailyStaff) VALUES (@Date, @Employee, 0, 0)",
                          New SqlParameter("@Date", Date.Today), New SqlParameter("@Employee", intEmployee))
        Dim intSheet As Integer = CInt(m_fixture.Scalar("SELECT MAX(SheetID) FROM tblSheets"))
        m_fixture.Execute("INSERT INTO tblBin (BinSheetID, BinDate, BinTime, BinDestinationID, BinBoatID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinMix, BinSplit, BoxSerialNo) " &
                          "VALUES (@Sheet, @Date, @Date, @Dest, @Boat, 1, 1, 0, 0, 0, 0, 'L1')",
                          New SqlParameter("@Sheet", intSheet), New SqlParameter("@Date", Date.Now), New SqlParameter("@Dest", intDestA), New SqlParameter("@Boat", intBoat))
        Dim intBin As Integer = CInt(m_fixture.Scalar("SELECT MAX(BinID) FROM tblBin"))

        Using answerer As New DialogAnswerer(DialogResult.OK)
            Using frm As New frmSheets
                frm.Show()
                Application.DoEvents()
                Dim ugBins As UltraGrid = frm.ugSheetBinSubForm
                Dim rowBin As UltraGridRow = ugBins.Rows.Single(Function(r) CInt(r.Cells("BinID").Value) = intBin)

                TypeIntoCell(ugBins, rowBin.Cells("BinDestinationID"), "999999")
                Assert.Contains("Item is not in list!", answerer.Texts)
                Assert.Equal(intDestA, CInt(rowBin.Cells("BinDestinationID").Value))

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
        Using frm As New frmBulkPrintDestination With {.SheetID = 1}
            frm.Show()
            Application.DoEvents()
            ' Load selects the first destination, whose name the label shows.
            Assert.NotNull(frm.ucDestinations.Value)
            Assert.Equal(CStr(frm.ucDestinations.SelectedRow.Cells("DestinationName").Value), frm.lblDestination.Text)

            frm.ucDestinations.Value = intDestB
            Assert.Equal("Grid Dest B", frm.lblDestination.Text)

            ' A pick from the list changes the value and the label too.
            frm.ucDestinations.SelectedIndex = frm.ucDestinations.Items.IndexOf(CStr(intDestA))
            Assert.Equal(intDestA, CInt(frm.ucDestinations.Value))
            Assert.Equal("Grid Dest A", frm.lblDestination.Text)

            frm.ucDestinations.Value = Nothing
            Assert.Null(frm.ucDestinations.Value)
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
                frm.SelectNextControl(frm.ActiveControl, True, True, True, True)
                Application.DoEvents()
            Next
            Assert.Equal("Grid Edit Dest B renamed", m_fixture.Scalar("SELECT DestinationName FROM tblDestination WHERE DestinationID = @ID", New SqlParameter("@ID", intDest)))
            Assert.Equal("Grid Edit Dest B renamed", CStr(rowDest.Cells("Destination").Value))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LastFiveGraderGridIsHeadedWithTheDisplayNamesOfItsColumns()
        ' The five newest bins, graded and on a pallet (the window reads no NULLs); removed after.
        Dim intFirstBin As Integer = CInt(m_fixture.Scalar("SELECT COALESCE(MAX(BinID), 0) FROM tblBin")) + 1
        For intBay As Integer = 1 To 5
            m_fixture.Execute("INSERT INTO tblBin (BinGraderBay, BinTotalCount, BinPalletID, BoxSerialNo) VALUES (@Bay, 10, 1, 'GridLastFive')", New SqlParameter("@Bay", intBay))
        Next
        Try
            Using answerer As New DialogAnswerer(DialogResult.OK)
                Using frm As New frmGraderData
                    frm.Show()
                    Application.DoEvents()
                    Assert.Empty(answerer.Texts)
                    Assert.Equal(5, frm.ugGraderData.Rows.Count)
                    Assert.Equal("Bay", frm.ugGraderData.DisplayLayout.Bands(0).Columns("BinGraderBay").Header.Caption)
                    Dim astrHeaders() As String = frm.ugGraderData.Controls.OfType(Of DataGridView)().Single().Columns.Cast(Of DataGridViewColumn)().
                        Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.HeaderText).ToArray()
                    Assert.Equal({"Bay", "Bin", "Cnt", "Pallet"}, astrHeaders)
                    frm.Close()
                End Using
            End Using
        Finally
            m_fixture.Execute("DELETE FROM tblBin WHERE BinID >= @First AND BoxSerialNo = 'GridLastFive'", New SqlParameter("@First", intFirstBin))
        End Try
    End Sub

End Class
