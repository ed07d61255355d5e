Imports System.Net
Imports System.Net.Sockets

' The tests run one at a time: they share the program's globals and its default form instances.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) on a free port of 127.0.0.1 with a fresh
''' database made from src/Schema.sql, and points the program's settings (and so
''' g_strConnectionString) at it, in memory and in the settings file that frmLogon reads.
''' </summary>
Public Class DatabaseFixture
    Implements IDisposable

    Private ReadOnly m_prcServer As Process
    Private ReadOnly m_strDatabase As String
    Public ReadOnly ConnectionString As String

    Public Sub New()
        Dim strRoot As String = RepositoryRoot()
        Dim strServer As String = Directory.GetFiles(Path.Combine(strRoot, "stubs", "SqlServer", "bin"), "SqlServer.dll", SearchOption.AllDirectories).OrderByDescending(Function(f) File.GetLastWriteTimeUtc(f)).First()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim intPort As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        m_strDatabase = Path.Combine(Path.GetTempPath(), "sms-test-" & Guid.NewGuid().ToString("N") & ".db")

        Dim psi As New ProcessStartInfo("dotnet", """" & strServer & """ " & intPort & " """ & m_strDatabase & """ """ & Path.Combine(strRoot, "src", "Schema.sql") & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        m_prcServer = Process.Start(psi)
        Dim strLine As String = m_prcServer.StandardOutput.ReadLine()
        If strLine Is Nothing OrElse Not strLine.StartsWith("Listening on") Then Throw New InvalidOperationException("The SQL Server stand-in did not start: " & strLine)

        ConnectionString = "Data Source=127.0.0.1," & intPort & ";Initial Catalog=SeafoodManagementSystem;User ID=sa;Password=test"
        Settings = New SettingsStore
        Settings.ConnectionString = ConnectionString
        Settings.SaveSettings()
    End Sub

    ''' <summary>The folder that holds src/, stubs/ and tests/.</summary>
    Public Shared Function RepositoryRoot() As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(dir.FullName, "stubs")) AndAlso Directory.Exists(Path.Combine(dir.FullName, "src"))
            dir = dir.Parent
        Loop
        Return dir.FullName
    End Function

    ''' <summary>Runs a statement on the test database, with its values as parameters.</summary>
    Public Sub Execute(strSql As String, ParamArray aspParams() As SqlParameter)
        Using scConnection As New SqlConnection(ConnectionString)
            scConnection.Open()
            Using scmCommand As New SqlCommand(strSql, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                scmCommand.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Reads the first column of the first row of a query on the test database.</summary>
    Public Function Scalar(strSql As String, ParamArray aspParams() As SqlParameter) As Object
        Using scConnection As New SqlConnection(ConnectionString)
            scConnection.Open()
            Using scmCommand As New SqlCommand(strSql, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                Return scmCommand.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlConnection.ClearAllPools()
        If Not m_prcServer.HasExited Then m_prcServer.Kill()
        m_prcServer.WaitForExit()
        File.Delete(m_strDatabase)
    End Sub
End Class

<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of DatabaseFixture)
End Class
