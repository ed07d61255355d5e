' Fills the splash labels when the form loads: the product name in upper case, the version, fixed
' licence text and the machine name. Any error is shown in a message box, and the form still
' loads.
Option Explicit On

Public Class frmSplash


    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Me.lblProduct.Text = Application.ProductName.ToUpper
            Me.lblCompanyProduct.Text = "Valtatia"
            Me.lblCompany.Text = "Valtatia"
            Me.lblVersion.Text = "Version " & AppSettings.Version
            Me.lblWarning.Text = "This program is protected by international copyright laws. Do not make an illegal copies of this program."
            Me.lblPlatform.Text = "Windows 10 - " & System.Environment.MachineName
            Me.lblLicenseTo.Text = "NORTHWIND MARINE FOODS"

            Me.Invalidate()
            Me.Refresh()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' The tick handler is empty, so the timer changes nothing on the form.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
    End Sub
End Class
