' Holds the application's settings as public read/write properties with defaults and saves or
' loads them as XML through XmlSerializer. The XML lives in a fixed folder under the common
' application data directory, with a second backup file beside it. SaveSettings writes the main
' file and then copies it over the backup. The shared LoadSettings reads the main file and, if
' anything goes wrong, reads the backup instead. The XML can only be read back because the class
' has a public parameterless constructor and public read/write properties.
Imports System.Xml.Serialization
Imports System.IO

Public Class SettingsStore
    Private Const APPDATA_FOLDER_NAME As String = "Northwind Traders\Seafood Management System"
    ''' <summary>
    ''' XmlSerializer calls this constructor first and then sets each property it finds in the XML,
    ''' so any element missing from the file keeps the field's initial value.
    ''' </summary>
    Public Sub New()

    End Sub

#Region "Settings Here"
    Private _ThermalLabelLicenseOwner As String = "YOUR_LICENSE_OWNER"
    Public Property ThermalLabelLicenseOwner() As String
        Get
            Return _ThermalLabelLicenseOwner
        End Get
        Set(value As String)
            _ThermalLabelLicenseOwner = value
        End Set
    End Property
    Private _ThermalLabelLicenseKey As String = "YOUR_LICENSE_KEY"
    Public Property ThermalLabelLicenseKey() As String
        Get
            Return _ThermalLabelLicenseKey
        End Get
        Set(value As String)
            _ThermalLabelLicenseKey = value
        End Set
    End Property

    Private _ReportPath As String = "Report Templates"
    Public Property ReportPath() As String
        Get
            Return _ReportPath
        End Get
        Set(value As String)
            _ReportPath = value
        End Set
    End Property

    ''' <summary>
    ''' This path is worked out from the common application data folder each time an instance is
    ''' built; a value loaded from XML replaces it.
    ''' </summary>
    Private _ExLabelPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), APPDATA_FOLDER_NAME & "\ExLabels")
    Public Property ExLabelPath() As String
        Get
            Return _ExLabelPath
        End Get
        Set(value As String)
            _ExLabelPath = value
        End Set
    End Property

    Private _GraderDebug As Boolean = False

    Public Property GraderDebug() As Boolean
        Get
            Return _GraderDebug
        End Get
        Set(value As Boolean)
            _GraderDebug = value
        End Set
    End Property
    ''' <summary>
    ''' This is kept as a string, so XML stores and returns the text exactly as written.
    ''' </summary>
    Private _GraderType As String = "8"

    Public Property GraderType() As String
        Get
            Return _GraderType
        End Get
        Set(value As String)
            _GraderType = value
        End Set
    End Property
    Private _SerialCommPort As String = "COM1"

    Public Property SerialCommPort() As String
        Get
            Return _SerialCommPort
        End Get
        Set(value As String)
            _SerialCommPort = value
        End Set
    End Property
    Private _SerialCommBaud As Integer = 9600

    Public Property SerialCommBaud() As Integer
        Get
            Return _SerialCommBaud
        End Get
        Set(value As Integer)
            _SerialCommBaud = value
        End Set
    End Property
    Private _SerialCommDataBit As Integer = 8

    Public Property SerialCommDataBit() As Integer
        Get
            Return _SerialCommDataBit
        End Get
        Set(value As Integer)
            _SerialCommDataBit = value
        End Set
    End Property
    ''' <summary>
    ''' The value is stored as an Integer rather than the Parity enum, so the XML holds a number;
    ''' Parity.None gives 0, and callers must cast back to System.IO.Ports.Parity.
    ''' </summary>
    Private _SerialCommParity As Integer = (System.IO.Ports.Parity.None)

    Public Property SerialCommParity() As Integer
        Get
            Return _SerialCommParity
        End Get
        Set(value As Integer)
            _SerialCommParity = value
        End Set
    End Property
    ''' <summary>
    ''' This is also stored as an Integer; Handshake.None gives 0, and callers must cast back to
    ''' System.IO.Ports.Handshake.
    ''' </summary>
    Private _SerialCommHandshaking As Integer = (System.IO.Ports.Handshake.None)

    Public Property SerialCommHandshaking() As Integer
        Get
            Return _SerialCommHandshaking
        End Get
        Set(value As Integer)
            _SerialCommHandshaking = value
        End Set
    End Property
#End Region

    Private _ConnectionString As String = "Data Source=[Server];Initial Catalog=[Database];User ID=[User];Password=[Password]"
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(value As String)
            _ConnectionString = value
        End Set
    End Property

    Private _MultiLabel As String = "MultiLabelGraderInterface.etl"
    Public Property MultiLabel() As String
        Get
            Return _MultiLabel
        End Get
        Set(value As String)
            _MultiLabel = value
        End Set
    End Property

    Private _MultiLabelSmall As String = "MultiLabelSmallGraderInterface.etl"
    Public Property MultiLabelSmall() As String
        Get
            Return _MultiLabelSmall
        End Get
        Set(value As String)
            _MultiLabelSmall = value
        End Set
    End Property


    Private _PalletMultiLabel As String = "PalletMulti.etl"
    Public Property PalletMultiLabel() As String
        Get
            Return _PalletMultiLabel
        End Get
        Set(value As String)
            _PalletMultiLabel = value
        End Set
    End Property

    ''' <summary>
    ''' The directory is created if needed, and FileMode.Create truncates any existing file. The
    ''' backup is overwritten only after the Using block has finished without an exception. If
    ''' serializing fails, the backup still holds the last good save for LoadSettings to fall back
    ''' on.
    ''' </summary>
    Public Sub SaveSettings()
        Dim fileInfo As New FileInfo(SettingsFile)
        If Not fileInfo.Directory.Exists Then fileInfo.Directory.Create()
        Using fs As New FileStream(fileInfo.FullName, FileMode.Create)
            Dim settings As New XmlSerializer(GetType(SettingsStore))
            settings.Serialize(fs, Me)
            fs.Flush()
            fs.Close()
        End Using
        File.Copy(SettingsFile, SettingsFileBackup, True)

    End Sub

    ''' <summary>
    ''' Any exception from the main file, whether it is missing or its XML is malformed, makes this
    ''' try the backup instead. If the backup also fails, that exception reaches the caller.
    ''' </summary>
    Shared Function LoadSettings() As SettingsStore
        ' Open the xml file with the settings.
        Dim result As SettingsStore

        Try
            result = LoadSettings(SettingsFile)
        Catch ex As Exception
            result = LoadSettings(SettingsFileBackup)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' The folder is created even when only reading. A missing file raises FileNotFoundException,
    ''' so the public overload can catch it and switch to the backup.
    ''' </summary>
    Private Shared Function LoadSettings(strPath As String) As SettingsStore
        ' Open the xml file with the settings.
        Dim result As SettingsStore

        Dim file As New FileInfo(strPath)
        If Not file.Directory.Exists Then file.Directory.Create()
        If file.Exists Then
            Using fs As New FileStream(file.FullName, FileMode.Open)
                Dim settings As New XmlSerializer(GetType(SettingsStore))
                ' Deserialize builds a new SettingsStore rather than filling an existing one;
                ' malformed XML makes it throw InvalidOperationException.
                result = CType(settings.Deserialize(fs), SettingsStore)
                fs.Close()
            End Using
        Else
            Throw New FileNotFoundException("Settings file not found.", strPath)
        End If

        Return result
    End Function


    ''' <summary>
    ''' This is recomputed on every access. Because it is Shared and read-only, XmlSerializer never
    ''' writes it to the file.
    ''' </summary>
    Shared ReadOnly Property SettingsFile As String
        Get
            Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), APPDATA_FOLDER_NAME, "settings.xml")
        End Get
    End Property

    Shared ReadOnly Property SettingsFileBackup As String
        Get
            Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), APPDATA_FOLDER_NAME, "settings_backup.xml")
        End Get
    End Property
End Class
