' Stand-in for Syncfusion.Licensing.SyncfusionLicenseProvider (Syncfusion licence registration), as
' frmLogon calls it with the key from the settings: it takes the key and checks nothing, since the
' stand-in calendar needs no licence.
Namespace Syncfusion.Licensing

    Public NotInheritable Class SyncfusionLicenseProvider

        Private Sub New()
        End Sub

        Public Shared Sub RegisterLicense(ByVal strLicenseKey As String)
        End Sub

    End Class

End Namespace
