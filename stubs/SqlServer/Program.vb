' Stand-in for SQL Server: entry point. Listens on 127.0.0.1:<port> and serves each TDS
' connection on its own thread, keeping the databases as SQLite files in <data folder>.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length <> 2 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("Usage: dotnet SqlServer.dll <port> <data folder>")
            Return 2
        End If

        Dim dataFolder As String = Path.GetFullPath(args(1))
        Directory.CreateDirectory(dataFolder)

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, databases in {dataFolder}")

        ' Runs until the process is killed.
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim session As New TdsSession(client, dataFolder)
            Dim worker As New Thread(AddressOf session.Run) With {.IsBackground = True}
            worker.Start()
        Loop
    End Function
End Module
