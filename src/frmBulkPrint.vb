' Creates and prints a chosen number of bin labels from one set of choices: boat, destination,
' product and species, optional min/max weights, bin weight and count, and a label note. On load
' the form fixes the tab order, shows the sheet and pallet read-only, sets a best-before note and
' binds the four lookup tables to their combos. The start button checks the inputs and then loops.
' Each pass gets a pallet number from FindPalletNo, and BulkPrint stores a bin with its details
' and prints its label. The abort button sets a flag that is checked between labels. When the run
' ends, the owning sheets form is refreshed if one was supplied.
Option Explicit On
Imports System.Data.SqlClient
Public Class frmBulkPrint
    Private m_lngSheetID As Long
    Private m_lngPalletID As Long
    Private _SheetsForm As frmSheets
    ''' <summary>
    ''' The setter copies the value into txtSheet so the read-only box always shows the current
    ''' sheet.
    ''' </summary>
    Public Property SheetID As Long
        Get
            Return m_lngSheetID
        End Get

        Set(ByVal value As Long)
            m_lngSheetID = value
            txtSheet.Text = m_lngSheetID
        End Set
    End Property
    ''' <summary>
    ''' The print loop assigns this again before each label, so txtPallet shows the pallet the
    ''' latest bin was written to.
    ''' </summary>
    Public Property PalletID As Long
        Get
            Return m_lngPalletID
        End Get

        Set(ByVal value As Long)
            m_lngPalletID = value
            txtPallet.Text = m_lngPalletID
        End Set
    End Property

    ''' <summary>
    ''' Optional. When set, its SheetSetup is called after every print run, whether it completed or
    ''' was aborted.
    ''' </summary>
    Public Property SheetsForm As frmSheets
        Get
            Return _SheetsForm
        End Get
        Set(ByVal value As frmSheets)
            _SheetsForm = value
        End Set
    End Property

    Private _dtBoats As DataTable
    Private _dtDestinations As DataTable
    Private _dtProducts As DataTable
    Private _dtSpecies As DataTable
    ''' <summary>
    ''' Shared between the start loop and the abort button. The loop clears it at the start of a run
    ''' and tests it after each label.
    ''' </summary>
    Dim blnAbort As Boolean

    Private Property dtBoats As DataTable
        Get
            Return _dtBoats
        End Get
        Set(ByVal value As DataTable)
            _dtBoats = value
        End Set
    End Property

    Private Property dtDestinations As DataTable
        Get
            Return _dtDestinations
        End Get
        Set(ByVal value As DataTable)
            _dtDestinations = value
        End Set
    End Property

    Private Property dtProducts As DataTable
        Get
            Return _dtProducts
        End Get
        Set(ByVal value As DataTable)
            _dtProducts = value
        End Set
    End Property

    Private Property dtSpecies As DataTable
        Get
            Return _dtSpecies
        End Get
        Set(ByVal value As DataTable)
            _dtSpecies = value
        End Set
    End Property

    Private Sub frmBulkPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            Call SetTabOrder()

            ' The setters only write the boxes when the properties are assigned, so Load writes
            ' them again. A sheet that was never set shows 0.
            txtSheet.Text = SheetID
            txtSheet.Enabled = False
            txtPallet.Text = PalletID
            txtPallet.Enabled = False
            chkLabelNote.Enabled = True
            txtLabelNote.Enabled = True
            ' The default note is a best-before date two years after now, formatted
            ' day-month-year.
            txtLabelNote.Text = "BEST BEFORE : " & Format(DateTime.Now.AddYears(2), "dd-MM-yyyy")
            Call DefaultFields()
            Call SetFilters()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' The quantity is reset to "0", which passes the numeric check. Starting with it unchanged
    ''' prints nothing but still reports completion and refreshes the sheets form.
    ''' </summary>
    Private Sub DefaultFields()
        ucBoats.Value = Nothing
        ucDestinations.Value = Nothing
        ucProducts.Value = Nothing
        ucSpecies.Value = Nothing
        txtMin.Text = ""
        txtMax.Text = ""
        txtBinWeight.Text = ""
        txtBinCount.Text = ""
        txtPrintQty.Text = "0"
    End Sub
    Private Sub SetTabOrder()
        ucBoats.TabIndex = 1
        ucDestinations.TabIndex = 2
        ucProducts.TabIndex = 3
        ucSpecies.TabIndex = 4
        txtMin.TabIndex = 5
        txtMax.TabIndex = 6
        txtBinWeight.TabIndex = 7
        txtBinCount.TabIndex = 8
        chkLabelNote.TabIndex = 9
        txtLabelNote.TabIndex = 10
        txtPrintQty.TabIndex = 11
        btnStartPrint.TabIndex = 12
        btnAbortPrint.TabIndex = 13
        btnClose.TabIndex = 14
    End Sub

    ''' <summary>
    ''' Each combo both stores and shows the ID column, sorted ascending. The matching name appears
    ''' through the ValueChanged handlers below.
    ''' </summary>
    Private Sub SetFilters()

        dtBoats = clsDbGeneral.GetDataTable(qryBoats2)
        dtDestinations = clsDbGeneral.GetDataTable(qryDestinations3)
        dtProducts = clsDbGeneral.GetDataTable(qryProducts2)
        dtSpecies = clsDbGeneral.GetDataTable(qrySpecies3)

        dtBoats.DefaultView.Sort = "BoatID ASC"
        ucBoats.DataSource = dtBoats
        ucBoats.ValueMember = "BoatID"
        ucBoats.DisplayMember = "BoatID"

        dtDestinations.DefaultView.Sort = "DestinationID ASC"
        ucDestinations.DataSource = dtDestinations
        ucDestinations.ValueMember = "DestinationID"
        ucDestinations.DisplayMember = "DestinationID"


        dtProducts.DefaultView.Sort = "ProductID ASC"
        ucProducts.DataSource = dtProducts
        ucProducts.ValueMember = "ProductID"
        ucProducts.DisplayMember = "ProductID"


        dtSpecies.DefaultView.Sort = "FishSpeciesID ASC"
        ucSpecies.DataSource = dtSpecies
        ucSpecies.ValueMember = "FishSpeciesID"
        ucSpecies.DisplayMember = "FishSpeciesID"

    End Sub

    ''' <summary>
    ''' All four ValueChanged handlers follow one pattern and differ only in the combo, the label
    ''' and the name column they pass to SetComboLabel.
    ''' </summary>
    Private Sub ucBoats_ValueChanged(sender As Object, e As EventArgs) Handles ucBoats.ValueChanged
        SetComboLabel(ucBoats, lblBoat, "BoatName")
    End Sub

    Private Sub ucDestinations_ValueChanged(sender As Object, e As EventArgs) Handles ucDestinations.ValueChanged
        SetComboLabel(ucDestinations, lblDestination, "DestinationName")
    End Sub

    Private Sub ucProducts_ValueChanged(sender As Object, e As EventArgs) Handles ucProducts.ValueChanged
        SetComboLabel(ucProducts, lblProduct, "ProductDescription")
    End Sub

    Private Sub ucSpecies_ValueChanged(sender As Object, e As EventArgs) Handles ucSpecies.ValueChanged
        SetComboLabel(ucSpecies, lblSpecie, "FishSpeciesCommonName")
    End Sub

    Private Sub chkLabelNote_CheckedChanged(sender As Object, e As EventArgs) Handles chkLabelNote.CheckedChanged
        ' The Checked value is compared directly, so Case True matches a ticked box.
        Select Case chkLabelNote.Checked
            Case True
                txtLabelNote.Enabled = True
                ' Ticking the box again rebuilds the default note and discards any text that was
                ' typed. Unticking it stores an empty note on the bins.
                txtLabelNote.Text = "BEST BEFORE : " & Format(DateTime.Now.AddYears(2), "dd-MM-yyyy")
            Case False
                txtLabelNote.Enabled = False
                txtLabelNote.Text = ""
        End Select
    End Sub

    Private Sub btnStartPrint_Click(sender As Object, e As EventArgs) Handles btnStartPrint.Click
        Try
            ' Uses And rather than AndAlso, so every check is evaluated. IsNumeric accepts
            ' decimals: "2.5" passes, and CInt later rounds it to 2 by banker's rounding.
            If ucDestinations.Value IsNot Nothing And ucSpecies.Value IsNot Nothing And ucProducts.Value IsNot Nothing And ucBoats.Value IsNot Nothing And IsNumeric(txtPrintQty.Text) = True Then



                blnAbort = False

                Dim intPrintQty As Integer
                Dim intQTY As Integer
                Dim sngMax As Single = 0
                Dim sngMin As Single = 0

                ' A blank min or max counts as 0. Text that is not a number throws here, the outer
                ' handler shows the message, and no labels are printed.
                If Not String.IsNullOrWhiteSpace(txtMax.Text) Then
                    sngMax = Convert.ToSingle(txtMax.Text)
                End If
                If Not String.IsNullOrWhiteSpace(txtMin.Text) Then
                    sngMin = Convert.ToSingle(txtMin.Text)
                End If

                lblPrompt.Text = "Printing Labels Please Wait ... "
                Call DelaySeconds(1)

                intPrintQty = CInt(txtPrintQty.Text)
                intQTY = 1
                blnAbort = False

                PalletID = FindPalletNo(ucDestinations.Value, ucSpecies.Value, ucProducts.Value, sngMin, sngMax, False)

                ' A quantity of 3 gives three passes, shown as "1 of 3", "2 of 3" and "3 of 3". A
                ' zero or negative quantity skips the loop.
                Do While intPrintQty > 0 And blnAbort = False
                    ' The total shown is the raw box text, not the converted count.
                    lblPrompt.Text = "Printing Labels " & intQTY & " of " & txtPrintQty.Text & " ..."
                    ' The pallet is looked up again for every label, so each bin takes the number
                    ' returned just before it is stored.
                    PalletID = FindPalletNo(ucDestinations.Value, ucSpecies.Value, ucProducts.Value, sngMin, sngMax, False)
                    ' BulkPrint catches its own errors, so a failed label shows a message box and
                    ' the loop goes on to the next one.
                    Call BulkPrint()
                    Call DelaySeconds(3)
                    intPrintQty = intPrintQty - 1
                    intQTY = intQTY + 1
                    If blnAbort Then Exit Do
                Loop

                If blnAbort = False Then
                    lblPrompt.Text = "Printing Completed. "
                Else
                    lblPrompt.Text = "Printing Aborted ! "
                End If
                Call DelaySeconds(3)
                lblPrompt.Text = ""

                If Not SheetsForm Is Nothing Then
                    SheetsForm.SheetSetup()
                End If




            Else
                MsgBox("Please fill out all fields with valid values!", MsgBoxStyle.Information, "Alert")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads the text boxes on every call. Blank fields leave these Object variables as Nothing,
    ''' and they are passed to the inserts as Nothing, whereas the start handler uses 0.
    ''' </summary>
    Private Sub BulkPrint()
        Dim dt As New DataTable

        Dim lngBinID As Long

        Dim sngMax As Object
        Dim sngMin As Object
        Dim intBinCount As Object
        Dim sngBinWeight As Object


        Try

            If Not String.IsNullOrWhiteSpace(txtMax.Text) Then
                sngMax = Convert.ToSingle(txtMax.Text)
            End If
            If Not String.IsNullOrWhiteSpace(txtMin.Text) Then
                sngMin = Convert.ToSingle(txtMin.Text)
            End If
            If Not String.IsNullOrWhiteSpace(txtBinCount.Text) Then
                intBinCount = Convert.ToInt32(txtBinCount.Text)
            End If
            If Not String.IsNullOrWhiteSpace(txtBinWeight.Text) Then
                sngBinWeight = Convert.ToSingle(txtBinWeight.Text)
            End If


            'INSERT NEW BIN
            lngBinID = clsDbtblBin.Insert(SheetID, Date.Now, Date.Now, ucDestinations.Value, ucBoats.Value, ucSpecies.Value, ucProducts.Value, sngBinWeight,
                                          intBinCount, 0, 0, 0, 0, Nothing, 0, sngMax, sngMin, 0, PalletID, 0, txtLabelNote.Text, "")

            ' The serial is "E" followed by the new bin's ID, so bin 1052 gets "E1052". This is
            ' why the update must follow the insert that returns the ID.
            clsDbtblBin.Update(lngBinID, New SqlParameter("@BoxSerialNo", "E" & lngBinID))

            'INSERT NEW BIN DETAILS
            clsDbtblBinDetails.Insert(lngBinID, ucBoats.Value, ucSpecies.Value, intBinCount, sngBinWeight, Date.Now)

            ' The label data is read back for the stored bin, so the print shows what was saved to
            ' the database.
            PrintMultiLabelGraderReport(GetMultiLabel(clsDbtblBin.GetMultiLabel(lngBinID), True))

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only sets the flag. The label in progress still finishes, and the loop stops at its next
    ''' check.
    ''' </summary>
    Private Sub btnAbortPrint_Click(sender As Object, e As EventArgs) Handles btnAbortPrint.Click
        blnAbort = True
    End Sub

    ''' <summary>
    ''' Selects all the text on entry, so typing a new number replaces the old one instead of adding
    ''' to it.
    ''' </summary>
    Private Sub txtHighlight_Enter(sender As Object, e As EventArgs) Handles txtMax.Enter, txtMin.Enter, txtBinCount.Enter, txtBinWeight.Enter
        CType(sender, TextBox).SelectAll()
    End Sub
End Class
