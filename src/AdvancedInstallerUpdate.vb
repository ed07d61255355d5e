' Finds and launches application updates through an updater executable and its ini file, both
' expected beside the running assembly. GetLatestUpdateVersion reads the URL entry from the ini's
' [General] section, downloads the manifest text at that URL, and returns the highest Version
' value found in it. Any failure yields an empty Version (0.0). PerformUpdate starts the updater
' with /checknow and does not wait for it to finish. No state is kept between calls, so each check
' reads the ini again and downloads the manifest again.
Imports System.Net
Imports System.IO
Imports System.Reflection

Public Class AdvancedInstallerUpdate

    Const UPDATER_EXE As String = "updater.exe"
    Const UPDATER_INI As String = "updater.ini"

    ''' <summary>
    ''' A result of 0.0 covers three cases: no ini or URL, a failed download, or a malformed Version
    ''' line in the manifest, because the bare Catch swallows every exception.
    ''' </summary>
    Public Shared Function GetLatestUpdateVersion() As Version
        Try
            Dim strLatestUpdateManifestUrl As String = GetUpdateManifestUrl()
            If strLatestUpdateManifestUrl IsNot Nothing Then
                Return GetLatestVersionFromManifest(DownloadFile(strLatestUpdateManifestUrl))
            Else
                Return New Version()
            End If
        Catch
            Return New Version()
        End Try
    End Function

    Public Shared Sub PerformUpdate()
        ' Close only releases this process's handle to the updater, and the updater keeps running.
        ' An exception from Process.Start, such as a missing updater.exe, is not caught here.
        System.Diagnostics.Process.Start(GetUpdaterExePath(), "/checknow").Close()
    End Sub

    Private Shared Function GetUpdaterExePath() As String
        Return Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), UPDATER_EXE)
    End Function

    Private Shared Function GetUpdaterIniPath() As String
        Return Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), UPDATER_INI)
    End Function

    ''' <summary>
    ''' Lines are compared untrimmed, so a padded header or a key written as "URL " does not match.
    ''' The first URL line inside [General] wins, and only its first '=' splits the line, so
    ''' "URL=a=b" returns "a=b".
    ''' </summary>
    Private Shared Function GetUpdateManifestUrl() As String
        Dim strIniPath As String = GetUpdaterIniPath()
        If File.Exists(strIniPath) Then
            Dim strIniContent As String = File.ReadAllText(strIniPath)
            Dim bInUpdateSection As Boolean
            Using sr As New StringReader(strIniContent)
                Dim strLine As String
                Dim parts() As String
                Do
                    strLine = sr.ReadLine()
                    If strLine Is Nothing Then Exit Do
                    If strLine.Equals("[General]", StringComparison.OrdinalIgnoreCase) Then
                        bInUpdateSection = True
                    ElseIf strLine.StartsWith("[") Then
                        bInUpdateSection = False
                    ElseIf bInUpdateSection AndAlso strLine.Length > 0 Then
                        If strLine.Contains("=") Then
                            parts = strLine.Split(New Char() {"="c}, 2)
                            If parts(0).Equals("URL", StringComparison.OrdinalIgnoreCase) Then Return parts(1)
                        End If
                    End If
                Loop
            End Using
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Section headers are skipped but not tracked, so Version keys from every section compete.
    ''' Comparison is numeric by component: "Version=2.1" and "Version = 2.10.3" give 2.10.3.
    ''' Version.Parse throws on text like "2" or "abc", and that exception reaches the caller's
    ''' Catch.
    ''' </summary>
    Private Shared Function GetLatestVersionFromManifest(ByVal strManifest As String) As Version
        Dim latestVersion As New Version()
        Using sr As New StringReader(strManifest)
            Dim strLine As String
            Do
                strLine = sr.ReadLine()
                If strLine Is Nothing Then Exit Do
                If Not strLine.StartsWith("[") Then
                    If strLine.Length > 0 Then
                        If strLine.Contains("=") Then
                            Dim parts() As String = strLine.Split(New Char() {"="c}, 2)
                            If parts(0).Trim().Equals("Version", StringComparison.OrdinalIgnoreCase) Then
                                Dim v As Version = Version.Parse(parts(1).Trim())
                                If v > latestVersion Then
                                    latestVersion = v
                                End If
                            End If
                        End If
                    End If
                End If
            Loop
        End Using
        Return latestVersion
    End Function

    Private Shared Function DownloadFile(ByVal strUrl As String) As String
        ' Using disposes the WebClient even when DownloadString throws.
        Using client As New WebClient()
            Return client.DownloadString(strUrl)
        End Using
    End Function

End Class
