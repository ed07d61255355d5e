''' <summary>
''' The update check of frmMain: updater.ini beside the program names the manifest, whose highest
''' Version is compared with the program's own.
''' </summary>
Public Class UpdateCheckTests
    Implements IDisposable

    Private ReadOnly m_strIni As String = Path.Combine(Path.GetDirectoryName(GetType(AdvancedInstallerUpdate).Assembly.Location), "updater.ini")
    Private ReadOnly m_strManifest As String = Path.Combine(Path.GetTempPath(), "sms-update-" & Guid.NewGuid().ToString("N") & ".txt")

    <Fact>
    Public Sub LatestVersionIsTheHighestOfTheManifest()
        File.WriteAllText(m_strManifest, "[Update 1]" & vbCrLf & "Version = 15.1.3" & vbCrLf & "[Update 2]" & vbCrLf & "Version = 15.2.0" & vbCrLf)
        File.WriteAllText(m_strIni, "[Other]" & vbCrLf & "URL=file:///nowhere" & vbCrLf & "[General]" & vbCrLf & "URL=" & New Uri(m_strManifest).AbsoluteUri & vbCrLf)

        Dim latest As Version = AdvancedInstallerUpdate.GetLatestUpdateVersion()

        Assert.Equal(New Version(15, 2, 0), latest)
        Assert.True(AppSettings.FullVersion < latest)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(m_strIni)
        File.Delete(m_strManifest)
    End Sub
End Class
