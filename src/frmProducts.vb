''' <summary>
''' Shows products in a grid bound to a DataTable from clsDbtblProduct, with text boxes and a check
''' box bound to the same table that show the current row. LoadGrid fetches the table again and
''' rebinds everything, and the add and delete buttons call clsDbtblProduct before reloading. Edits
''' made through the grid or the bound controls raise RowChanged on the table, and the handler
''' writes the row back with Update.
''' </summary>
Public Class frmProducts

    ''' <summary>
    ''' WithEvents, so each table LoadGrid assigns gets the RowChanged handler that saves edits.
    ''' </summary>
    Private WithEvents m_dtProducts As DataTable

    Private Sub frmProducts_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            LoadGrid()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - frmProducts_Load")
        End Try

    End Sub

    Private Sub LoadGrid()

        ' Every reload replaces the table, so the grid, record selector and bound controls are all
        ' pointed at the new one below.
        m_dtProducts = clsDbtblProduct.GetDataTable()

        ugProducts.DataSource = m_dtProducts
        grsRecordSelector.SetGrid(ugProducts)

        BindTextBox(txtProductID, m_dtProducts, "ProductID", False)
        BindTextBox(txtProduct, m_dtProducts, "ProductDescription", False)
        BindCheckBox(chkFrozen, m_dtProducts, "ProductFrozen", False)

        ' Moving to the first row makes the bound controls show that product straight after each
        ' load.
        ugProducts.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid, False, False)

    End Sub

    Private Sub ResetFields()

        ' Bindings are cleared before blanking each control, so the blank values are not pushed
        ' into the row the controls were showing.
        ClearBindings(txtProductID)
        txtProductID.Text = ""
        ClearBindings(txtProduct)
        txtProduct.Text = ""
        ClearBindings(chkFrozen)
        chkFrozen.Checked = False

    End Sub

    ''' <summary>
    ''' The column keys below must match the table's column names, because an unknown key makes the
    ''' lookup throw.
    ''' </summary>
    Private Sub ugProducts_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugProducts.InitializeLayout

        ugProducts.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        ugProducts.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        ugProducts.DisplayLayout.Override.CellAppearance.BackColor = Color.White
        ugProducts.DisplayLayout.Override.ActiveCellAppearance.Reset()
        ugProducts.DisplayLayout.Override.ActiveRowAppearance.Reset()
        ugProducts.DisplayLayout.Bands(0).Columns("ProductID").Header.Caption = "ID"
        ugProducts.DisplayLayout.Bands(0).Columns("ProductDescription").Header.Caption = "Description"
        ugProducts.DisplayLayout.Bands(0).Columns("ProductFrozen").Header.Caption = "Frozen"
        ugProducts.DisplayLayout.Bands(0).Columns("SSMA_TimeStamp").Hidden = True
        ugProducts.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnAddRecord_Click(sender As Object, e As EventArgs) Handles btnAddRecord.Click

        Try

            ' Adding takes two clicks when a record is shown: the first only clears the fields,
            ' and the second, with the ID box empty, inserts a row if the description is not
            ' blank.
            If String.IsNullOrWhiteSpace(txtProductID.Text) Then

                If Not String.IsNullOrWhiteSpace(txtProduct.Text) Then

                    clsDbtblProduct.Insert(txtProduct.Text, chkFrozen.Checked)

                    LoadGrid()

                    ' The reloaded grid then selects its last row.
                    ugProducts.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid, False, False)

                Else

                    MsgBox("Invalid feilds!", MsgBoxStyle.Critical, "Alert")
                End If


            Else

                ResetFields()
            End If

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - btnAddRecord_Click")
        End Try

    End Sub

    Private Sub btnDeleteRecord_Click(sender As Object, e As EventArgs) Handles btnDeleteRecord.Click

        Try

            If Not String.IsNullOrWhiteSpace(txtProductID.Text) Then

                If MsgBox("Are you sure you want to delete?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then

                    ' A non-numeric ID makes CInt throw, and the Catch below shows that message
                    ' instead of deleting.
                    clsDbtblProduct.Delete(CInt(txtProductID.Text))

                    LoadGrid()

                    ugProducts.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid, False, False)

                End If


            End If

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error - btnDeleteRecord_Click")
        End Try
    End Sub

    Private Sub m_dtProducts_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_dtProducts.RowChanged
        ' AcceptChanges raises RowChanged again with Commit, so skipping Commit stops the handler
        ' from calling itself.
        If e.Action <> DataRowAction.Commit Then
            ' The ID box is editable, so the record is found by the ID it was loaded with.
            clsDbtblProduct.Update(CInt(e.Row("ProductID", DataRowVersion.Original)), CStr(e.Row("ProductDescription")), If(e.Row.IsNull("ProductFrozen"), CType(Nothing, Boolean?), CBool(e.Row("ProductFrozen"))))
            ' Accepting makes the saved values the new Original version, so the next edit looks
            ' the row up by the ID just written.
            e.Row.AcceptChanges()
        End If
    End Sub

End Class
