' Lists bins in a grid with filter combos and weight boxes, lets the user mark bins in tblBin, and
' assigns the marked, unallocated bins to the pallet in PalletID. On load, the three combos are
' filled from lookup queries and preset to their first rows, and then the grid is loaded.
' CreateFilter turns the control values into a SQL condition. Filter stores that condition in
' m_strFilter, which SetForm passes to GetPalletBins on every reload, while Select All builds a
' fresh one to set BinMark. Add Selected writes PalletID to the marked bins, clears all marks,
' updates the pallet species, refreshes the calling pallet form and closes.
Imports Infragistics.Win.UltraWinGrid

Public Class frmPalletBins

#Region "Class Variables"

    ''' <summary>
    ''' Target pallet for Add Selected, set by the caller after construction; it stays 0 if never
    ''' set.
    ''' </summary>
    Public Property PalletID() As Long

    ''' <summary>
    ''' Calling pallet form, refreshed after bins are added; it may be Nothing, which is checked
    ''' before use.
    ''' </summary>
    Private m_frmPalletNew As frmPalletNew
    ''' <summary>
    ''' Last condition applied with Filter, without a leading AND; an empty string means no
    ''' condition, and every SetForm call reuses it.
    ''' </summary>
    Private m_strFilter As String = ""
    ''' <summary>
    ''' Lookup tables bound to the three filter combos, kept so the combos stay bound for the life
    ''' of the form.
    ''' </summary>
    Private m_dtProductFilter As DataTable
    Private m_dtDestinationsFilter As DataTable
    Private m_dtSpeciesFilter As DataTable
    Private m_dtPalletBins As DataTable

#End Region

#Region "Class Constructors"

    ''' <summary>
    ''' Receives the pallet form to refresh after an add; InitializeComponent must run first so the
    ''' controls exist before anything touches them.
    ''' </summary>
    Public Sub New(ByVal frmPalletNew As frmPalletNew)


        InitializeComponent()

        Me.m_frmPalletNew = frmPalletNew

    End Sub

#End Region

