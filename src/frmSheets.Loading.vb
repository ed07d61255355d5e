Imports Seafood_Management_System.mdlDatabase
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing
Imports Infragistics.Win

Partial Public Class frmSheets
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    Private Property CellColourSheetTotalsNonStock As Color
    Private Property CellColourSheetTotalsStock As Color
    Private Property CellColourSheetTotalAll As Color
    Private Property CellColourSheetDestTotal As Color
    Private Property CellColourSheetBoatTotals As Color

    Private Property SheetID As Integer
    Private Property EmployeeID As Integer

    Private Property SheetDate As Date
    Private Property DailyStaff As Date

    Private Property BinNo As Integer

    Private Property DefaultBoatID As Integer
    Private Property DefaultFishSpeciesID As Integer

    Private Property BinDetailsVisibleRowIndex As Integer
    Private Property BinDetailColumnName As String

    Private Property BinVisibleRowIndex As Integer
    Private Property BinColumnName As String

#End Region

#Region "Form Events"

    Private Sub frmSheets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.WindowState = FormWindowState.Maximized

            txtSheetNo.Focus()

            If chkSnapshot.Checked Then
                btnSnapshot.Enabled = False
            Else
                btnSnapshot.Enabled = True
            End If

            ' SheetSetup reads only the first row of this table, so the form shows whichever sheet
            ' this query returns first.
            m_dtSheet = clsDbtblSheets.GetLastSheet()
            m_dtEmployees = clsDbtblEmployees.GetComboBoxList()
            ' Bound here, not only with a sheet, so the employee of a first sheet can be picked.
            ucEmployees.DataSource = m_dtEmployees
            ucEmployees.DisplayMember = "FirstName"
            ucEmployees.ValueMember = "EmployeeID"

            ' Setup the sheet details and totals for the first sheet
            SheetSetup()

            ' Runs after SheetSetup so the bin listing is already bound when a row is selected;
            ' with no sheet yet there is no bin listing.
            If m_dtSheet.Rows.Count > 0 Then SelectBinRow(0)

        Catch ex As Exception
            ' Any failure during load is shown here, and the form stays open with whatever had
            ' been set before the error.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The employee picked (or the loaded sheet's) is the one a new sheet is started with.
    ''' </summary>
    Private Sub ucEmployees_ValueChanged(sender As Object, e As EventArgs) Handles ucEmployees.ValueChanged
        EmployeeID = ucEmployees.Value
    End Sub

    ''' <summary>
    ''' True when the sheet has its boat-trip information in tblBoatTrip.
    ''' </summary>
    Private Function CheckTripInfo(ByVal intSheetID As Integer) As Boolean
        Return clsDbtblBoatTrip.GetDataTable(clsDbtblBoatTrip.ParamfldBoatTripSheetID(intSheetID)).Rows.Count > 0
    End Function

#End Region

