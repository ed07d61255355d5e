''' <summary>
''' Date and file helpers used by frmReports: the fishing-day count passed to the boat reports and
''' the folder and file checks of the way-points export.
''' </summary>
Module mdlGeneralFunctions

    ''' <summary>
    ''' Number of working days (Monday to Friday) from dtStartDate to dtEndDate, both days counted.
    ''' An end date before the start date gives 0.
    ''' </summary>
    Public Function GetWorkDays(ByVal dtStartDate As Date, ByVal dtEndDate As Date) As Integer
        Dim intDays As Integer = 0
        Dim dtDay As Date = dtStartDate.Date

        Do While dtDay <= dtEndDate.Date
            If dtDay.DayOfWeek <> DayOfWeek.Saturday And dtDay.DayOfWeek <> DayOfWeek.Sunday Then
                intDays += 1
            End If
            dtDay = dtDay.AddDays(1)
        Loop

        Return intDays
    End Function

    Public Function FolderExists(ByVal strFolder As String) As Boolean
        Return System.IO.Directory.Exists(LocalPath(strFolder))
    End Function

    Public Sub CreateFolder(ByVal strFolder As String)
        System.IO.Directory.CreateDirectory(LocalPath(strFolder))
    End Sub

    Public Function FileExists(ByVal strFile As String) As Boolean
        Return System.IO.File.Exists(LocalPath(strFile))
    End Function

    ''' <summary>
    ''' The callers' paths are written with backslashes. Where the directory separator is another
    ''' character (Mono on Linux, whose MONO_IOMAP maps backslashes for file streams but not for
    ''' these folder and file checks), they are turned into it, so the folder made here is the one
    ''' the file is then written to. On Windows the path is unchanged.
    ''' </summary>
    Private Function LocalPath(ByVal strPath As String) As String
        Return strPath.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
    End Function

End Module
