Public Class frmStockSheetBinDetailsSubform
    ''' <summary>
    ''' Set before the control loads; the grid reads this only once, on Load.
    ''' </summary>
    Public Property DataSource As DataSet = New DataSet

    Private Sub frmStockSheetBinDetailsSubform_Load(sender As Object, e As EventArgs) Handles Me.Load
        dgGrid.DataSource = DataSource
        dgGrid.Invalidate()
    End Sub

End Class
