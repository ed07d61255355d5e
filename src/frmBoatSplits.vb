' The form shows boat split records in an editable grid and saves each row change to the database
' as soon as it is made. SetGrid reloads the split table and the boat list, binds them to the grid
' and to a dropdown for the boat column, and sets captions, defaults and column order. Grid edits
' raise RowChanged or RowDeleted on the bound table, and both route to SaveBoatSplitRow. It picks
' insert, delete or update from the row state, then calls AcceptChanges so the row counts as
' saved. Load and Refresh both rebuild the grid, and Delete All calls the database delete before
' rebuilding it.
Imports Infragistics.Win.UltraWinGrid

Public Class frmBoatSplits
    ''' <summary>
    ''' Declared WithEvents so the RowChanged and RowDeleted handlers below get this table's events.
    ''' SetGrid assigns a new table on every call, and WithEvents moves the handlers to the new
    ''' instance.
    ''' </summary>
    Private WithEvents m_dtBoatSplits As New clsDbtblBoatSplits.clsDttblBoatSplits

    Private m_dtBoats As New System.Data.DataTable
    ''' <summary>
    ''' One combo is kept for the form's life, and each SetGrid call only replaces its data source.
    ''' </summary>
    Private m_ucBoatsCombo As New Infragistics.Win.UltraWinGrid.UltraCombo

    Private Sub SetGrid()
        ' Reloading replaces the table, so the grid shows what the database returns. Rows edited
        ' before this were already saved by the row event handlers.
        m_dtBoatSplits = clsDbtblBoatSplits.GetDataTable()
        m_dtBoatSplits.TableName = "tblBoatSplits"

        m_dtBoats = clsDbGeneral.GetDataTable(CStr(qryBoats))

        m_ucBoatsCombo.DataSource = m_dtBoats
        m_ucBoatsCombo.ValueMember = "ID"
        ' Both the value and the display member are ID, so the boat cell shows the raw boat ID and
        ' not a name.
        m_ucBoatsCombo.DisplayMember = "ID"

        ugBoatSplits.DataSource = m_dtBoatSplits
        ugBoatSplits.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical

        ugBoatSplits.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.None)
        ugBoatSplits.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        ugBoatSplits.DisplayLayout.Override.CellAppearance.BackColor = Color.White
        ugBoatSplits.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugBoatSplits.DisplayLayout.Override.ActiveRowAppearance.Reset()

        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldBoatSplitID").Hidden = True

        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldGraderBin").Header.Caption = "Grader Bin"
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldBoatID").Header.Caption = "Boat"
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldWeight").Header.Caption = "Weight"
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldCount").Header.Caption = "Count"

        ' Grader bin defaults to the string "0", while the other three columns default to numbers.
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldGraderBin").DefaultCellValue = "0"
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldBoatID").DefaultCellValue = 0
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldWeight").DefaultCellValue = 0.0
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldCount").DefaultCellValue = 0


        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldGraderBin").Header.VisiblePosition = 0
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldBoatID").Header.VisiblePosition = 1
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldWeight").Header.VisiblePosition = 2
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldCount").Header.VisiblePosition = 3


        ' Setting ValueList turns the boat cell into a dropdown of the IDs loaded from qryBoats.
        ugBoatSplits.DisplayLayout.Bands(0).Columns("fldBoatID").ValueList = m_ucBoatsCombo

    End Sub

    Private Sub ugBoatSplits_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) _
        Handles ugBoatSplits.InitializeRow
        ' A new row gets a fresh Guid key here if it has none. The insert then has a key to send,
        ' and a later delete can find the row by its original value.
        If e.Row.IsAddRow Then
            If TypeOf e.Row.Cells("fldBoatSplitID").Value Is DBNull Then
                e.Row.Cells("fldBoatSplitID").Value = Guid.NewGuid()
            End If
        End If
    End Sub

    Private Sub frmBoatSplits_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            SetGrid()
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical,
                   "frmBoatSplits.frmBoatSplits_Load")
        End Try
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Try
            SetGrid()
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical,
                   "frmBoatSplits.frmBoatSplits_Load")
        End Try
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnDeleteCurrent_Click(sender As Object, e As EventArgs) Handles btnDeleteCurrent.Click
        Try
            ' Removing the selected rows from the bound table raises RowDeleted for each one, and
            ' that handler writes the delete to the database.
            ugBoatSplits.DeleteSelectedRows()
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical,
                   "frmBoatSplits.btnDeleteCurrent_Click")
        End Try

    End Sub

    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click
        Try
            ' Delete is called here with no key, unlike the per-row delete below. SetGrid then
            ' reloads so the grid matches what the database holds afterwards.
            clsDbtblBoatSplits.Delete()
            SetGrid()
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical,
                   "frmBoatSplits.btnDeleteAll_Click")
        End Try

    End Sub

    Private Sub m_dtBoatSplits_RowDeleted(sender As Object, e As System.Data.DataRowChangeEventArgs) _
        Handles m_dtBoatSplits.RowDeleted
        Try
            ' AcceptChanges inside SaveBoatSplitRow raises row events with the Commit action.
            ' Skipping those keeps a row that was just saved from being saved a second time.
            If Not e.Action = DataRowAction.Commit Then
                SaveBoatSplitRow(e.Row)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtBinListing_RowDeleted")
        End Try
    End Sub

    Private Sub m_dtBoatSplits_RowChanged(sender As Object, e As System.Data.DataRowChangeEventArgs) _
        Handles m_dtBoatSplits.RowChanged
        Try
            If Not e.Action = DataRowAction.Commit Then
                SaveBoatSplitRow(e.Row)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - m_dtBinListing_RowChanged")
        End Try
    End Sub

    ' it is the responsibility of the OnRowChanged routine to save
    ' the entire row, not just the cell that was updated
    Private Sub SaveBoatSplitRow(ByVal drRow As clsDbtblBoatSplits.clsDrtblBoatSplits)
        ' A Static local keeps its value between calls. It blocks re-entry while a save is
        ' running, because AcceptChanges can raise further row events.
        Static blnUpdating As Boolean = False

        If Not blnUpdating Then
            blnUpdating = True
            Try
                Select Case drRow.RowState
                    Case DataRowState.Added
                        ' call insert procedure
                        clsDbtblBoatSplits.Insert(drRow.Item("fldBoatSplitID"),
                                                  drRow.Item("fldBoatID"),
                                                  drRow.Item("fldGraderBin"),
                                                  drRow.Item("fldWeight"),
                                                  drRow.Item("fldCount"))
                        ' AcceptChanges sets the row to Unchanged, so its next edit shows up as
                        ' Modified. If the insert throws, this line is skipped, the row stays
                        ' Added, and the caller shows the error.
                        drRow.AcceptChanges()
                    Case DataRowState.Deleted
                        ' call delete procedure
                        clsDbtblBoatSplits.Delete(DirectCast(drRow.Item("fldBoatSplitID", DataRowVersion.Original), Guid))
                        drRow.AcceptChanges()
                    Case DataRowState.Modified
                        ' call update procedure
                        clsDbtblBoatSplits.Update(drRow)
                        drRow.AcceptChanges()
                End Select
            Finally
                ' The flag is reset even when a database call throws. Without this reset, every
                ' later save would be skipped with no message.
                blnUpdating = False
            End Try
        End If
    End Sub

End Class