#Region "Methods"

    ''' <summary>
    ''' When the sheet table is empty, nothing here runs: SheetID stays at its default of -1, and no
    ''' grid is bound.
    ''' </summary>
    Sub SheetSetup()
        ' Sub to set all the sheet totals and display the sheet for the first sheet

        If m_dtSheet.Rows.Count > 0 Then
            ' The Integer and Date properties convert these items implicitly, so a DBNull in any
            ' of them throws. Frm Load's Catch then reports it, and the rest of the setup is
            ' skipped.
            SheetID = m_dtSheet.Rows(0).Item("SheetID")
            EmployeeID = m_dtSheet.Rows(0).Item("SheetEmployeeID")
            SheetDate = m_dtSheet.Rows(0).Item("SheetDate")

            txtSheetNo.Text = SheetID
            ' The invariant culture keeps "/" as the separator even where the regional date
            ' separator is different.
            txtSheetDate.Text = SheetDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtDailyStaff.Text = m_dtSheet.Rows(0).Item("SheetDailyStaff").ToString
            ' A sheet's snapshot is taken only once: the stored flag ticks the box and locks the button.
            chkSnapshot.Checked = Not IsDBNull(m_dtSheet.Rows(0).Item("SheetSnapshot")) AndAlso CBool(m_dtSheet.Rows(0).Item("SheetSnapshot"))
            btnSnapshot.Enabled = Not chkSnapshot.Checked

            ' The combo is bound in Load, so EmployeeID is matched against the EmployeeID column
            ' while FirstName is shown.
            ucEmployees.Value = EmployeeID

            ' Set sheet data grids
            SheetTotalsNonStock()
            ' Every totals and listing query below is keyed on SheetID, so SheetID must be
            ' assigned first.
            SetSheetTotalStock()
            SetSheetTotalAll()
            SetSheetDestTotals()
            SetSheetBoatTotals()
            SetSheetBinSubForm()
            SetSheetBinDetailSubForm()

            ' Red when the sheet shown has no boat trip information (checked here, where SheetID
            ' is set, for every sheet shown).
            If Not CheckTripInfo(SheetID) Then
                btnBoatTripInfo.ForeColor = Color.Red
            Else
                btnBoatTripInfo.ForeColor = Color.Black
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the visible index of the first row, in grid order, whose cell in strColumn equals
    ''' objData. Null cells are skipped. Returns -1 when nothing matches or the grid has no rows.
    ''' </summary>
    Private Function SelectSheetBinRowIndex(ByVal strColumn As String, ByVal objData As Object) As Integer
        ' Function that checks that the value in the column is equal to the object to be searched for.
        ' If so then the visible index of this row is returned

        Dim row As UltraGridRow

        For Each row In ugSheetBinSubForm.Rows
            If IsDBNull(row.Cells(strColumn).Value) = False Then
                If row.Cells(strColumn).Value = objData Then
                    ' The visible index follows the grid's sorting and filtering, so it can differ
                    ' from the row's position in m_dtBinListing.
                    Return row.VisibleIndex
                End If
            End If
        Next

        ' Return the -1 if the row is not found
        Return -1

    End Function

    Private Sub SheetTotalsNonStock()
        ' Sub to set the non stock totals for the sheet

        m_dtSheetTotalsNonStock = clsDbtblDestination.GetTotalSheetWeightNonStock(SheetID)
        ugSheetTotalsNonStock.DataSource = m_dtSheetTotalsNonStock

    End Sub

    Private Sub SetSheetTotalStock()
        ' Sub to set the stock totals for the Sheet

        m_dtSheetTotalsStock = clsDbtblDestination.GetTotalSheetWeightStock(SheetID)
        ugSheetsTotalStock.DataSource = m_dtSheetTotalsStock

    End Sub

    Private Sub SetSheetTotalAll()
        ' Sub to set the total totals for the sheet

        m_dtSheetTotalAll = clsDbtblDestination.GetTotalSheetWeightAll(SheetID)
        ugSheetsTotalAll.DataSource = m_dtSheetTotalAll

    End Sub

    Private Sub SetSheetDestTotals()
        ' Sub to set the destination totals for the sheet

        m_dtSheetDestTotals = clsDbtblBin.GetSheetDestTotals(SheetID)
        ugSheetDestTotals.DataSource = m_dtSheetDestTotals

    End Sub

    Private Sub SetSheetBoatTotals()
        ' Sub to set the boat totals for the sheet

        m_dtSheetBoatTotals = clsDbtblBoat.GetSheetBoatTotals(SheetID)
        ugSheetBoatTotals.DataSource = m_dtSheetBoatTotals

    End Sub

    Private Sub SetSheetBinSubForm()
        'Sub to show the bin listing for the sheet

        m_dtBinListing = clsDbtblDestination.GetBinListing(SheetID)

        ' The lookup lists are fetched again each time the bin listing is set up, so they reflect
        ' current table contents.
        m_dtDestinations = clsDbtblDestination.GetComboBoxList()
        m_dtBoats = clsDbtblBoat.GetComboBoxList()
        m_dtFishSpecies = clsDbtblFishSpecies.GetComboBoxList()
        m_dtProducts = clsDbtblProduct.GetComboBoxList()

        m_ucDestinationIDCombo.DataSource = m_dtDestinations
        ' DisplayMember and ValueMember are both the ID column, so the dropdown shows IDs rather
        ' than names.
        m_ucDestinationIDCombo.DisplayMember = "DestinationID"
        m_ucDestinationIDCombo.ValueMember = "DestinationID"
        ' Column widths are fitted only to the rows currently visible, and only after the data
        ' source is assigned.
        m_ucDestinationIDCombo.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

        m_ucBinBoatIDCombo.DataSource = m_dtBoats
        m_ucBinBoatIDCombo.DisplayMember = "BoatID"
        m_ucBinBoatIDCombo.ValueMember = "BoatID"
        m_ucBinBoatIDCombo.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

        m_ucBinFishSpeciesIDCombo.DataSource = m_dtFishSpecies
        m_ucBinFishSpeciesIDCombo.DisplayMember = "FishSpeciesID"
        m_ucBinFishSpeciesIDCombo.ValueMember = "FishSpeciesID"
        m_ucBinFishSpeciesIDCombo.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

        m_ucBinProductIDCombo.DataSource = m_dtProducts
        m_ucBinProductIDCombo.DisplayMember = "ProductID"
        m_ucBinProductIDCombo.ValueMember = "ProductID"
        m_ucBinProductIDCombo.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

        ' The bin grid is bound last, after all four lookup lists have been loaded.
        ugSheetBinSubForm.DataSource = m_dtBinListing

        ' The record selector is attached only after the grid has its data source.
        grsRecordSelectorBinListing.SetGrid(ugSheetBinSubForm)

    End Sub

#End Region

End Class
