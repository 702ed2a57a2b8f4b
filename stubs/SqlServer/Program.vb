' Stands in for SQL Server Express: the SQL Server Browser (UDP 1434) and the TDS listener, on 127.0.0.1 only. Usage: mono SqlServer.exe [port]

Module Program
    Public Port As Integer = 1433
    ''' <summary>The user instance's named pipe. SqlClient on Mono lower-cases \\.\pipe\\tmp\sqlserver-1433\tsql\query, turns the
    ''' backslashes after "pipe" into slashes and connects to the Unix socket at the path this gives.</summary>
    Public PipePath As String

    Sub Main(args As String())
        If args.Length > 0 Then Port = CInt(args(0))
        PipePath = "/tmp/sqlserver-" & Port & "/tsql/query"
        Dim tcp As New TcpListener(IPAddress.Loopback, Port)
        tcp.Start()
        Directory.CreateDirectory(Path.GetDirectoryName(PipePath))
        If File.Exists(PipePath) Then File.Delete(PipePath)
        Dim pipe As New Socket(AddressFamily.Unix, SocketType.Stream, ProtocolType.Unspecified)
        pipe.Bind(New Mono.Unix.UnixEndPoint(PipePath))
        pipe.Listen(100)
        Try
            Dim browser As New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
            Start(Sub() Browse(browser))
        Catch ex As SocketException
            Console.Error.WriteLine("SQL Server Browser not started (UDP 1434): " & ex.Message)
        End Try
        Start(Sub() Accept(pipe, True))
        Console.WriteLine("SQL Server stand-in ready on 127.0.0.1:" & Port)
        Accept(tcp.Server, False)
    End Sub

    Sub Start(work As ThreadStart)
        Dim t As New Thread(work) With {.IsBackground = True}
        t.Start()
    End Sub

    Sub Accept(listener As Socket, viaPipe As Boolean)
        Do
            Dim client = listener.Accept()
            Start(Sub() Call New TdsSession(New NetworkStream(client, True), viaPipe).Run())
        Loop
    End Sub

    ''' <summary>Answers "where is instance X" for any instance name with this server's TCP port.</summary>
    Sub Browse(udp As UdpClient)
        Do
            Dim from As New IPEndPoint(IPAddress.Any, 0), request = udp.Receive(from)
            If request.Length = 0 OrElse request(0) < 2 OrElse request(0) > 4 Then Continue Do
            Dim name = If(request(0) = 4, Encoding.ASCII.GetString(request, 1, request.Length - 1).TrimEnd(ChrW(0)), "SQLEXPRESS")
            Dim text = Encoding.ASCII.GetBytes("ServerName;" & Environment.MachineName & ";InstanceName;" & name & ";IsClustered;No;Version;9.00.5000.00;tcp;" & Port & ";;")
            Dim answer(text.Length + 2) As Byte
            answer(0) = 5 : answer(1) = CByte(text.Length And 255) : answer(2) = CByte(text.Length >> 8)
            text.CopyTo(answer, 3)
            udp.Send(answer, answer.Length, from)
        Loop
    End Sub
End Module
