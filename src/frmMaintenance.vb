''' <summary>
''' Its handlers create and show other forms; Memo opens the help document.
''' </summary>
Public Class frmMaintenance

    '============================================================================
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closes only this menu form; the forms it opened with Show have no owner, so they stay
        ' open as separate windows.
        Me.Close()
    End Sub

    '============================================================================
    Private Sub btnPalletSetup_Click(sender As Object, e As EventArgs) Handles btnPalletSetup.Click
        ' Pallet setup is modal: ShowDialog blocks this handler until that form closes. A form
        ' shown that way is not disposed when it closes, so Dispose follows explicitly.
        Dim frmPalletSetup = New frmPalletSetup
        frmPalletSetup.ShowDialog()
        frmPalletSetup.Dispose()
    End Sub

    '============================================================================
    Private Sub btnEmployee_Click(sender As Object, e As EventArgs) Handles btnEmployee.Click
        ' Modeless: Show returns at once, so this menu stays usable. WinForms disposes a modeless
        ' form when it is closed, so there is no Dispose here. Each click opens another instance.
        Dim frmEmployees = New frmEmployees
        frmEmployees.Show()
    End Sub

    '============================================================================
    Private Sub btnProducts_Click(sender As Object, e As EventArgs) Handles btnProducts.Click
        Dim frmProducts = New frmProducts
        frmProducts.Show()
    End Sub

    '============================================================================
    Private Sub btnDestination_Click(sender As Object, e As EventArgs) Handles btnDestination.Click
        Dim frmDestination = New frmDestination
        frmDestination.Show()
    End Sub

    '============================================================================
    Private Sub btnSpecies_Click(sender As Object, e As EventArgs) Handles btnSpecies.Click
        Dim frmFishSpecies = New frmFishSpecie
        frmFishSpecies.Show()
    End Sub

    '============================================================================
    Private Sub btnBoats_Click(sender As Object, e As EventArgs) Handles btnBoats.Click
        Dim frmBoats = New frmBoat
        frmBoats.Show()
    End Sub

    '============================================================================
    Private Sub btnViewPalletStockValue_Click(sender As Object, e As EventArgs) Handles btnViewPalletStockValue.Click
        ' The stock value report is gated: it opens only when the password form returns
        ' DialogResult.Yes. Any other result, including closing it from the title bar, just closes
        ' the password form.
        Using frmPassword = New frmPassword
            If frmPassword.ShowDialog = System.Windows.Forms.DialogResult.Yes Then
                ' ShowDialog has already returned by this point. On both branches the password
                ' form is closed here and then disposed at End Using.
                frmPassword.Close()
                Dim frmStockValueReport = New frmStockValueReport()
                ' Uses the same modal show-then-Dispose pattern as pallet setup.
                frmStockValueReport.ShowDialog()
                frmStockValueReport.Dispose()
            Else
                frmPassword.Close()
            End If
        End Using

    End Sub

    '============================================================================
    Private Sub btnLabel_Click(sender As Object, e As EventArgs) Handles btnLabel.Click
        Dim frmLabelLayout = New frmLabelLayout
        frmLabelLayout.Show()
    End Sub

    '============================================================================
    Private Sub btnSetupandDebuggging_Click(sender As Object, e As EventArgs) Handles btnSetupandDebuggging.Click
        Dim frmDebugging = New frmDebugging
        frmDebugging.Show()
    End Sub

    '============================================================================
    Private Sub btnMemo_Click(sender As Object, e As EventArgs) Handles btnMemo.Click
        Try
            ' Any exception from opening the document is caught and reported in a message box
            ' rather than escaping the click handler.
            OpenWordDocumentNoOle("Pallet.doc")
        Catch ex As Exception
            ' Err.Number and Err.Description are filled from the caught exception, and the box
            ' title names this handler so the failure can be traced.
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmMaintenance.btnMemo_Click")
        End Try
    End Sub

End Class
