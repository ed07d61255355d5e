Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmSheets
    Inherits System.Windows.Forms.Form

    Private Sub ugSheetBinDetailsSubForm_BeforeRowUpdate(sender As Object, e As CancelableRowEventArgs) Handles ugSheetBinDetailsSubForm.BeforeRowUpdate

        ' Code to check if the item is already in the list
        For Each r As DataRow In m_dtSheetBinDetailsSubForm.Rows
            If r.RowState = DataRowState.Deleted Then Continue For
            ' Equals compares the boxed values, so a second row with no boat (DBNull) also counts
            ' as a repeat.
            If Equals(r.Item("BinDetailsBoatID"), e.Row.Cells("BinDetailsBoatID").Value) Then
                ' Is the data that the user is entering already in the row ?
                If Not Object.ReferenceEquals(CType(e.Row.ListObject, DataRowView).Row, r) Then
                    MessageBox.Show(Me, "Sorry, that boat is already in the list.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.Cancel = True
                End If
            End If
        Next
    End Sub

    ' Prevent items being added not already in the drop down list
    Private Sub m_ucCombo_ItemNotInList(sender As Object, e As Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs) Handles m_ucDestinationIDCombo.ItemNotInList, m_ucBinDetailsBoatIDCombo.ItemNotInList, m_ucBinFishSpeciesIDCombo.ItemNotInList, m_ucBinProductIDCombo.ItemNotInList, m_ucBinBoatIDCombo.ItemNotInList

        MsgBox("Item is not in list!", MsgBoxStyle.Critical, "Items")
        ' Focus stays in the combo until a listed item is chosen.
        e.RetainFocus = True
    End Sub

#Region "Grid functions"

#Region "Bin Grid"

#Region "Bin Grid Save Records"
#End Region

#End Region

#End Region

#Region "Go Back To Previous Column - Bin grid"

    Private Sub ugSheetBinSubForm_LostFocus(sender As Object, e As EventArgs) Handles ugSheetBinSubForm.LostFocus
        ' Commits any pending cell edit to the data source when focus leaves the grid.
        ugSheetBinSubForm.UpdateData()
    End Sub

#End Region

#Region "Delete current row - Bin grid "

    Private Sub ugSheetBinSubForm_AfterRowsDeleted(sender As Object, e As EventArgs) Handles ugSheetBinSubForm.AfterRowsDeleted
        ' This uses the position recorded before deletion, because the deleted rows are gone by
        ' now.
        mdlSeafoodManagementSystem.SelectNextOrPreviousRow(ugSheetBinSubForm, BinVisibleRowIndex)
    End Sub

    Private Sub ugSheetBinSubForm_BeforeRowsDeleted(sender As Object, e As BeforeRowsDeletedEventArgs) Handles ugSheetBinSubForm.BeforeRowsDeleted

        ' Select next column and row when deleting record
        SelectBinRowColumn()

    End Sub

#End Region

#Region "Enter events"

    Private Sub ugSheetBinSubForm_Enter(sender As Object, e As EventArgs) Handles ugSheetBinSubForm.Enter
        ' Pending edits are committed before the row and column position is recorded.
        ugSheetBinSubForm.UpdateData()

        ' When deleting row in Bin grid, need to keep track of which row and column
        ' to position after deleting
        SelectBinRowColumn()

    End Sub

#End Region

End Class
