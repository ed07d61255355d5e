Imports System.Data.SqlClient

''' <summary>
''' Program-wide declarations that the forms, modules and data classes share.
''' </summary>
Module mdlDeclaration
    ''' <summary>
    ''' The settings of this machine. frmLogon loads them from the settings file; until then, and
    ''' on a first run, they hold their defaults.
    ''' </summary>
    Public Settings As New SettingsStore

    ''' <summary>
    ''' The SQL Server connection string of every data access, taken from the settings.
    ''' </summary>
    Public ReadOnly Property g_strConnectionString As String
        Get
            Return Settings.ConnectionString
        End Get
    End Property

    ''' <summary>
    ''' The sort text that the data classes let into an ORDER BY: nothing, or a comma-separated
    ''' list of column names, plain or in square brackets and optionally dotted, each optionally
    ''' followed by ASC or DESC, e.g. "[SheetDate] DESC, tblSheets.SheetID".
    ''' </summary>
    Private Const strOrderByItem As String = "(\w+|\[[\w\s]+\])(\.(\w+|\[[\w\s]+\]))*(\s+(ASC|DESC))?"
    Public Const g_strOrderByPattern As String = "(?i)^\s*(" & strOrderByItem & "(\s*,\s*" & strOrderByItem & ")*)?\s*$"

    ''' <summary>
    ''' The label printer of this machine, loaded by frmMainMenu from Config("PrinterName").
    ''' Nothing prints to the default printer.
    ''' </summary>
    Public PrinterName As String

    ''' <summary>
    ''' The value of a key in tblLocalConfig for this machine, or Nothing when it is not set.
    ''' </summary>
    Public Function Config(ByVal strKey As String) As String
        Using scConnection As New SqlConnection(g_strConnectionString)
            scConnection.Open()
            Dim stTransaction As SqlTransaction = Nothing
            Dim dt As clsDbtblLocalConfig.clsDttblLocalConfig = clsDbtblLocalConfig.GetDataTable(scConnection, stTransaction, clsDbtblLocalConfig.ParamLocalConfigMachine(Environment.MachineName), clsDbtblLocalConfig.ParamLocalConfigKey(strKey))
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt(0).LocalConfigValue
        End Using
    End Function
End Module

''' <summary>
''' Settings of the application itself, the same on every machine.
''' </summary>
Public NotInheritable Class AppSettings
    Public Shared ReadOnly Property Version As String
        Get
            Return strVersion
        End Get
    End Property

    Public Shared ReadOnly Property FullVersion As System.Version
        Get
            Return New System.Version(strVersion)
        End Get
    End Property

    ''' <summary>
    ''' The key handed to the Syncfusion licence registration. No key is held here.
    ''' </summary>
    Public Shared ReadOnly Property SyncfusionKey As String
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' The background colour of the forms (the designers' Teal).
    ''' </summary>
    Public Shared ReadOnly Property BackgroundColour As Color
        Get
            Return Color.Teal
        End Get
    End Property
End Class
