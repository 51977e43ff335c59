' Stand-in for a Battlefield 2 game server, not the game's server: its remote console (RCON, TCP)
' and its GameSpy query port (UDP), both bound to 127.0.0.1. It keeps the state that the client
' reads and changes (maps, players, bans, sv.* settings, chat, kicker words, timed messages) and
' computes every reply from that state. ModManager's commands are answered only when ModManager
' is True.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading

Public Class Player
    Public Id As Integer
    Public Name As String
    Public Team As Integer
    Public Score As Integer
    Public Kills As Integer
    Public Deaths As Integer
    Public Ping As Integer
    Public Address As String ' address:port
    Public Hash As String
End Class

Public Class Server
    Public Port As Integer = 4711
    Public QueryPort As Integer = 29900
    Public Password As String = ""
    Public ModManager As Boolean = True
    Public HostName As String = "Battlefield 2 Stand-in Server"
    Public Team1 As String = "CH"
    Public Team2 As String = "US"
    Public Tickets1 As Integer = 200
    Public Tickets2 As Integer = 200
    Public ReadOnly Maps As New List(Of String()) ' name, mode, players
    Public CurrentMap As Integer
    Public NextMap As Integer
    Public ReadOnly Players As New List(Of Player)
    Public ReadOnly IPBans As New List(Of String()) ' address, time
    Public ReadOnly KeyBans As New List(Of String()) ' key hash, time
    Public ReadOnly Chat As New List(Of String()) ' name, channel, time, text
    Public ReadOnly KickWords As New List(Of String)
    Public ReadOnly BanWords As New List(Of String)
    Public ReadOnly TimedMessages As New List(Of String)
    Public Restarts As Integer
    ''' <summary>Every request line received, in order.</summary>
    Public ReadOnly Requests As New List(Of String)
    Public Log As TextWriter
    Public ReadOnly Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"welcomeMessage", "Welcome to the stand-in server"}, {"autoRecord", "0"}, {"allowNoseCam", "1"},
        {"allowFreecam", "0"}, {"allowExternalviews", "1"}, {"hitIndicator", "1"}, {"startDelay", "15"},
        {"endDelay", "15"}, {"spawnTime", "15"}, {"manDownTime", "15"}, {"ticketRatio", "100"},
        {"roundsPerMap", "3"}, {"timeLimit", "0"}, {"scoreLimit", "0"}, {"tkPunishEnabled", "1"},
        {"tkPunishByDefault", "0"}, {"tkNumPunishToKick", "3"}, {"soldierFriendlyFire", "100"},
        {"vehicleFriendlyFire", "100"}, {"soldierSplashFriendlyFire", "100"}, {"vehicleSplashFriendlyFire", "100"}}

    Private listener As TcpListener
    Private query As UdpClient
    Private ReadOnly clients As New List(Of Socket)
    Private ReadOnly random As New Random()

    ''' <summary>The remote console links open now.</summary>
    Public ReadOnly Property OpenLinks As Integer
        Get
            SyncLock clients
                Return clients.Count
            End SyncLock
        End Get
    End Property

    ''' <summary>Reads the starting state: a record a line, # starts a comment.</summary>
    Public Sub Load(ByVal file As String)
        For Each line As String In IO.File.ReadAllLines(file)
            Dim f As String() = line.Trim().Split(New Char() {" "c}, 2)
            If f(0) = "" OrElse f(0).StartsWith("#") Then Continue For
            Dim rest As String = If(f.Length > 1, f(1), "")
            Dim a As String() = rest.Split(" "c)
            Select Case f(0)
                Case "hostname" : HostName = rest
                Case "teams" : Team1 = a(0) : Team2 = a(1)
                Case "tickets" : Tickets1 = CInt(a(0)) : Tickets2 = CInt(a(1))
                Case "map" : Maps.Add(New String() {a(0), a(1), a(2)})
                Case "nextmap" : NextMap = CInt(a(0))
                ' player ID TEAM SCORE KILLS DEATHS PING ADDRESS:PORT HASH NAME
                Case "player"
                    Players.Add(New Player With {.Id = CInt(a(0)), .Team = CInt(a(1)), .Score = CInt(a(2)), .Kills = CInt(a(3)),
                        .Deaths = CInt(a(4)), .Ping = CInt(a(5)), .Address = a(6), .Hash = a(7), .Name = String.Join(" ", a, 8, a.Length - 8)})
                ' chat NAME CHANNEL TEXT
                Case "chat" : Say(a(0), a(1), String.Join(" ", a, 2, a.Length - 2))
                Case "ipban" : IPBans.Add(New String() {a(0), a(1)})
                Case "keyban" : KeyBans.Add(New String() {a(0), a(1)})
                Case Else : Throw New InvalidDataException("unknown record: " & line)
            End Select
        Next
    End Sub

    Public Sub Start()
        listener = New TcpListener(IPAddress.Loopback, Port)
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        listener.Start()
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        query = New UdpClient(New IPEndPoint(IPAddress.Loopback, QueryPort))
        QueryPort = CType(query.Client.LocalEndPoint, IPEndPoint).Port
        Dim tcp As TcpListener = listener, udp As UdpClient = query
        Background(Sub() AcceptLoop(tcp))
        Background(Sub() QueryLoop(udp))
    End Sub

    ''' <summary>Closes the ports and every open link, as a server that goes down.</summary>
    Public Sub [Stop]()
        listener.Stop()
        query.Close()
        SyncLock clients
            For Each c As Socket In clients
                c.Close()
            Next
            clients.Clear()
        End SyncLock
    End Sub

    Private Shared Sub Background(ByVal work As ThreadStart)
        Dim t As New Thread(work)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub AcceptLoop(ByVal tcp As TcpListener)
        Try
            Do
                Dim sock As Socket = tcp.AcceptSocket()
                SyncLock clients
                    clients.Add(sock)
                End SyncLock
                Background(Sub() Serve(sock))
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ''' <summary>One remote console link: the welcome with its digest seed, then a reply ending in
    ''' 0x04 for each request (0x02, the command, LF or CR LF).</summary>
    Private Sub Serve(ByVal sock As Socket)
        Dim seed As New StringBuilder()
        For i As Integer = 1 To 16
            seed.Append(ChrW(random.Next(AscW("a"c), AscW("z"c) + 1)))
        Next
        Dim loggedIn As Boolean = False
        Dim pending As String = ""
        Dim buffer(1023) As Byte
        Try
            sock.Send(Encoding.ASCII.GetBytes("### Battlefield 2 stand-in server, remote console" & vbLf & "### Digest seed: " & seed.ToString() & vbLf & vbLf))
            Do
                Dim n As Integer = sock.Receive(buffer)
                If n = 0 Then Exit Do
                pending &= Encoding.ASCII.GetString(buffer, 0, n)
                Dim endLine As Integer = pending.IndexOf(vbLf)
                Do While endLine <> -1
                    Dim request As String = pending.Substring(0, endLine).TrimStart(ChrW(2)).TrimEnd(ChrW(13))
                    pending = pending.Substring(endLine + 1)
                    Dim reply As String
                    SyncLock Me
                        Requests.Add(request)
                        If Log IsNot Nothing Then Log.WriteLine("> " & request)
                        If request.StartsWith("login ") Then
                            loggedIn = (request.Substring(6).Trim() = Digest(seed.ToString() & Password))
                            reply = If(loggedIn, "Authentication successful, rcon ready." & vbLf, "Authentication failed." & vbLf)
                        ElseIf Not loggedIn Then
                            reply = "error: not logged in" & vbLf
                        Else
                            reply = Execute(request)
                        End If
                    End SyncLock
                    sock.Send(Encoding.ASCII.GetBytes(reply & ChrW(4)))
                    endLine = pending.IndexOf(vbLf)
                Loop
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
        sock.Close()
        SyncLock clients
            clients.Remove(sock)
        End SyncLock
    End Sub

    Private Shared Function Digest(ByVal text As String) As String
        Dim hex As New StringBuilder()
        For Each b As Byte In MD5.Create().ComputeHash(Encoding.ASCII.GetBytes(text))
            hex.Append(b.ToString("x2"))
        Next
        Return hex.ToString()
    End Function

    Private Shared Function Split2(ByVal text As String) As String()
        Dim f As String() = text.Trim().Split(New Char() {" "c}, 2)
        Return New String() {f(0), If(f.Length > 1, f(1).Trim(), "")}
    End Function

    Private Shared Function Arg(ByVal args As String(), ByVal i As Integer, ByVal byDefault As String) As String
        Return If(args.Length > i AndAlso args(i) <> "", args(i), byDefault)
    End Function

    ''' <summary>Answers one request of a logged-in client.</summary>
    Public Function Execute(ByVal request As String) As String
        Dim cmd As String() = Split2(request)
        Select Case cmd(0).ToLowerInvariant()
            Case "exec"
                Return ConsoleCommand(cmd(1))
            Case "bf2cc", "banby", "kicker", "announcer"
                If ModManager Then Return ModManagerCommand(cmd(0).ToLowerInvariant(), cmd(1))
        End Select
        Return "unknown command: " & cmd(0) & vbLf
    End Function

    Private Function ConsoleCommand(ByVal text As String) As String
        Dim cmd As String() = Split2(text)
        Dim args As String() = cmd(1).Split(" "c)
        Dim name As String = cmd(0).ToLowerInvariant()
        Dim reply As New StringBuilder()
        Select Case name
            Case "maplist.list"
                For i As Integer = 0 To Maps.Count - 1
                    reply.Append(i & ": """ & Maps(i)(0) & """ " & Maps(i)(1) & " " & Maps(i)(2) & vbLf)
                Next
            Case "maplist.currentmap"
                reply.Append(CurrentMap & vbLf)
            Case "admin.nextlevel"
                If cmd(1) = "" Then reply.Append(NextMap & vbLf) Else NextMap = CInt(args(0))
            Case "admin.runnextlevel"
                CurrentMap = NextMap
                NextMap = If(Maps.Count = 0, 0, (CurrentMap + 1) Mod Maps.Count)
                NewRound()
            Case "admin.restartmap"
                Restarts += 1
                NewRound()
            Case "maplist.append"
                If args.Length <> 3 Then Return "error: mapList.append NAME MODE PLAYERS" & vbLf
                Maps.Add(args)
            Case "maplist.remove"
                Dim id As Integer = CInt(args(0))
                If id < 0 OrElse id >= Maps.Count Then Return "error: no map " & id & vbLf
                Maps.RemoveAt(id)
                If CurrentMap > id Then CurrentMap -= 1
                If NextMap > id Then NextMap -= 1
                If CurrentMap >= Maps.Count Then CurrentMap = 0
                If NextMap >= Maps.Count Then NextMap = 0
            Case "maplist.clear"
                Maps.Clear()
                CurrentMap = 0
                NextMap = 0
            Case "admin.listplayers"
                For Each p As Player In Players
                    reply.Append("Id:" & p.Id.ToString().PadLeft(3) & " - " & p.Name & " is remote ip: " & p.Address & " -> CD-key hash: " & p.Hash & vbLf)
                Next
            Case "admin.kickplayer", "admin.banplayer", "admin.banplayerkey"
                Dim p As Player = Players.Find(Function(x) x.Id.ToString() = args(0))
                If p Is Nothing Then Return "error: no player " & args(0) & vbLf
                Players.Remove(p)
                If name = "admin.banplayer" Then IPBans.Add(New String() {p.Address.Split(":"c)(0), Arg(args, 1, "perm")})
                If name = "admin.banplayerkey" Then KeyBans.Add(New String() {p.Hash, Arg(args, 1, "perm")})
            Case "admin.addaddresstobanlist"
                IPBans.Add(New String() {args(0), Arg(args, 1, "perm")})
            Case "admin.addkeytobanlist"
                KeyBans.Add(New String() {args(0), Arg(args, 1, "perm")})
            Case "admin.removeaddressfrombanlist"
                IPBans.RemoveAll(Function(b) b(0) = args(0))
            Case "admin.removekeyfrombanlist"
                KeyBans.RemoveAll(Function(b) b(0) = args(0))
            Case "admin.clearbanlist"
                IPBans.Clear()
                KeyBans.Clear()
            Case "admin.listbannedaddresses"
                For Each b As String() In IPBans
                    reply.Append("IP: " & b(0) & " " & b(1) & vbLf)
                Next
            Case "admin.listbannedkeys"
                For Each b As String() In KeyBans
                    reply.Append("Key: " & b(0) & " " & b(1) & vbLf)
                Next
            Case "game.sayall"
                Say("Admin", "Global", cmd(1).Trim(""""c))
            Case "pb_sv_ban"
                ' This only drops the player and records no ban, while PunkBuster's pb_sv_ban also
                ' puts the player on its own ban list.
                Dim p As Player = Players.Find(Function(x) (cmd(1) & " ").StartsWith(x.Name & " "))
                If p Is Nothing Then Return "error: no player named in " & cmd(1) & vbLf
                Players.Remove(p)
            Case Else
                ' Only the sv. settings named in Settings are known here. Any other sv. name, such
                ' as sv.serverName, which the game's server has, gets "unknown command".
                If name.StartsWith("sv.") AndAlso Settings.ContainsKey(name.Substring(3)) Then
                    If cmd(1) = "" Then reply.Append(Settings(name.Substring(3)) & vbLf) Else Settings(name.Substring(3)) = cmd(1)
                Else
                    Return "unknown command: " & cmd(0) & vbLf
                End If
        End Select
        Return reply.ToString()
    End Function

    Private Function ModManagerCommand(ByVal word As String, ByVal text As String) As String
        Dim cmd As String() = Split2(text)
        Dim args As String() = cmd(1).Split(" "c)
        Dim reply As New StringBuilder()
        Select Case If(word = "banby", word, word & " " & cmd(0).ToLowerInvariant())
            Case "bf2cc si"
                Dim f As String() = {"1", "3.0", CStr(Port), CStr(Players.Count), "64", MapName(CurrentMap), MapName(NextMap),
                    HostName, Team1, "0", "200", CStr(Tickets1), "0", Team2, "0", "200", CStr(Tickets2), "0"}
                reply.Append(String.Join(vbTab, f) & vbLf)
            Case "bf2cc pl"
                Dim records As New List(Of String)
                For Each p As Player In Players
                    Dim f(41) As String
                    For i As Integer = 0 To 41
                        f(i) = "0"
                    Next
                    f(0) = CStr(p.Id) : f(1) = p.Name : f(2) = CStr(p.Team) : f(3) = CStr(p.Ping) : f(10) = p.Hash
                    f(18) = p.Address.Split(":"c)(0) : f(31) = CStr(p.Kills) : f(36) = CStr(p.Deaths) : f(37) = CStr(p.Score)
                    records.Add(String.Join(vbTab, f))
                Next
                reply.Append(String.Join(vbCr, records))
            Case "bf2cc switchplayer"
                Dim p As Player = Players.Find(Function(x) x.Id.ToString() = args(0))
                If p Is Nothing Then Return "error: no player " & args(0) & vbLf
                p.Team = 3 - p.Team
            Case "bf2cc serverchatbuffer"
                For i As Integer = 0 To Chat.Count - 1
                    reply.Append(String.Join(vbTab, New String() {CStr(i), Chat(i)(0), "0", Chat(i)(1), Chat(i)(2), Chat(i)(3), "0"}) & vbCr)
                Next
            Case "banby"
                ' banby ID ADMIN TIME "REASON": bans the player's key
                Dim p As Player = Players.Find(Function(x) x.Id.ToString() = cmd(0))
                If p Is Nothing Then Return "error: no player " & cmd(0) & vbLf
                Players.Remove(p)
                KeyBans.Add(New String() {p.Hash, Arg(args, 1, "perm")})
            Case "kicker addkickword"
                KickWords.Add(cmd(1))
            Case "kicker addbanword"
                BanWords.Add(cmd(1))
            Case "kicker listkickwords"
                For Each w As String In KickWords
                    reply.Append(w & vbLf)
                Next
            Case "kicker listbanwords"
                For Each w As String In BanWords
                    reply.Append(w & vbLf)
                Next
            Case "announcer addtimed"
                ' DELAY INTERVAL TEXT
                If args.Length < 3 Then Return "error: announcer addTimed DELAY INTERVAL TEXT" & vbLf
                TimedMessages.Add(cmd(1))
            Case "announcer listtimed"
                For Each m As String In TimedMessages
                    reply.Append(m & vbLf)
                Next
            Case Else
                Return "unknown command: " & word & " " & cmd(0) & vbLf
        End Select
        Return reply.ToString()
    End Function

    Private Function MapName(ByVal id As Integer) As String
        Return If(id < Maps.Count, Maps(id)(0), "")
    End Function

    ''' <summary>A new round: scores and tickets start again.</summary>
    Private Sub NewRound()
        For Each p As Player In Players
            p.Score = 0
            p.Kills = 0
            p.Deaths = 0
        Next
        Tickets1 = 200
        Tickets2 = 200
    End Sub

    ''' <summary>Adds a message to the chat buffer, which keeps the last 50.</summary>
    Private Sub Say(ByVal name As String, ByVal channel As String, ByVal text As String)
        Chat.Add(New String() {name, channel, DateTime.Now.ToString("HH:mm:ss"), text})
        If Chat.Count > 50 Then Chat.RemoveAt(0)
    End Sub

    Private Sub QueryLoop(ByVal udp As UdpClient)
        Try
            Do
                Dim from As New IPEndPoint(IPAddress.Any, 0)
                Dim request As Byte() = udp.Receive(from)
                If request.Length >= 7 AndAlso request(0) = &HFE AndAlso request(1) = &HFD AndAlso request(2) = 0 Then
                    Dim reply As Byte()
                    SyncLock Me
                        reply = QueryReply(request)
                    End SyncLock
                    udp.Send(reply, reply.Length, from)
                End If
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ''' <summary>The GameSpy reply: header, server keys, the player keys with a value a player, and the
    ''' team keys with a value a team. Each string ends in a zero byte.</summary>
    Private Function QueryReply(ByVal request As Byte()) As Byte()
        ' The whole reply always goes in one datagram, whatever the player count. A GameSpy v3
        ' query server splits a long reply over several numbered datagrams.
        Dim z As String = ChrW(0)
        Dim s As New StringBuilder()
        s.Append(z & Encoding.ASCII.GetString(request, 3, 4) & "splitnum" & z & ChrW(&H80))
        s.Append("hostname" & z & HostName & z & "mapname" & z & MapName(CurrentMap) & z & "numplayers" & z & Players.Count & z & z)
        s.Append(ChrW(1))
        Dim keys As String() = {"player_", "score_", "ping_", "team_", "deaths_", "skill_"}
        For Each key As String In keys
            s.Append(key & z & z)
            For Each p As Player In Players
                Dim v As Object = Choose(Array.IndexOf(keys, key) + 1, p.Name, p.Score, p.Ping, p.Team, p.Deaths, p.Kills)
                s.Append(CStr(v) & z)
            Next
            s.Append(z)
        Next
        s.Append(ChrW(2) & "team_t" & z & z & Team1 & z & Team2 & z & z)
        s.Append("score_t" & z & z & Tickets1 & z & Tickets2 & z & z)
        Return Encoding.GetEncoding(28591).GetBytes(s.ToString())
    End Function
End Class
