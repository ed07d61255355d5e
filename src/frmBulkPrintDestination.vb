''' <summary>
''' Prints one multi-label grader report for each bin that belongs to the sheet in SheetID and to a
''' destination picked from a list. It stops after a quantity the user enters, or when abort is
''' pressed. On load, the destination list is filled and its first entry selected. Each change of
''' destination refills the quantity box with that sheet-and-destination bin count. Starting a print
''' queries the bin IDs, fetches and prints each bin's label data, and updates the prompt with
''' progress. The abort button only sets a flag that the print loop reads before and after each
''' label.
''' </summary>
Public Class frmBulkPrintDestination

    Public Property SheetID As Long

    ''' <summary>
    ''' Rows bound to ucDestinations; SetFilters reads the first row's DestinationID from here.
    ''' </summary>
    Private m_dtDestinations As DataTable
    ''' <summary>
    ''' Cleared at the start of each print run; the loop prints nothing more once it is True.
    ''' </summary>
    Private blnAbort As Boolean

    Private Sub frmBulkPrintDestination_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            txtSheet.Text = SheetID
            ucDestinations.Focus()
            SetFilters()

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmBulkPrintDestination.frmBulkPrintDestination_Load")
        End Try

    End Sub

    Private Sub btnAbortPrint_Click(sender As Object, e As EventArgs) Handles btnAbortPrint.Click

        blnAbort = True

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnStartPrint_Click(sender As Object, e As EventArgs) Handles btnStartPrint.Click

        Try

            Dim dtLabels As New DataTable
            Dim dsLabels As New dstMultiLabel

            Dim intPrintQuantity As Integer
            Dim intPrintCount As Integer

            lblPrompt.Text = "Printing Labels Please Wait ... "
            DelaySeconds(1)

            ' Implicit conversion: empty or non-numeric text throws into the Catch, so nothing
            ' prints. Zero prints nothing but still reports completion.
            intPrintQuantity = txtPrintQty.Text
            intPrintCount = 1
            blnAbort = False

            dtLabels = clsDbGeneral.GetDataTable("SELECT tblBin.BinID FROM tblBin WHERE (((tblBin.BinDestinationID)=" & CLng(ucDestinations.Value) & ") AND ((tblBin.BinSheetID)=" & SheetID & "));")

            ' One label for each bin of the sheet and destination, up to the quantity asked.
            For Each dr In dtLabels.Rows

                ' Example: a quantity of 2 with 5 matching bins prints the first 2 bins, and the
                ' remaining 3 iterations do nothing.
                If intPrintQuantity > 0 And Not blnAbort Then

                    lblPrompt.Text = "Printing Labels " & intPrintCount & " of " & txtPrintQty.Text & " ..."

                    ' The For Each keeps walking the bin list fetched above; reusing dtLabels for
                    ' label data does not change which rows it enumerates.
                    dtLabels = clsDbtblBin.GetMultiLabel(dr("BinID"))

                    PrintMultiLabelGraderReport(mdlReports.GetMultiLabel(dtLabels, False))
                    DelaySeconds(3)
                    intPrintQuantity -= 1
                    intPrintCount += 1

                    ' Leaves the loop right after the current label if abort was pressed while it
                    ' printed.
                    If blnAbort = True Then GoTo ExitPrint

                End If

            Next
ExitPrint:
            If blnAbort = False Then
                lblPrompt.Text = "Printing Completed. "
            Else
                lblPrompt.Text = "Printing Aborted ! "
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmBulkPrintDestination.btnStartPrint_Click")
        End Try

    End Sub

    Private Sub SetFilters()

        m_dtDestinations = clsDbGeneral.GetDataTable(qryDestinations3)

        ucDestinations.DataSource = m_dtDestinations
        ucDestinations.ValueMember = "DestinationID"
        ucDestinations.DisplayMember = "DestinationID"

        ' An empty destination list leaves Value unset.
        If m_dtDestinations.Rows.Count > 0 Then
            ucDestinations.Value = m_dtDestinations.Rows(0).Item("DestinationID")
        End If

    End Sub

    Private Function GetSheetDestinationBinCount(ByVal lngSheetID As Long, ByVal intDestination As Integer) As Integer

        GetSheetDestinationBinCount = 0

        Dim dt As New DataTable

        Try

            ' If the query fails, the message is shown and the function returns the 0 set at the
            ' start.
            dt = clsDbGeneral.GetDataTable("SELECT Count(tblBin.BinID) AS CountOfBinID FROM tblBin WHERE (((tblBin.BinDestinationID)=" & intDestination & ") AND ((tblBin.BinSheetID)=" & lngSheetID & "));")

            If dt.Rows.Count > 0 Then
                GetSheetDestinationBinCount = dt.Rows(0).Item("CountOfBinID")
            Else
                GetSheetDestinationBinCount = 0
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmBulkPrintDestination.GetSheetDestinationBinCount")
        End Try

    End Function

    Private Sub ucDestinations_ValueChanged(sender As Object, e As EventArgs) Handles ucDestinations.ValueChanged

        SetComboLabel(ucDestinations, lblDestination, "DestinationName")
        ' The quantity offered is the number of the sheet's bins for this destination.
        If IsNumeric(ucDestinations.Value) Then
            ' The destination value is converted implicitly to the Integer parameter.
            txtPrintQty.Text = GetSheetDestinationBinCount(SheetID, ucDestinations.Value)
        End If

    End Sub

End Class
