' Stand-in for Microsoft SQL Server: the start of the server. It listens on 127.0.0.1 and a port,
' speaks TDS to the program's System.Data.SqlClient (TdsSession.vb) and runs the program's SQL on
' a SQLite database file (SqlSession.vb, Database.vb).
'
' Command line: SqlServer <port> <database-file> [script.sql ...]
' The scripts (T-SQL, batches split by GO lines) run only when the database file does not exist yet.

Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("Usage: SqlServer <port> <database-file> [script.sql ...]")
            Return 2
        End If

        Dim intPort As Integer = Integer.Parse(args(0), CultureInfo.InvariantCulture)
        Dim strDatabase As String = Path.GetFullPath(args(1))
        Dim blnFresh As Boolean = Not File.Exists(strDatabase)
        Dim dbDatabase As New Database(strDatabase)

        If blnFresh Then
            For intScript As Integer = 2 To args.Length - 1
                dbDatabase.RunScript(File.ReadAllText(args(intScript)))
            Next
        End If

        Dim tlListener As New TcpListener(IPAddress.Loopback, intPort)
        tlListener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & intPort)
        Console.Out.Flush()

        Do
            Dim tcClient As TcpClient = tlListener.AcceptTcpClient()
            Dim thSession As New Thread(Sub() Call New TdsSession(tcClient, dbDatabase).Run())
            thSession.IsBackground = True
            thSession.Start()
        Loop
    End Function

End Module