#Region "Form Events"

    Private Sub frmPalletBins_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            ' SetFilters must come first, because CreateFilter reads the combo values it presets.
            SetFilters()

            CreateFilter()

            ' m_strFilter is still empty here, so this first grid load sends no condition to
            ' GetPalletBins.
            SetForm()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")

        End Try

    End Sub

    ''' <summary>
    ''' Both DisplayMember and ValueMember are the ID columns, so each combo shows codes, and the
    ''' ValueChanged handlers put the matching name into a label. Setting Value on a combo raises
    ''' ValueChanged, so each label is filled as soon as a first row is chosen.
    ''' </summary>
    Private Sub SetFilters()
        'Load filters.

        m_dtProductFilter = clsDbGeneral.GetDataTable(mdlSQLQueries.qryProducts)

        m_dtDestinationsFilter = clsDbGeneral.GetDataTable(mdlSQLQueries.qryDestinations)

        m_dtSpeciesFilter = clsDbGeneral.GetDataTable(mdlSQLQueries.qrySpecies)

        ucProducts.DataSource = m_dtProductFilter
        ucProducts.DisplayMember = "ID"
        ucProducts.ValueMember = "ID"

        ' With an empty lookup table the combo keeps no value, so CreateFilter adds no condition
        ' for that field.
        If m_dtProductFilter.Rows.Count > 0 Then

            ucProducts.Value = m_dtProductFilter.Rows(0)("ID")

        End If

        ucDestinations.DataSource = m_dtDestinationsFilter
        ucDestinations.DisplayMember = "DestinationID"
        ucDestinations.ValueMember = "DestinationID"

        If m_dtDestinationsFilter.Rows.Count > 0 Then

            ucDestinations.Value = m_dtDestinationsFilter.Rows(0)("DestinationID")

        End If

        ucSpecies.DataSource = m_dtSpeciesFilter
        ucSpecies.DisplayMember = "FishSpeciesID"
        ucSpecies.ValueMember = "FishSpeciesID"

        If m_dtSpeciesFilter.Rows.Count > 0 Then

            ucSpecies.Value = m_dtSpeciesFilter.Rows(0)("FishSpeciesID")

        End If

    End Sub

    Private Sub SetForm()

        ' A non-empty condition is passed with a leading "AND ", and an empty one is passed as an
        ' empty string. The grid is rebuilt from the result on every call.
        m_dtPalletBins = clsDbtblPallets.GetPalletBins(IIf(String.IsNullOrWhiteSpace(m_strFilter), "", "AND " & m_strFilter))

        ' LoadOnDemand makes the grid create row objects only as rows come into view, which keeps
        ' large bin lists quick to bind.
        ugBins.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.LoadOnDemand

        ugBins.DataSource = m_dtPalletBins

        'Create the Record Selector.
        grsRecordSelector.SetGrid(ugBins)

    End Sub

    ''' <summary>
    ''' Builds conditions in the order species, product, destination, minimum weight, maximum
    ''' weight. The Add flag puts " AND " only between conditions. For example, product 12 with a
    ''' minimum weight of "1.5" gives [BinProductID]= '12' AND [BinGradeMinWeight]&gt;= 1.5. If an
    ''' error occurs, the part built so far is returned after the message.
    ''' </summary>
    Private Function CreateFilter() As String
        'This sub routine is used to apply filter
        Dim strFilter As String = ""
        Try
            Dim Add As Boolean = False

            Add = False

            '-------------------------------------------------------------
            '----- Add the filter details into the WHERE statment
            '-------------------------------------------------------------

            ' A cleared combo holds no value (Nothing), which adds no condition either.
            If Not IsDBNull(ucSpecies.Value) And Not IsNull(ucSpecies.Value) Then

                If Add = True Then strFilter = strFilter & " AND "

                ' Single quotes in the value are doubled, so O'X becomes 'O''X' inside the SQL
                ' string literal.
                strFilter = strFilter & "[BinFishSpeciesID]= '" & Replace(CStr(ucSpecies.Value), "'", "''") & "'"
                Add = True
            End If


            If Not IsDBNull(ucProducts.Value) And Not IsNull(ucProducts.Value) Then

                If Add = True Then strFilter = strFilter & " AND "

                strFilter = strFilter & "[BinProductID]= '" & Replace(CStr(ucProducts.Value), "'", "''") & "'"

                Add = True
            End If

            If Not IsDBNull(ucDestinations.Value) And Not IsNull(ucDestinations.Value) Then

                If Add = True Then strFilter = strFilter & " AND "

                strFilter = strFilter & "[BinDestinationID]= '" & Replace(CStr(ucDestinations.Value), "'", "''") & "'"

                Add = True
            End If

            ' An empty or non-numeric text box fails IsNumeric and adds no condition.
            If IsNumeric(txtMinWeight.Text) Then

                If Add = True Then strFilter = strFilter & " AND "

                ' CDbl reads the text in the current culture, and the invariant culture then
                ' writes it with a dot, so "1,5" typed under a comma-decimal culture becomes 1.5
                ' in the SQL.
                strFilter = strFilter & "[BinGradeMinWeight]>= " & CDbl(txtMinWeight.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)

                Add = True
            End If

            If IsNumeric(txtMaxWeight.Text) Then

                If Add = True Then strFilter = strFilter & " AND "

                strFilter = strFilter & "[BinGradeMaxWeight]<= " & CDbl(txtMaxWeight.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)

                Add = True
            End If

        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletBins.CreateFilter")

        End Try

        Return strFilter

    End Function

    ''' <summary>
    ''' The title is drawn straight onto pbTitle on every form paint, so it reappears after each
    ''' repaint. Using disposes the Graphics and Font each time.
    ''' </summary>
    Private Sub frmPalletBins_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'This sub routine is used to draw with paint type text

        Using FormGraph As Graphics = pbTitle.CreateGraphics, TitleFont As New Font("Arial", 20, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)

            'Create a Paint type header on the form
            CreateShadowText(FormGraph, TitleFont, "UnAlocated Bins Form", Brushes.White, pbTitle.Width / 2, 10)
        End Using

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnAddSelectedToPallet_Click(sender As System.Object, e As System.EventArgs) Handles btnAddSelectedToPallet.Click

        Try

            ' Bins are picked by BinMark, so this must run before the marks are cleared on the
            ' next line. PalletID defaults to 0 if the caller never sets it.
            ' Only unallocated bins are taken: the stock reports leave BinMark set on the bins of
            ' the selected pallets, and Select All marks every bin that meets the filter.
            RunSql("UPDATE tblBin SET tblBin.BinPalletID = " & Me.PalletID & " WHERE tblBin.BinMark = 1 AND (tblBin.BinPalletID = 0 OR tblBin.BinPalletID IS NULL);")
            ' Clears BinMark on every row of tblBin, including marked bins that were already on a
            ' pallet and were not taken.
            RunSql("UPDATE tblBin SET tblBin.BinMark = 0;")

            ' Runs after the assignment so CheckPalletSpecies sees the newly added bins. CInt
            ' raises an overflow error for a PalletID above 2,147,483,647, and the catch below
            ' reports it. qrySetFishSpecies puts the value into the SQL as given, so the list is
            ' quoted here.
            RunSql(qrySetFishSpecies(CInt(Me.PalletID), "'" & CheckPalletSpecies(Me.PalletID) & "'"))

            'Update the pallet form.
            If Not m_frmPalletNew Is Nothing Then

                ' Lets the pallet form reload and show its new bins before this form closes.
                m_frmPalletNew.SetForm()

            End If

            SetForm()

            Me.Close()

        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletBins.cmdAddSelectedToPallet_Click")

        End Try

    End Sub

    ''' <summary>
    ''' Shows the DestinationName of the chosen destination in its label; the species and product
    ''' handlers below do the same with their own columns.
    ''' </summary>
    Private Sub ucDestination_ValueChanged(sender As System.Object, e As System.EventArgs) Handles ucDestinations.ValueChanged

        Try

            SetComboLabel(ucDestinations, lblDestination, "DestinationName")

        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletBins.ucDestination_ValueChanged")

        End Try

    End Sub

    Private Sub ucSpecies_ValueChanged(sender As System.Object, e As System.EventArgs) Handles ucSpecies.ValueChanged

        Try

            SetComboLabel(ucSpecies, lblishSpecies, "FishSpeciesName")

        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletBins.ucSpecies_ValueChanged")

        End Try

    End Sub

    Private Sub ucProducts_ValueChanged(sender As System.Object, e As System.EventArgs) Handles ucProducts.ValueChanged

        Try

            SetComboLabel(ucProducts, lblProduct, "Product")

        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletBins.ucDestination_ValueChanged")

        End Try

    End Sub

    Private Sub btnSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectAll.Click
        'Select all bins that meet the current filter.

        Try

            Dim Filter As String = CreateFilter()

            ' Builds the condition from the current control values, which may differ from
            ' m_strFilter if Filter was not pressed since the last change.
            ' With no condition at all every bin is marked; Add Selected takes only the
            ' unallocated ones.
            RunSql("UPDATE tblBin SET tblBin.BinMark = 1" & IIf(Filter = "", "", " WHERE (" & Filter & ")") & ";")

            ' Reloads the grid with m_strFilter, not with the condition just used to mark bins.
            SetForm()

        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletBins.cmdSelectAll_Click")

        End Try

    End Sub

    Private Sub btnFilter_Click(sender As System.Object, e As System.EventArgs) Handles btnFilter.Click

        Try

            ' Storing the condition here means that later Select All, Clear All and Add Selected
            ' reloads keep the same grid view.
            m_strFilter = CreateFilter()

            SetForm()

        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletBins.cmdFilter_Click")

        End Try

    End Sub

    Private Sub btnClearAll_Click(sender As System.Object, e As System.EventArgs) Handles btnClearAll.Click
        'Unmark ALL bins.

        Try

            ' Unmarks every bin in tblBin, not only those shown under the current filter.
            RunSql("UPDATE tblBin SET tblBin.BinMark = 0;")

            SetForm()

        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletBins.cmdClearAll_Click")

        End Try

    End Sub

    Private Sub btnClearFilter_Click(sender As System.Object, e As System.EventArgs) Handles btnClearFilter.Click
        'Clear filters.

        Try

            ' Setting each combo raises its ValueChanged handler, which updates the matching
            ' label.
            ucDestinations.Value = ""
            ucProducts.Value = ""
            ucSpecies.Value = ""

            txtMaxWeight.Text = ""
            txtMinWeight.Text = ""

            ' The stored condition is cleared directly instead of through CreateFilter, so the
            ' reload below applies no condition.
            m_strFilter = ""

            SetForm()

        Catch ex As Exception

            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmPalletBins.cmdClearFilter_Click")

        End Try

    End Sub

    ''' <summary>
    ''' Runs when the grid binds its data. It sets captions, order and visibility for the bin
    ''' columns by name from the GetPalletBins result.
    ''' </summary>
    Private Sub ugBins_InitializeLayout(sender As System.Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugBins.InitializeLayout

        ugBins.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical

        ' ResizeAllColumns stretches the columns to fill the grid width.
        ugBins.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns

        ugBins.DisplayLayout.Override.CellAppearance.BackColor = Color.White

        ' Resetting the active cell and row appearance makes the active row look like the other
        ' white cells.
        ugBins.DisplayLayout.Override.ActiveCellAppearance.Reset()

        ugBins.DisplayLayout.Override.ActiveRowAppearance.Reset()

        'Set column captions here.

        ugBins.DisplayLayout.Bands(0).Columns("BoxSerialNo").Header.Caption = "Serial"

        ugBins.DisplayLayout.Bands(0).Columns("BinDate").Header.Caption = "Date"

        ugBins.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.Caption = "Destination"

        ugBins.DisplayLayout.Bands(0).Columns("BinBoatID").Header.Caption = "Boat"

        ugBins.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").Header.Caption = "Species"

        ugBins.DisplayLayout.Bands(0).Columns("BinProductID").Header.Caption = "Product"

        ugBins.DisplayLayout.Bands(0).Columns("BinTotalWeight").Header.Caption = "Weight"

        ugBins.DisplayLayout.Bands(0).Columns("BinTotalCount").Header.Caption = "Count"

        ugBins.DisplayLayout.Bands(0).Columns("BinAccurateWeight").Header.Caption = "A. Weight"

        ugBins.DisplayLayout.Bands(0).Columns("BinMix").Header.Caption = "Mix"

        ugBins.DisplayLayout.Bands(0).Columns("BinSplit").Header.Caption = "Split"

        ugBins.DisplayLayout.Bands(0).Columns("BinGradeMinWeight").Header.Caption = "Min Weight"

        ugBins.DisplayLayout.Bands(0).Columns("BinGradeMaxWeight").Header.Caption = "Max Weight"

        'Set the column order here.

        ugBins.DisplayLayout.Bands(0).Columns("BoxSerialNo").Header.VisiblePosition = 1

        ugBins.DisplayLayout.Bands(0).Columns("BinDate").Header.VisiblePosition = 2

        ugBins.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.VisiblePosition = 3

        ugBins.DisplayLayout.Bands(0).Columns("BinBoatID").Header.VisiblePosition = 4

        ugBins.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").Header.VisiblePosition = 5

        ugBins.DisplayLayout.Bands(0).Columns("BinProductID").Header.VisiblePosition = 6

        ugBins.DisplayLayout.Bands(0).Columns("BinTotalWeight").Header.VisiblePosition = 7

        ugBins.DisplayLayout.Bands(0).Columns("BinTotalCount").Header.VisiblePosition = 8

        ugBins.DisplayLayout.Bands(0).Columns("BinAccurateWeight").Header.VisiblePosition = 9

        ugBins.DisplayLayout.Bands(0).Columns("BinMix").Header.VisiblePosition = 10

        ugBins.DisplayLayout.Bands(0).Columns("BinSplit").Header.VisiblePosition = 11

        ugBins.DisplayLayout.Bands(0).Columns("BinGradeMinWeight").Header.VisiblePosition = 12

        ugBins.DisplayLayout.Bands(0).Columns("BinGradeMaxWeight").Header.VisiblePosition = 13

        'Now hidden columns.

        ugBins.DisplayLayout.Bands(0).Columns("BinSheetID").Hidden = True

        ugBins.DisplayLayout.Bands(0).Columns("BinTemperature").Hidden = True

        ugBins.DisplayLayout.Bands(0).Columns("BinPalletID").Hidden = True

        'Now autofit the cols.

        ugBins.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)

    End Sub

#End Region

End Class
