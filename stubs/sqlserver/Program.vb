' Stand-in for Microsoft SQL Server: the server process (listens on 127.0.0.1:<port>, a thread per connection).
' Usage: mono sqlserver.exe <port> <dataFolder> <schemaScript.sql>
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Sub Main(args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("sqlserver stand-in listening on 127.0.0.1:" & args(0))
        Dim spid = 51
        Do
            Dim conn As New TdsConnection(listener.AcceptTcpClient(), args(1), args(2), spid)
            spid += 1
            Dim t As New Thread(AddressOf conn.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module
