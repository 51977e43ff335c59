' Stand-in for a Battlefield 2 game server: starts Server on 127.0.0.1 from the command line.
'   BF2Server.exe [--port 4711] [--query-port 29900] [--password PASS] [--no-modmanager] [--data FILE]
Module Program
    Sub Main(ByVal args As String())
        Dim server As New Server()
        Dim i As Integer = 0
        Do While i < args.Length
            Select Case args(i)
                Case "--port" : i += 1 : server.Port = CInt(args(i))
                Case "--query-port" : i += 1 : server.QueryPort = CInt(args(i))
                Case "--password" : i += 1 : server.Password = args(i)
                Case "--no-modmanager" : server.ModManager = False
                Case "--data" : i += 1 : server.Load(args(i))
                Case Else
                    Console.Error.WriteLine("unknown option: " & args(i))
                    Environment.Exit(2)
            End Select
            i += 1
        Loop
        server.Log = Console.Out
        server.Start()
        Console.WriteLine("RCON on 127.0.0.1:" & server.Port & ", query on 127.0.0.1:" & server.QueryPort & If(server.ModManager, ", with ModManager", ", without ModManager"))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
