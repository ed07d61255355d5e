' Stand-in for the installer's updater.exe, which the program starts as "updater.exe /checknow"
' (AdvancedInstallerUpdate.StartUpdater, from frmMain's update link). It checks for no update: it
' records that it was started (time and arguments, appended to updater.log beside itself) and exits.
Imports System.IO

Module Updater

    Private Const LOG_FILE As String = "updater.log"

    Public Function Main(ByVal args() As String) As Integer
        Dim strLog As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, LOG_FILE)
        File.AppendAllText(strLog, Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " started with: " & String.Join(" ", args) & Environment.NewLine)
        Return 0
    End Function

End Module
