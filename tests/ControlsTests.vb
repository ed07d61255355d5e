Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Documents.Excel

''' <summary>
''' The jobs that rest on the Infragistics stand-in outside the grid: frmMain's menu (the explorer
''' bar), the pallet date editors bound to nullable columns, and the boats' way points exported
''' to an .xls workbook.
''' </summary>
<Collection("Database")>
Public Class ControlsTests

    Private ReadOnly m_fixture As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        m_fixture = fixture
    End Sub

    <Fact>
    Public Sub MaintenanceMenuItemShowsAccessDeniedToAnOrdinaryUser()
        blnMasterUser = False
        Using answerer As New DialogAnswerer(DialogResult.OK, "frmAccessDenied")
            Using frm As New frmMain
                frm.Show()
                Application.DoEvents()
                Dim btnItem As Button = frm.uebMenu.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Maintenance")

                btnItem.PerformClick()

                Assert.Equal({"frmAccessDenied"}, answerer.Dialogs)
                Assert.Empty(frm.MdiChildren.Where(Function(f) TypeOf f Is frmMaintenance))
                frm.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DateEditorBoundToAnEmptyColumnTakesDBNullAndWritesADateBack()
        Dim dtPallet As New DataTable
        dtPallet.Columns.Add("PalletDate", GetType(Date))
        dtPallet.Rows.Add(DBNull.Value)
        Using frm As New Form
            Dim udtPalletDate As New UltraDateTimeEditor With {.MaskInput = "{LOC}dd/mm/yyyy"}
            frm.Controls.Add(udtPalletDate)
            frm.Show()

            BindDateTimeEditor(udtPalletDate, dtPallet, "PalletDate", False)

            Assert.IsType(Of DBNull)(udtPalletDate.Value)
            udtPalletDate.Value = New Date(2024, 3, 5)
            udtPalletDate.DataBindings("Value").WriteValue()
            Assert.Equal(New Date(2024, 3, 5), dtPallet.Rows(0)("PalletDate"))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WayPointsAreSavedAsAnXlsWorkbookWithAHeaderRow()
        ' The columns of clsDbtblSheets.GetWayPoints.
        Dim dtSource As New DataTable
        dtSource.Columns.Add("fldBoatTripSheetID", GetType(Integer))
        dtSource.Columns.Add("fldBoatTripBoatID", GetType(Integer))
        dtSource.Columns.Add("fldBoatTripLineNo", GetType(Integer))
        dtSource.Columns.Add("BoatName", GetType(String))
        dtSource.Columns.Add("fldBoatTripLineLAT", GetType(Single))
        dtSource.Columns.Add("fldBoatTripLineLON", GetType(Single))
        dtSource.Columns.Add("Date", GetType(String))
        dtSource.Columns.Add("fldBoatTripLineDepth", GetType(Integer))
        dtSource.Columns.Add("fldBoatTripLineBaskets", GetType(Integer))
        dtSource.Rows.Add(12, 3, 1, "Ocean Star", 45.3F, 20.3F, "05/03/2024", 150, DBNull.Value)
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "sms-waypoints-" & Guid.NewGuid().ToString("N") & ".xls")

        Try
            Dim objWorkbook As New Workbook
            DataSetWorkBook(objWorkbook, GetWayPointReport(dtSource))
            objWorkbook.Save(strFile)

            Using fs As New FileStream(strFile, FileMode.Open, FileAccess.Read)
                Dim wbRead As New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
                Dim wsRead As NPOI.SS.UserModel.ISheet = wbRead.GetSheet("WayPoints")
                Assert.Equal({"ID", "Boat", "LAT", "LON", "Date", "Depth", "Baskets"}, wsRead.GetRow(0).Cells.Select(Function(c) c.StringCellValue).ToArray())
                Dim rowRead As NPOI.SS.UserModel.IRow = wsRead.GetRow(1)
                Assert.Equal("1231", rowRead.GetCell(0).StringCellValue)
                Assert.Equal("Ocean Star", rowRead.GetCell(1).StringCellValue)
                Assert.Equal("45.50000", rowRead.GetCell(2).StringCellValue)
                Assert.Equal("-20.50000", rowRead.GetCell(3).StringCellValue)
                Assert.Equal(150.0, rowRead.GetCell(5).NumericCellValue)
                Assert.Equal(NPOI.SS.UserModel.CellType.Blank, rowRead.GetCell(6).CellType)
                Assert.Equal(1, wsRead.LastRowNum)
            End Using
        Finally
            File.Delete(strFile)
        End Try
    End Sub

End Class
