''' <summary>
''' Binds dgGrid to the DataSet placed in DataSource before the form loads, showing its first table
''' when one exists; with no tables, DataMember stays unset.
''' </summary>
Public Class frmStockSheetBinDetailsSubform
    Public Property DataSource As DataSet = New DataSet

    Private Sub frmStockSheetBinDetailsSubform_Load(sender As Object, e As EventArgs) Handles Me.Load
        dgGrid.DataSource = DataSource
        If DataSource IsNot Nothing AndAlso DataSource.Tables.Count > 0 Then
            dgGrid.DataMember = DataSource.Tables(0).TableName
        End If
        dgGrid.Invalidate()
    End Sub

End Class
