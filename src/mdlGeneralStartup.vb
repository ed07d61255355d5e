''' <summary>
''' Holds application-wide constants and shared mutable state for the rest of the program. The
''' constants fix names for files, folders, the registration table and the map file. The public
''' fields act as globals that any code in the project can read or change. Until code assigns them,
''' they hold type defaults: False, 0, Nothing or Date.MinValue.
''' </summary>
Module mdlGeneralStartup

#Region "Public Constants"

    ''' <summary>
    ''' As a Const, this value is copied into every place that uses it, so a change takes effect
    ''' only after the referencing code is rebuilt.
    ''' </summary>
    Public Const strMasterPassword As String = "<MASTER_PASSWORD>"

    Public Const strCopyrightCompany As String = "Sampleco"
    Public Const strCopyrightCompanyLogo As String = "Sampleco Logo.bmp"
    Public Const strApplicationLogo As String = "SMS.WMF"
    Public Const strCopyrightYear As String = "2004"
    Public Const strEULA As String = "Sampleco EULA.rtf"
    Public Const strVersion As String = "15.1.0"

    Public Const strProgLicenseKey As String = "<LICENSE_KEY>"

    Public Const strCryptoPassword As String = "<CRYPTO_PASSWORD>"
    Public Const strApplicationName As String = "Seafood Management System"
    Public Const strClientFileName As String = "SeafoodClient.mde"
    Public Const strServerFileName As String = "SeafoodServer.mdb"
    Public Const strServerArchiveFileName As String = "SeafoodServerArchive.mdb"
    Public Const strServerFileNameNew As String = "SeafoodServerNew.mdb"
    ''' <summary>
    ''' The folder constants end with a backslash, so a file name can be appended directly, as in
    ''' strClientPath &amp; strClientFileName.
    ''' </summary>
    Public Const strDefaultFolder As String = "C:\Program Files\"
    Public Const strDefaultMapFolder As String = "C:\SMS Map Data\"
    Public Const strFileTemp As String = "SeafoodServerTemp.mdb"
    Public Const strClientPath As String = "C:\Program Files\Seafood Management System\"
    ''' <summary>
    ''' strServerPath is a variable rather than a Const, so it is Nothing until startup code assigns
    ''' it.
    ''' </summary>
    Public strServerPath As String
    Public Const strSrvTable As String = "tblRegistration"
    Public Const strMapPath As String = "Map.shp"
    Public Const intUsers As Integer = 5

#End Region

    ''' <summary>
    ''' These flags and counters are shared by all callers, and nothing here resets them. A value
    ''' set by one form persists for the rest of the session.
    ''' </summary>
    Public blnAccessGranted As Boolean
    Public blnMasterUser As Boolean
    Public intUserID As Integer
    Public intLogonTries As Integer
    Public blnPrompt As Boolean
    Public blnAction As Boolean
    Public blnUserPromptsAbort As Boolean
    Public blnMaintenance As Boolean
    ''' <summary>
    ''' Each date field is Date.MinValue until assigned, so check for that value before using one as
    ''' a range bound.
    ''' </summary>
    Public dteStartDate As Date
    Public dteEndDate As Date
    Public dteFirstDate As Date
    Public dteLastDate As Date
    Public dteDate As Date
    Public dteLastRead As Date
    Public blnGraderFormLoaded As Boolean
    Public blnFormSheetLoad As Boolean
    Public blnLogon As Boolean
    Public blnTemp As Boolean
    Public lngPrintBinNo As Long
    Public intCurrentGraderBay As Integer
    Public intCurrentGraderCount As Integer
    Public sngOffsetWeight As Single
    Public lngWarningID As Long
    Public strProductionWarning As String
    Public lngPalletID As Long
    Public lngrptPalletID As Long
    Public blnReportOpen As Boolean
    Public strReportFilter As String
    Public strTemp As String
    Public blnGrader8Setup As Boolean
    Public blnDisableBin5 As Boolean
    Public blnDisableBin9 As Boolean
    Public strLabelNote As String

    Public strWeightDescription As String
    Public strWeightDescriptionDefault As String

    ''' <summary>
    ''' Because it is Private, this flag can't be reached outside this module, unlike every other
    ''' field here.
    ''' </summary>
    Private blnF4 As Boolean

End Module
