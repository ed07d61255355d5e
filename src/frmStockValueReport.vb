' Lets the user edit pallet report rows in a grid, saves each edit to the database as it happens,
' and launches two stock value reports. LoadForm fetches the pallet report table and three lookup
' tables, binds the lookups to drop-down combos and then binds the grid. The grid's
' InitializeLayout attaches those combos to the destination, product and species columns. Edits
' reach the bound DataTable, whose RowChanged and RowDeleted events call SaveRow to insert, update
' or delete the matching record and then accept the row. The report buttons fetch stock value
' data, hand it to GenerateReport and close the form.
Imports Infragistics.Win.UltraWinGrid
Public Class frmStockValueReport
    ''' <summary>
    ''' Declared WithEvents so the RowChanged and RowDeleted handlers below fire for every edit made
    ''' through the bound grid.
    ''' </summary>
    Private WithEvents m_dtPalletReportSubForm As DataTable
    Private m_dtDestinations As DataTable
    Private m_dtProducts As DataTable
    Private m_dtSpecies As DataTable
    ''' <summary>
    ''' Drop-down lists for three grid columns; created here, filled in LoadForm and attached to the
    ''' columns in ugPalletReportSubForm_InitializeLayout.
    ''' </summary>
    Private m_ucDestinations As New Infragistics.Win.UltraWinGrid.UltraCombo
    Private m_ucProducts As New Infragistics.Win.UltraWinGrid.UltraCombo
    Private m_ucSpecies As New Infragistics.Win.UltraWinGrid.UltraCombo

    ''' <summary>
    ''' A failure while loading is shown in a message box and the form stays open with whatever was
    ''' bound before the error.
    ''' </summary>
    Private Sub frmStockValueReport_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Try

            LoadForm()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - frmStockValueReport_Load")

        End Try

    End Sub

    Private Sub LoadForm()

        ' The combos are configured before the grid's DataSource is set, because binding the grid
        ' raises InitializeLayout, which assigns them as the columns' value lists.
        m_dtPalletReportSubForm = clsDbtblPalletReport.GetPalletReports

        m_dtDestinations = clsDbtblDestination.GetDataTable
        m_dtProducts = clsDbtblProduct.GetDataTable
        m_dtSpecies = clsDbtblFishSpecies.GetDataTable

        m_ucDestinations.DataSource = m_dtDestinations
        ' Display and value members are the same ID column, so a grid cell both stores and shows
        ' the raw ID; species and products follow the same pattern.
        m_ucDestinations.DisplayMember = "DestinationID"
        m_ucDestinations.ValueMember = "DestinationID"
        m_ucDestinations.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        m_ucSpecies.DataSource = m_dtSpecies
        m_ucSpecies.DisplayMember = "FishSpeciesID"
        m_ucSpecies.ValueMember = "FishSpeciesID"
        m_ucSpecies.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        m_ucProducts.DataSource = m_dtProducts
        m_ucProducts.DisplayMember = "ProductID"
        m_ucProducts.ValueMember = "ProductID"
        m_ucProducts.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        ugPalletReportSubForm.DataSource = m_dtPalletReportSubForm
        grsRecordSelect.SetGrid(ugPalletReportSubForm)

    End Sub

    ''' <summary>
    ''' Pushes one row's pending change to the database according to its RowState; rows in any other
    ''' state, such as Unchanged or Detached, are left alone.
    ''' </summary>
    Private Sub SaveRow(ByVal drRow As DataRow)

        ' Static, so the flag keeps its value across calls. Writing the new key into an Added row
        ' raises RowChanged again, which calls back here; the flag makes that nested call skip the
        ' save so the row is inserted only once.
        Static bInSaveRow As Boolean

        If Not bInSaveRow Then
            bInSaveRow = True
            Try
                Select Case drRow.RowState

                    Case DataRowState.Added

                        ' AcceptChanges is only reached after a successful database call. If the
                        ' call throws, the row keeps its Added or Modified state and is saved
                        ' again on its next change. The new row's key is made here and stored
                        ' with it, so a later change or delete of the row in this grid finds it.
                        drRow("PalletReportID") = Guid.NewGuid()
                        clsDbtblPalletReport.Insert(drRow("PalletReportID"), drRow("fldPalletReportDestinationID"), drRow("fldPalletReportSpeciesID"), drRow("fldPalletReportProductID"), drRow("fldPalletReportMinSize"), drRow("fldPalletReportMaxSize"), drRow("fldPalletReportBinCount"), drRow("fldPalletReportBinKG"), drRow("fldPalletReportCostPriceKG"), drRow("fldPalletReportSellPriceKG")) : drRow.AcceptChanges()

                    Case DataRowState.Deleted

                        ' A deleted row's current values can't be read, so the key is taken from
                        ' its Original version.
                        clsDbtblPalletReport.DeletePalletReport(drRow("PalletReportID", DataRowVersion.Original)) : drRow.AcceptChanges()

                    Case DataRowState.Modified

                        clsDbtblPalletReport.UpdatePalletReport(drRow) : drRow.AcceptChanges()

                End Select
            Finally
                ' Cleared in Finally so that a failed database call doesn't leave every later save
                ' skipped.
                bInSaveRow = False
            End Try
        End If

        ' Runs on every call, including nested ones the guard skipped, so the columns refit to the
        ' edited values.
        ugPalletReportSubForm.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

    End Sub

    Private Sub m_dtPalletReportSubForm_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles m_dtPalletReportSubForm.RowChanged

        Try

            ' AcceptChanges inside SaveRow raises this event again with Action Commit; skipping
            ' Commit stops a saved row from being saved a second time.
            If e.Action <> DataRowAction.Commit Then SaveRow(e.Row)

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtPalletReportSubForm_RowChanged")

        End Try

    End Sub

    Private Sub m_dtPalletReportSubForm_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles m_dtPalletReportSubForm.RowDeleted

        Try

            ' Deleting a row leaves it in the Deleted state, which SaveRow turns into a database
            ' delete; the Commit event raised when SaveRow accepts that deletion is skipped.
            If e.Action <> DataRowAction.Commit Then SaveRow(e.Row)

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtPalletReportSubForm_RowDeleted")

        End Try

    End Sub


    Private Sub ugPalletReportSubForm_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugPalletReportSubForm.InitializeLayout

        ugPalletReportSubForm.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical
        ugPalletReportSubForm.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns

        ugPalletReportSubForm.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugPalletReportSubForm.DisplayLayout.Override.ActiveRowAppearance.Reset()

        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportDestinationID").Header.Caption = "Destination"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportProductID").Header.Caption = "Product"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportSpeciesID").Header.Caption = "Species"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportMinSize").Header.Caption = "Min"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportMaxSize").Header.Caption = "Max"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportBinCount").Header.Caption = "Box Count"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportBinKG").Header.Caption = "Box KG"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportCostPriceKG").Header.Caption = "Cost Price KG"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportSellPriceKG").Header.Caption = "Sell Price KG"

        ' The format shows at most two decimals and drops trailing zeros, so 1.234 shows as 1.23
        ' and 3.50 as 3.5.
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportBinKG").Format = "#.##"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportCostPriceKG").Format = "#.##"
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportSellPriceKG").Format = "#.##"

        ' Fixes the column order left to right: destination, product, species, then size range,
        ' box figures and the two prices.
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportDestinationID").Header.VisiblePosition = 0
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportProductID").Header.VisiblePosition = 1
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportSpeciesID").Header.VisiblePosition = 2
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportMinSize").Header.VisiblePosition = 3
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportMaxSize").Header.VisiblePosition = 4
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportBinCount").Header.VisiblePosition = 5
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportBinKG").Header.VisiblePosition = 6
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportCostPriceKG").Header.VisiblePosition = 7
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportSellPriceKG").Header.VisiblePosition = 8

        ' Each lookup column becomes a drop-down of IDs taken from its combo's table.
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportDestinationID").ValueList = m_ucDestinations
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportProductID").ValueList = m_ucProducts
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("fldPalletReportSpeciesID").ValueList = m_ucSpecies


        ' The key is generated by SaveRow when a row is added, so it is kept out of the user's
        ' view.
        ugPalletReportSubForm.DisplayLayout.Bands.Item(0).Columns.Item("PalletReportID").Hidden = True

    End Sub

    Private Sub btnrptPalletStockValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrptPalletStockValue.Click

        Try
            ' The prompt stays visible while the data is fetched and the report generated; on
            ' success the form closes, and on failure the message box appears and the form stays
            ' open.
            lblPrompt.Visible = True
            Dim dt As DataTable

            dt = clsDbtblPalletReport.GetPalletStockValue

            GenerateReport("rptPalletStockValue.rpt", GetPalletStockValueReport(dt), Nothing, Nothing, False)
            Me.Close()
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - btnrptPalletStockValue_Click")

        End Try

    End Sub

    Private Sub btnrptPlletStockValueSell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrptPlletStockValueSell.Click

        Try
            lblPrompt.Visible = True
            Dim dt As DataTable

            ' Uses the same data query as the cost report; only the shaping function and the
            ' report file differ.
            dt = clsDbtblPalletReport.GetPalletStockValue

            GenerateReport("rptPalletStockValueSell.rpt", GetPalletStockValueSellReport(dt), Nothing, Nothing, False)
            Me.Close()
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - btnrptPlletStockValueSell_Click")

        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ugPalletReportSubForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugPalletReportSubForm.KeyDown

        Try

            ' Errors from the shared arrow-key handler are reported here in a message box instead
            ' of reaching the grid.
            ArrowKeysUltraGridHandle(sender, e, Nothing, -1)

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - ugPalletReportSubForm_KeyDown")

        End Try

    End Sub
End Class
