Imports Infragistics.Win.UltraWinEditors

''' <summary>
''' The jobs that rest on the Infragistics stand-in outside the grid and the menu: the pallet date
''' editors bound to nullable columns.
''' </summary>
Public Class ControlsTests

    <Fact>
    Public Sub DateEditorBoundToAnEmptyColumnTakesDBNullAndWritesADateBack()
        Dim dtPallet As New DataTable
        dtPallet.Columns.Add("PalletDate", GetType(Date))
        dtPallet.Rows.Add(DBNull.Value)
        Using frm As New Form
            Dim udtPalletDate As New UltraDateTimeEditor With {.MaskInput = "{LOC}dd/mm/yyyy"}
            frm.Controls.Add(udtPalletDate)
            frm.Show()

            BindDateTimeEditor(udtPalletDate, dtPallet, "PalletDate", False)

            Assert.IsType(Of DBNull)(udtPalletDate.Value)
            udtPalletDate.Value = New Date(2024, 3, 5)
            udtPalletDate.DataBindings("Value").WriteValue()
            Assert.Equal(New Date(2024, 3, 5), dtPallet.Rows(0)("PalletDate"))
            frm.Close()
        End Using
    End Sub

End Class
