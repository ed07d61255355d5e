Public Class frmStockSheetBinSubform
    ''' <summary>
    ''' Set before the control loads; the grid reads this only once, on Load.
    ''' </summary>
    Public Property DataSource As DataSet = New DataSet

    Private Sub frmStockSheetBinSubform_Load(sender As Object, e As EventArgs) Handles Me.Load
        dgGrid.DataSource = DataSource
        dgGrid.Invalidate()
    End Sub

End Class
