' Shows pallets in a grid, filters them, updates their status and destination in bulk, and prints
' pallet reports and labels. On load the filter combos are filled, the listing is read into
' m_dtPalletListing and bound to the grid, and the first row becomes the current pallet. The
' filter built from the combos is kept in m_strFilter and reused by the summarised reports, so
' they cover the same pallets as the grid. Ticking Select writes to the bound table, whose row
' events save each change at once through SavePallet. Leaving the form clears every pallet's
' selection.
Imports Infragistics.Win.UltraWinGrid

Public Class frmPallet

#Region "frmPallet Declarations"
    ''' <summary>
    ''' Key of the current pallet, set from the grid by SelectPallet and read by the print, label
    ''' and bin-view buttons.
    ''' </summary>
    Private _PalletID As Long
    ''' <summary>
    ''' Last row made current by SelectPallet or updated in the grid.
    ''' </summary>
    Private m_ugrSelectedPalletRow As UltraGridRow
    ''' <summary>
    ''' Position of the current row, used to put the cursor back after a reload or a delete.
    ''' SelectPallet stores a row index here, while AfterRowActivate stores a visible index.
    ''' </summary>
    Private m_intIndex As Integer = 0
    ''' <summary>
    ''' Declared WithEvents so RowChanged and RowDeleted reach the save handlers. Each new table
    ''' assigned by SetPalletListing is hooked in the same way.
    ''' </summary>
    Private WithEvents m_dtPalletListing As DataTable
    Private m_dtProducts As DataTable
    Private m_dtDestinations As DataTable
    Private m_dtPalletStatus As DataTable
    ''' <summary>
    ''' Filter tables are loaded once in SetFilters, and each one feeds both the filter combo and
    ''' the matching update combo.
    ''' </summary>
    Private m_dtPalletStatusFilter As DataTable
    Private m_dtDestinationsFilter As DataTable
    Private m_dtSpeciesFilter As DataTable
    ''' <summary>
    ''' Condition without the WHERE keyword, built by btnFilter_Click. Empty means the default
    ''' "([PalletID]&lt;&gt;0)" clause.
    ''' </summary>
    Private m_strFilter As String = ""
    ''' <summary>
    ''' These three combos are attached as value lists to grid columns in InitializeLayout and are
    ''' filled in SetPalletListing.
    ''' </summary>
    Private m_ucDestinationIDCombo As New UltraCombo
    Private m_ucProductIDCombo As New UltraCombo
    Private m_ucPalletStatusCombo As New UltraCombo
    Private m_CellColourPalletListing As Color = Color.White

    Public Property PalletID() As Long
        Get
            Return _PalletID
        End Get
        Set(ByVal value As Long)
            _PalletID = value
        End Set
    End Property
#End Region

#Region "frmPallet Form Methods"
#Region "Control"
    ''' <summary>
    ''' Each step needs the one before it. The filter combos are filled first, then SelectPallet
    ''' reads the grid, which SetPalletListing binds. PalletsSelected counts rows in the table that
    ''' SetPalletListing loads.
    ''' </summary>
    Private Sub frmPallet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            ' Repaints the whole form on resize and draws it double buffered, which keeps the
            ' maximised grid from flickering.
            Me.ResizeRedraw = True
            Me.DoubleBuffered = True
            Me.WindowState = FormWindowState.Maximized

            UpdatePalletSpecies()
            SetFilters()
            SetPalletListing()
            Call SelectPallet(0)
            PalletsSelected()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Counts the rows of the bound table whose PalletSelect is True and shows the count. Rows of
    ''' grid bands and filters play no part; only the table's rows are counted.
    ''' </summary>
    Private Sub PalletsSelected()
        Dim intCounter As Integer = 0
        For Each dr As DataRow In m_dtPalletListing.Rows
            If dr("PalletSelect") = True Then
                intCounter += 1
            End If
        Next
        txtSelectedPallets.Text = intCounter
    End Sub
    ''' <summary>
    ''' intIndex is a grid row index. An empty listing leaves PalletID and the stored row unchanged,
    ''' so the buttons act on the last pallet chosen.
    ''' </summary>
    Private Sub SelectPallet(ByVal intIndex As Integer)
        If m_dtPalletListing.Rows.Count > 0 Then
            PalletID = ugPalletListings.Rows(intIndex).Cells("PalletID").Value
            m_ugrSelectedPalletRow = ugPalletListings.Rows(intIndex)
            m_intIndex = intIndex
        End If
    End Sub
    ''' <summary>
    ''' The status and destination filter tables are each shared by two combos. Value and display
    ''' use the same column, so the combo value is the key that btnFilter puts into the condition.
    ''' </summary>
    Private Sub SetFilters()
        m_dtPalletStatusFilter = clsDbGeneral.GetDataTable(qryPalletStatus)
        m_dtDestinationsFilter = clsDbGeneral.GetDataTable(qryDestinations)
        m_dtSpeciesFilter = clsDbGeneral.GetDataTable(qrySpecies)
        ucStatus.DataSource = m_dtPalletStatusFilter
        ucStatus.DisplayMember = "PalletStatus"
        ucStatus.ValueMember = "PalletStatus"
        ucStatusUpdate.DataSource = m_dtPalletStatusFilter
        ucStatusUpdate.DisplayMember = "PalletStatus"
        ucStatusUpdate.ValueMember = "PalletStatus"
        ucDestination.DataSource = m_dtDestinationsFilter
        ucDestination.DisplayMember = "DestinationID"
        ucDestination.ValueMember = "DestinationID"
        ucDestinationUpdate.DataSource = m_dtDestinationsFilter
        ucDestinationUpdate.DisplayMember = "DestinationID"
        ucDestinationUpdate.ValueMember = "DestinationID"

        ucSpecies.DataSource = m_dtSpeciesFilter
        ucSpecies.DisplayMember = "FishSpeciesID"
        ucSpecies.ValueMember = "FishSpeciesID"

    End Sub
    ''' <summary>
    ''' Reloads the grid with the current filter. With m_strFilter empty, the query gets "WHERE
    ''' ([PalletID]&lt;&gt;0)". Otherwise it gets "WHERE " plus the filter, which always ends in
    ''' that same test.
    ''' </summary>
    Public Sub SetPalletListing()
        m_dtPalletListing = clsDbtblPallets.GetPalletListing(IIf(String.IsNullOrWhiteSpace(m_strFilter), "WHERE ([PalletID]<>0)", "WHERE " & m_strFilter))
        ' The combo tables are read again on every reload, so the value lists reflect the current
        ' database state.
        m_dtDestinations = clsDbtblDestination.GetDestinationCombo
        m_dtProducts = clsDbtblProduct.GetProductCombo
        m_dtPalletStatus = clsDbtblPalletStatus.GetPalletStatusCombo

        'Setting the Destinations combo values.
        m_ucDestinationIDCombo.DataSource = m_dtDestinations
        m_ucDestinationIDCombo.DisplayMember = "DestinationID"
        m_ucDestinationIDCombo.ValueMember = "DestinationID"
        'Setting the Products combo values.
        m_ucProductIDCombo.DataSource = m_dtProducts
        m_ucProductIDCombo.DisplayMember = "ProductID"
        m_ucProductIDCombo.ValueMember = "ProductID"
        'Setting the pallet status combo values.
        m_ucPalletStatusCombo.DataSource = m_dtPalletStatus
        m_ucPalletStatusCombo.DisplayMember = "PalletstatusDescription"
        m_ucPalletStatusCombo.ValueMember = "PalletStatus"
        ' The combos are filled before the grid is bound, because the layout handler attaches them
        ' as value lists to the bound columns.
        ugPalletListings.DataSource = m_dtPalletListing
        grsRecordSelector.SetGrid(ugPalletListings)
    End Sub

    ''' <summary>
    ''' Clears every pallet's selection in the database before opening the selection form. That form
    ''' starts from an empty selection and runs modeless.
    ''' </summary>
    Private Sub btnAutomaticSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutomaticSelection.Click
        Try
            RunSql(qryPalletsUnSelect)
            Dim oNewForm As New frmAutomaticSelection
            oNewForm.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Two prompts pick one of three layouts. Yes to the first gives rptPalletBins. No then Yes
    ''' gives rptPalletBins3. No to both gives rptPalletBins2. Every branch reports the bins of the
    ''' current pallet.
    ''' </summary>
    Private Sub btnPrintCurrentPalletBins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintCurrentPalletBins.Click
        Try
            Dim dt As New DataTable
            Dim htParams As New Generic.Dictionary(Of String, String)
            If vbYes = MsgBox("Would you like the report to show full details?" & vbNewLine &
                                       "Press YES To proceed or NO to Ommit.", MsgBoxStyle.YesNo, "Print Current Pallet Bins Report Format Confirmation") Then
                ' lngrptPalletID is not declared in this class. It is set before the bins are read
                ' so the report code sees the same pallet.
                lngrptPalletID = PalletID

                htParams("PalletID") = lngrptPalletID
                dt = clsDbtblBin.GetPalletBins(lngrptPalletID)
                GenerateReport("rptPalletBins.rpt", GetPalletBins(dt), Nothing, htParams, False)
            ElseIf vbYes = MsgBox("Would you like the report to show date?" & vbNewLine &
                                      "Press YES To proceed or NO to Ommit.", MsgBoxStyle.YesNo, "Date Confirmation") Then
                lngrptPalletID = PalletID
                htParams("PalletID") = lngrptPalletID
                dt = clsDbtblBin.GetPalletBins(lngrptPalletID)
                GenerateReport("rptPalletBins3.rpt", GetPalletBins(dt), Nothing, htParams, False)

            Else
                lngrptPalletID = PalletID
                htParams("PalletID") = lngrptPalletID
                dt = clsDbtblBin.GetPalletBins(lngrptPalletID)
                GenerateReport("rptPalletBins2.rpt", GetPalletBins(dt), Nothing, htParams, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Any cell click makes that row the current pallet for the print and view buttons.
    ''' </summary>
    Private Sub ugPalletListings_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles ugPalletListings.ClickCell
        Try
            SelectPallet(e.Cell.Row.Index)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' CellChange fires while the checkbox is still being edited, so the cell's Text holds the new
    ''' state. Writing it straight to the DataRow raises RowChanged, which saves the pallet right
    ''' away, and then the count is refreshed.
    ''' </summary>
    Private Sub ugPalletListings_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugPalletListings.CellChange
        Try
            Dim blnNewValue As Boolean
            If e.Cell.Column.Header.Caption = "Select" Then
                ' Only text that parses as a Boolean is written. Any other text leaves the row and
                ' the count as they were.
                If Boolean.TryParse(e.Cell.Text, blnNewValue) Then
                    CType(e.Cell.Row.ListObject, DataRowView).Row("PalletSelect") = blnNewValue
                    PalletsSelected()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same WHERE clause as the grid, so the summary covers exactly the listed pallets.
    ''' The label texts shown next to the filter combos are passed as report parameters.
    ''' </summary>
    Private Sub btnPrintPalletSummerised_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPalletSummerised.Click
        Try
            Dim dt As New DataTable
            Dim htParams As New Generic.Dictionary(Of String, String)
            htParams.Add("PalletStatus", lblStatus.Text)
            htParams.Add("PalletDestination", lblDestination.Text)
            dt = clsDbtblPallets.GetPalletSummarised(IIf(String.IsNullOrWhiteSpace(m_strFilter), "WHERE ([PalletID]<>0)", "WHERE " & m_strFilter))
            GenerateReport("rptPalletSummerised.rpt", GetPalletSummarised(dt), Nothing, htParams, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Works like the summarised report but reads stock on hand and prints with the second
    ''' summarised layout.
    ''' </summary>
    Private Sub btnPrintPalletSummerised2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPalletSummerised2.Click
        Try
            Dim dt As New DataTable
            Dim htParams As New Generic.Dictionary(Of String, String)
            htParams.Add("PalletStatus", lblStatus.Text)
            htParams.Add("PalletDestination", lblDestination.Text)
            dt = clsDbtblPallets.GetPalletStockOnHand(IIf(String.IsNullOrWhiteSpace(m_strFilter), "WHERE ([PalletID]<>0)", "WHERE " & m_strFilter))
            GenerateReport("rptPalletSummerised2.rpt", GetPalletStockOnHand(dt), Nothing, htParams, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Prints labels for the current pallet only, using the multi-label setting, with 1 passed as
    ''' the final argument.
    ''' </summary>
    Private Sub btnPrintSelectedPalletLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSelectedPalletLabels.Click
        Try
            Dim dt As New DataTable
            lngrptPalletID = PalletID
            PrintExLabel(clsDbtblPallets.GetPalletSelected(lngrptPalletID), Settings.PalletMultiLabel, 1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the condition one part at a time and joins the parts with AND. For example,
    ''' destination 5, status 4 and species "3" give "[PalletDestinationID]= 5 AND ([PalletStatus]=1
    ''' OR [PalletStatus]=2) AND ([PalletFishSpecies] Like '%,3:%') AND ([PalletID]&lt;&gt;0)".
    ''' </summary>
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Try
            m_strFilter = ""
            Dim blnAND As Boolean = False
            If Not IsNull(ucDestination.Value) Then
                ' The value is converted to a Long and written with the invariant culture, so only
                ' a number enters the condition text.
                m_strFilter = "[PalletDestinationID]= " & CLng(ucDestination.Value).ToString(Globalization.CultureInfo.InvariantCulture)
                blnAND = True
            End If
            If Not IsNull(ucStatus.Value) Then
                If blnAND = True Then m_strFilter &= " AND "
                ' Status 4 is not matched as itself. It expands to statuses 1 or 2.
                If ucStatus.Value = 4 Then ' added to create the query to show pallet outstanding
                    m_strFilter &= "([PalletStatus]=1 OR [PalletStatus]=2)"
                    blnAND = True
                Else
                    m_strFilter &= "[PalletStatus]= " & CLng(ucStatus.Value).ToString(Globalization.CultureInfo.InvariantCulture)
                    blnAND = True
                End If

            End If
            ' An empty species box adds no species condition.
            If Not String.IsNullOrWhiteSpace(txtSpecies.Text) Then
                If blnAND = True Then m_strFilter &= " AND "
                m_strFilter &= "(" & MakeFilterString(txtSpecies.Text, ",") & ")"
                blnAND = True
            End If
            ' The PalletID test is always appended, so after a filter click m_strFilter is never
            ' empty and the result matches the default clause in SetPalletListing.
            If blnAND = True Then m_strFilter &= " AND "
            m_strFilter &= "([PalletID]<>0)"
            SetPalletListing()
            PalletsSelected()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Turns a delimited list into Or'ed Like tests on PalletFishSpecies. For example, "3,6"
    ''' becomes "[PalletFishSpecies] Like '%,3:%' Or [PalletFishSpecies] Like '%,6:%'", which find
    ''' the entries ",3:" and ",6:" of the ",species:count," list. On any error it reports the
    ''' problem and returns the terms built so far.
    ''' </summary>
    Private Function MakeFilterString(ByVal strData As String, ByVal strChar As String) As String
        Dim strPart As String = ""
        Dim StrFilter As String = "[PalletFishSpecies] Like '%,"
        Dim strFilterEnd As String = ":%'"
        Dim strThis As String
        Dim iPointer As Integer
        Dim boolRunOnce As Boolean
        Try
            ' Doubling each single quote keeps the user's text inside the quoted Like pattern.
            strData = Replace(strData, "'", "''")
            ' A list with no delimiter makes iPointer 0. In that case at most one term is built
            ' here and the loop below is skipped.
            iPointer = InStr(1, strData, strChar)
            If iPointer = 0 And (Not IsNull(txtSpecies.Text) Or txtSpecies.Text = "") Then
                strPart = strPart & StrFilter & strData & strFilterEnd
            End If
            ' Each pass cuts off the text before the next delimiter. On the last pass iPointer is
            ' 0, so the whole remainder becomes the final term, Mid(strData, 1) leaves strData
            ' unchanged, and the loop ends.
            Do While iPointer > 0
                iPointer = InStr(1, strData, strChar)
                If iPointer = 0 Then
                    strThis = strData
                Else
                    strThis = Mid(strData, 1, iPointer - 1)
                End If
                strData = Mid(strData, iPointer + 1)
                ' The flag puts " Or " between terms but not before the first.
                If boolRunOnce = True Then strPart = strPart & " Or "
                strPart = strPart & StrFilter & strThis & strFilterEnd
                boolRunOnce = True
            Loop
            MakeFilterString = strPart
            Exit Function
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.MakeFilterString")
            MakeFilterString = strPart
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Clears the filter combos, species text, labels and both filter strings, then reloads. With
    ''' m_strFilter empty, the listing falls back to the default clause.
    ''' </summary>
    Private Sub btnClearFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearFilter.Click
        Try
            ucDestination.Value = ""
            ucStatus.Value = ""
            ucSpecies.Value = ""
            txtSpecies.Text = ""
            ' strReportFilter is not declared in this class; it is reset together with the form's
            ' own filter.
            strReportFilter = ""
            m_strFilter = ""
            lblDestination.Text = ""
            lblStatus.Text = ""

            SetPalletListing()
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.btnClearFilter_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Prints the whole listing from GetPalletsListing with no arguments, so the grid filter does
    ''' not limit this report.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Dim dt As New DataTable

            lngrptPalletID = PalletID

            dt = clsDbtblPallets.GetPalletsListing()
            GenerateReport("rptPalletsListing.rpt", GetPalletsListing(dt), Nothing, Nothing, False)

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.btnPrint_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Each update runs only when its combo holds a value. A destination runs both the pallet and
    ''' the bin update statements. The steps after the prompt run whether the user confirms or not.
    ''' </summary>
    Private Sub btnUpdateSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateSelected.Click
        Try
            If vbYes = MsgBox("You are about to perform a bulk update of pallet and bin information." & vbNewLine & vbNewLine &
                                "Are you sure you want to continue with the current settings ?", vbYesNo, "Confirm Update") Then
                If Not IsNull(ucStatusUpdate.Value) Then
                    RunSql(qryPalletStatusUpdate(ucStatusUpdate.Value))
                End If
                If Not IsNull(ucDestinationUpdate.Value) Then
                    RunSql(qryPalletDestinationUpdate(ucDestinationUpdate.Value))
                    RunSql(qryPalletBinUpdate(ucDestinationUpdate.Value))
                End If
                MsgBox("Pallet Update Completed Successfully !", MsgBoxStyle.Information, "Operation Successfull")
            End If
            ' After the update, or after the user declines, every selection is cleared, the grid
            ' and count are reloaded, and both update combos are emptied. Emptying them also
            ' raises their ValueChanged handlers.
            RunSql(qryPalletsUnSelect)
            SetPalletListing()
            PalletsSelected()
            ucStatusUpdate.Value = Nothing
            ucDestinationUpdate.Value = Nothing
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.btnUpdateSelected_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Passes the current pallet and this form to frmPalletNew and opens it modeless, so both forms
    ''' stay usable.
    ''' </summary>
    Private Sub btnViewPalletBins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewPalletBins.Click
        Try
            Dim frmNew As New frmPalletNew
            frmNew.PalletID = PalletID
            frmNew.PalletForm = Me
            frmNew.Show()
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.btnViewPalletBins_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Clears the selection in the database, reloads so the Select column shows it, and moves the
    ''' cursor back near the row it was on.
    ''' </summary>
    Private Sub btnClearSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelection.Click
        Try
            RunSql(qryPalletsUnSelect)
            SetPalletListing()
            PalletsSelected()
            SelectNextOrPreviousRow(ugPalletListings, m_intIndex)
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.btnClearSelection_Click")
        End Try
    End Sub

    ''' <summary>
    ''' The report data is read with "[PalletSelect] = 1". Both statements run before any read, in
    ''' this order, for either report layout.
    ''' </summary>
    Private Sub btnPrintSelectedStockSumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSelectedStockSumm.Click
        Try
            Dim strWhere As String
            Dim dt As New DataTable
            strWhere = "[PalletSelect] = 1"
            RunSql(qryMarkBinFalse)
            RunSql(qryUpdatePalletBinsSelected)
            If vbYes = MsgBox("Would you like the report to show start bin date and number and end bin date and number?" & vbNewLine &
                                       "Press YES To proceed or NO to Ommit.", MsgBoxStyle.YesNo, "Print Selected - Stock Summerised Report Format Confirmation") Then
                dt = clsDbtblPallets.GetStockSummarisedPallet(strWhere)
                Dim dtStockIn As New DataTable
                dtStockIn = clsDbtblPallets.GetStockSummarisedPalletSubform()
                Dim htSubReports As New Generic.Dictionary(Of String, DataSet)
                htSubReports("rptStockSummarisedPalletSubform.rpt") = GetStockSummarisedPalletSubform(dtStockIn)

                Dim strStartBinId As String = String.Empty
                Dim strFinishedBinID As String = String.Empty
                Dim strStartBinDate As String = String.Empty
                Dim strFinishedBinDate As String = String.Empty
                ' Compute returns DBNull when no rows exist. In that case the IDs stay empty and
                ' no date lookup is made.
                Dim tempSumStartID As Object = dt.Compute("MIN(BinID)", String.Empty)
                Dim tempSumStartDate As Date?
                If tempSumStartID IsNot DBNull.Value Then
                    strStartBinId = tempSumStartID.ToString
                End If

                If strStartBinId <> String.Empty Then
                    ' Finds the row holding the lowest BinID so its BinDate can print as the start
                    ' date. For example, bins 101 to 140 give StartBinID "101" and that row's date
                    ' as dd/MM/yyyy.
                    Dim drFiltered As DataRow() = dt.Select("BinID = " & strStartBinId)
                    If drFiltered.Count > 0 Then
                        tempSumStartDate = DirectCast(drFiltered(0)("BinDate"), Date?)
                    End If
                End If
                If tempSumStartDate IsNot Nothing Then
                    strStartBinDate = tempSumStartDate.Value.ToString("dd/MM/yyyy")
                End If
                ' Same lookup for the highest BinID, giving the finished bin and its date.
                Dim tempSumEndID As Object = dt.Compute("MAX(BinID)", String.Empty)
                Dim tempSumEndDate As Date?
                If tempSumEndID IsNot DBNull.Value Then
                    strFinishedBinID = tempSumEndID.ToString
                End If

                If strFinishedBinID <> String.Empty Then
                    Dim drFiltered As DataRow() = dt.Select("BinID = " & strFinishedBinID)
                    If drFiltered.Count > 0 Then
                        tempSumEndDate = DirectCast(drFiltered(0)("BinDate"), Date?)
                    End If
                End If
                If tempSumEndDate IsNot Nothing Then
                    strFinishedBinDate = tempSumEndDate.Value.ToString("dd/MM/yyyy")
                End If

                Dim htParams As New Generic.Dictionary(Of String, String)
                htParams("StartBinID") = strStartBinId
                htParams("FinishedBinID") = strFinishedBinID
                htParams("StartDate") = strStartBinDate
                htParams("FinishedDate") = strFinishedBinDate

                ' The four values go to the report as string parameters. Any value not found stays
                ' an empty string.
                GenerateReport("rptStockSummerisedPallet.rpt", GetStockSummarisedPallet(dt), htSubReports, htParams, False)
            Else
                dt = clsDbtblPallets.GetStockSummarisedPallet(strWhere)
                Dim dtStockIn As New DataTable
                dtStockIn = clsDbtblPallets.GetStockSummarisedPalletSubform()
                Dim htSubReports As New Generic.Dictionary(Of String, DataSet)
                htSubReports("rptStockSummarisedPalletSubform.rpt") = GetStockSummarisedPalletSubform(dtStockIn)
                GenerateReport("rptStockSummerisedPallet2.rpt", GetStockSummarisedPallet(dt), htSubReports, Nothing, False)
            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.btnPrintSelectedStockSumm_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Prepares the selected pallets and bins the same way as the summarised print, but uses the
    ''' detailed stock layout. That layout always has the subreport and never has parameters.
    ''' </summary>
    Private Sub btnPrintSelectedStockDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSelectedStockDet.Click
        Try
            Dim dt As New DataTable
            Dim strWhere As String = "[PalletSelect] = 1"
            RunSql(qryMarkBinFalse)
            RunSql(qryUpdatePalletBinsSelected)
            dt = clsDbtblPallets.GetStockSummarisedPallet(strWhere)

            Dim dtStockIn As New DataTable
            dtStockIn = clsDbtblPallets.GetStockSummarisedPalletSubform()
            Dim htSubReports As New Generic.Dictionary(Of String, DataSet)
            htSubReports("rptStockSummarisedPalletSubform.rpt") = GetStockSummarisedPalletSubform(dtStockIn)
            GenerateReport("rptStockPallet.rpt", GetStockPallet(dt), htSubReports, Nothing, False)
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.cmdPrintSelectedStockDet_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Each combo hands itself, a target control and a column name to SetComboLabel. The status and
    ''' destination labels filled here are passed later as report parameters.
    ''' </summary>
    Private Sub ucStatus_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ucStatus.ValueChanged
        Try
            SetComboLabel(ucStatus, lblStatus, "PalletstatusDescription")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.ucStatus_ValueChanged")
        End Try
    End Sub
    Private Sub ucDestination_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ucDestination.ValueChanged
        Try
            SetComboLabel(ucDestination, lblDestination, "DestinationName")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.ucDestination_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' The species combo's target is txtSpecies, the text that btnFilter turns into the species
    ''' condition.
    ''' </summary>
    Private Sub ucSpecies_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ucSpecies.ValueChanged
        Try
            SetComboLabel(ucSpecies, txtSpecies, "FishSpeciesID")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.ucSpecies_ValueChanged")
        End Try
    End Sub
    Private Sub ucStatusUpdate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ucStatusUpdate.ValueChanged
        Try
            SetComboLabel(ucStatusUpdate, lblStatusUpdate, "PalletstatusDescription")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.ucStatusUpdate_ValueChanged")
        End Try
    End Sub
    Private Sub ucDestinationUpdate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ucDestinationUpdate.ValueChanged
        Try
            SetComboLabel(ucDestinationUpdate, lblDestinationUpdate, "DestinationName")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.ucDestinationUpdate_ValueChanged")
        End Try
    End Sub
#End Region
#Region "Control Bar"
    ''' <summary>
    ''' Clears all selections before closing. FormClosing runs the same statement again.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        RunSql(qryPalletsUnSelect)
        Me.Close()
    End Sub
    Private Sub btnMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMemo.Click
        Try
            OpenWordDocumentNoOle("Pallet.doc")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.btnMemo_Click")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Keeps the last row the grid committed as the stored selected row.
    ''' </summary>
    Private Sub ugPalletListings_AfterRowUpdate(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles ugPalletListings.AfterRowUpdate
        Try
            m_ugrSelectedPalletRow = e.Row
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPallet.ugPalletListings_AfterRowUpdate")
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the grid is bound. Every column named here must exist in the listing table.
    ''' </summary>
    Private Sub ugPalletListings_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugPalletListings.InitializeLayout
        ugPalletListings.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletSelect").Header.Caption = "Select"
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletID").Header.Caption = "ID"
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletDestinationID").Header.Caption = "Dest."
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletFishSpecies").Header.Caption = "Species"
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletProductID").Header.Caption = "Product"
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletMinWeight").Header.Caption = "Min Weight"
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletMaxWeight").Header.Caption = "Max Weight"
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletDate").Header.Caption = "Date"
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletFinished").Header.Caption = "Finished"
        ugPalletListings.DisplayLayout.Bands(0).Columns("Mixed").Header.Caption = "Mixed"
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletStatus").Header.Caption = "Status"
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletSelect").Header.VisiblePosition = 0
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletID").Header.VisiblePosition = 1
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletDestinationID").Header.VisiblePosition = 2
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletFishSpecies").Header.VisiblePosition = 3
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletProductID").Header.VisiblePosition = 4
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletMinWeight").Header.VisiblePosition = 5
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletMaxWeight").Header.VisiblePosition = 6
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletDate").Header.VisiblePosition = 7
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletFinished").Header.VisiblePosition = 8
        ugPalletListings.DisplayLayout.Bands(0).Columns("Mixed").Header.VisiblePosition = 9
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletStatus").Header.VisiblePosition = 10
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletFishSpeciesID").Hidden = True
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletTime").Hidden = True
        ' The destination and product columns show and store the same IDs. The status column shows
        ' the description and stores the PalletStatus code.
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletDestinationID").ValueList = m_ucDestinationIDCombo
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletProductID").ValueList = m_ucProductIDCombo
        ugPalletListings.DisplayLayout.Bands(0).Columns("PalletStatus").ValueList = m_ucPalletStatusCombo
        ' Column widths are fitted to the visible rows only.
        ugPalletListings.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)
    End Sub
    ''' <summary>
    ''' Reloads the grid with the current filter but leaves the selected count untouched.
    ''' </summary>
    Private Sub btnRefreshPallets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshPallets.Click
        Try
            SetPalletListing()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    Private Sub ugPalletListings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugPalletListings.KeyDown
        ' Passes Nothing and -1 as the last two arguments for arrow-key handling.
        ArrowKeysUltraGridHandle(sender, e, Nothing, -1)
    End Sub

    ''' <summary>
    ''' Writes one changed row to the database. Added and Unchanged rows fall through untouched.
    ''' AcceptChanges removes a deleted row from the table and marks a modified row as Unchanged,
    ''' which raises a Commit event that the row handlers ignore.
    ''' </summary>
    Private Sub SavePallet(ByVal drRow As DataRow)

        Select Case drRow.RowState
            Case DataRowState.Deleted
                ' A deleted row's current values can no longer be read, so the key has to come
                ' from the Original version. It is typed here, because a late-bound call does not
                ' find the Friend Delete.
                clsDbtblPallets.Delete(CInt(drRow.Item("PalletID", DataRowVersion.Original)))
                drRow.AcceptChanges()
            Case DataRowState.Modified
                clsDbtblPallets.Update(drRow)
                drRow.AcceptChanges()
        End Select

    End Sub
    Private Sub m_dtPalletListing_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles m_dtPalletListing.RowChanged
        'RowChanged is raised every time a value in the row is changed. As the cell changes happen in a row, we should skip if the action is commit because rowchanged is followed by a rowcommited action 
        'when commit happens, we could update the database (instead of every cell changes, we update at once) ... The only reason we keep rowchanged event is to capture any new rows that were added.
        Try
            ' Without this test the Commit raised by AcceptChanges in SavePallet would come back
            ' here. Only a real change reaches SavePallet.
            If e.Action = DataRowAction.Commit Then Exit Sub
            SavePallet(e.Row)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtPalletListing_RowChanged")
        End Try
    End Sub

    ''' <summary>
    ''' RowDeleted fires once the row is marked Deleted, so SavePallet reads its key from the
    ''' Original version. AcceptChanges then removes the row and raises a Commit that is skipped
    ''' here.
    ''' </summary>
    Private Sub m_dtPalletListing_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles m_dtPalletListing.RowDeleted
        Try
            If e.Action = DataRowAction.Commit Then Exit Sub
            SavePallet(e.Row)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtPalletListing_RowDeleted")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every close, including the Close button's, so no pallet stays selected after the
    ''' form is gone.
    ''' </summary>
    Private Sub frmPallet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            RunSql(qryPalletsUnSelect)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - frmPallet_FormClosing")
        End Try
    End Sub

    Private Sub ugPalletListings_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugPalletListings.AfterRowActivate
        ' Records the visible position of the active row, which btnClearSelection and
        ' AfterRowsDeleted use to restore the cursor.
        m_intIndex = ugPalletListings.ActiveRow.VisibleIndex
    End Sub

    Private Sub ugPalletListings_AfterRowsDeleted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ugPalletListings.AfterRowsDeleted
        Try
            ' After a delete, the cursor moves to a neighbouring row near the stored position.
            SelectNextOrPreviousRow(ugPalletListings, m_intIndex)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - ugPalletListings_AfterRowsDeleted")
        End Try
    End Sub
#End Region

End Class
