''' <summary>
''' Covers connecting and disconnecting frmMain to a server from Ui.StartServer: login and list
''' loading, a wrong password, an absent server, a missing profile name, and links that drop or
''' whose replies come late. Every test builds its own server and form, and most wait on
''' server.OpenLinks or count login requests in server.Requests to see whether the client opened,
''' closed or reopened a link. Ui.ShortWaits(True) is paired with a Finally that turns it off, so
''' timeouts are short only for the step that needs them. SlowFirstLogin plugs into server.Log to
''' hold back the first login reply.
''' </summary>
Public Class ConnectTests
    <Fact>
    Public Sub ConnectLogsInAndLoadsTheListsInInitsOrder()
        Dim server As Server = Ui.StartServer()
        Dim f As frmMain = Ui.Main()
        ' An empty result means connecting showed no messages.
        Assert.Empty(Ui.Connect(server))
        Ui.Run(Sub()
                   Assert.Equal("Connected", f.lblConnState.Text)
                   Assert.Equal("Disconnect", f.btnConnect.Text)
                   Assert.True(f.btnRefresh.Enabled)
                   Assert.Equal({"Current", "0", "kubra_dam", "gpm_cq 32"}, Ui.Rows(f.MapGrid)(0))
                   Assert.Equal(5, Ui.Rows(f.MapGrid).Count)
                   Assert.Equal({"Red Fox", "Iron", "Lotus"}, Ui.Rows(f.AxisGrid).Select(Function(r) r(1)))
                   Assert.Equal({"Bravo Six", "Hawk", "Maverick"}, Ui.Rows(f.AlliedGrid).Select(Function(r) r(1)))
                   Assert.Equal({"10.0.0.99", "perm"}, Ui.Rows(f.IPBanGrid)(0))
                   Assert.Equal({"99999999999999999999999999999999", "round"}, Ui.Rows(f.KeyBanGrid)(0))
                   Assert.Equal("Welcome to the stand-in server", f.txtWelcomeMessage.Text)
               End Sub)
        ' Keeps the first two words of each request, so "exec maplist.list" matches however long
        ' the full command is.
        Dim firsts As List(Of String) = server.Requests.Select(Function(r) r.Split(" "c)(0) & " " & r.Split(" "c)(1)).ToList()
        Dim order As String() = {"bf2cc si", "exec maplist.list", "bf2cc pl", "exec admin.listbannedaddresses", "exec sv.welcomeMessage"}
        Assert.StartsWith("login ", server.Requests(0))
        ' Sorting order by where each command first appears leaves it unchanged only if they were
        ' sent in this order.
        Assert.Equal(order, order.OrderBy(Function(c) firsts.IndexOf(c)))
        ' Needed as well: a missing command has index -1 and sorts first, so a missing "bf2cc si"
        ' would still pass the check above.
        Assert.DoesNotContain(-1, order.Select(Function(c) firsts.IndexOf(c)))
    End Sub

    <Fact>
    Public Sub DisconnectClosesTheLinkAndDisablesTheCommands()
        Dim server As Server = Ui.StartServer()
        Dim f As frmMain = Ui.Main()
        Ui.Connect(server)
        Ui.Run(Sub() Ui.Press(f.btnConnect))
        Ui.Run(Sub()
                   Assert.Equal("Disconnected", f.lblConnState.Text)
                   Assert.Equal("Connect", f.btnConnect.Text)
                   Assert.False(f.btnRefresh.Enabled)
                   Assert.False(f.btnKickPlayer.Enabled)
               End Sub)
        ' The server reports no open links once the client has closed its side.
        Ui.WaitFor(Function() server.OpenLinks = 0)
    End Sub

    <Fact>
    Public Sub AWrongPasswordOrNoServerLeavesTheProgramDisconnected()
        Dim server As Server = Ui.StartServer()
        Dim f As frmMain = Ui.Main()
        Assert.Equal({"Invalid Password!"}, Ui.Connect(server, "wrong"))
        Ui.Run(Sub() Assert.Equal("Connect", f.btnConnect.Text))
        Ui.WaitFor(Function() server.OpenLinks = 0)
        ' A refused login must stop before any exec command is sent.
        Assert.DoesNotContain(server.Requests, Function(r) r.StartsWith("exec"))

        server.Stop()
        Dim shown As List(Of String) = Ui.Connect(server)
        Assert.StartsWith("Unable to establish a connection", shown.Single())
        Ui.Run(Sub() Assert.Equal("Disconnected", f.lblConnState.Text))
    End Sub

    <Fact>
    Public Sub ConnectWithoutAProfileNameAsksForTheServersDetails()
        Dim server As Server = Ui.StartServer()
        Dim f As frmMain = Ui.Main()
        Ui.Connect(server)
        ' The first press disconnects; the second, with the placeholder profile name, asks for
        ' details instead of connecting.
        Dim shown As List(Of String) = Ui.Answer(Sub()
                                                     Ui.Press(f.btnConnect)
                                                     f.cboServers.Text = "Enter Profile Name"
                                                     Ui.Press(f.btnConnect)
                                                 End Sub)
        Assert.Equal({"Please Enter your Server details and click the Add buton."}, shown)
        Ui.WaitFor(Function() server.OpenLinks = 0)
        ' One login means only the first connect logged in and the second press never tried.
        Assert.Equal(1, server.Requests.Where(Function(r) r.StartsWith("login")).Count())
    End Sub

    <Fact>
    Public Sub ADroppedLinkIsLoggedAndLoggedInAgain()
        Dim server As Server = Ui.StartServer()
        Dim f As frmMain = Ui.Main()
        Ui.Connect(server)
        server.Stop()
        server.Start()
        ' BeginInvoke queues the refresh on the form's thread without the test waiting on it, so
        ' the test can watch the label pass through the reconnect state.
        f.BeginInvoke(New MethodInvoker(Sub()
                                            f.Tabs.SelectedTab = f.MapTab
                                            Ui.Press(f.btnRefresh)
                                        End Sub))
        Ui.WaitFor(Function() f.lblConnState.Text = "Map Changing, Reconnecting")
        Ui.WaitFor(Function() f.lblConnState.Text = "Connected" AndAlso server.OpenLinks = 1)
        ' Two logins: the first connect and the one after the link dropped.
        Assert.Equal(2, server.Requests.Where(Function(r) r.StartsWith("login")).Count())
        Assert.Contains("Disconnected, Retrying Connection...", File.ReadAllText(Path.Combine(Ui.Folder, "settings", "rcon.log")))
    End Sub

    ''' <summary>Holds the reply to the first login until the client has given up on it and opened
    ''' a second link.</summary>
    Private Class SlowFirstLogin
        Inherits StringWriter
        Public Server As Server
        ''' <summary>
        ''' Set by the first login line, so later logins pass straight through.
        ''' </summary>
        Private held As Boolean

        Public Overrides Sub WriteLine(ByVal value As String)
            ' Only the first line starting with "> login" is held; every other line returns at
            ' once.
            If held OrElse Not value.StartsWith("> login") Then Return
            held = True
            ' Blocks the writing thread, polling every 10 ms, until the client has a second link
            ' open.
            Do Until Server.OpenLinks = 2
                Threading.Thread.Sleep(10)
            Loop
        End Sub
    End Class

    <Fact>
    Public Sub ALoginReplyThatNeverComesIsLoggedInAgain()
        Dim server As Server = Ui.StartServer()
        Dim f As frmMain = Ui.Main()
        server.Log = New SlowFirstLogin With {.Server = server}
        Ui.ShortWaits(True)
        Try
            ' Short waits let the client give up on the held login quickly and log in again on a
            ' new link.
            Assert.Empty(Ui.Connect(server))
        Finally
            Ui.ShortWaits(False)
        End Try
        Ui.Run(Sub()
                   Assert.Equal("Connected", f.lblConnState.Text)
                   Assert.Equal("Disconnect", f.btnConnect.Text)
               End Sub)
        Assert.Equal(2, server.Requests.Where(Function(r) r.StartsWith("login")).Count())
    End Sub

    <Fact>
    Public Sub EachReplyWaitGetsTheWholeTimeout()
        Dim server As Server = Ui.StartServer()
        Dim f As frmMain = Ui.Main()
        Ui.Connect(server)
        Ui.ShortWaits(True)
        Try
            Ui.Run(Sub()
                       f.Tabs.SelectedTab = f.MapTab
                       Ui.Press(f.btnRefresh)
                       ' Busy past the timeout that the last reply wait started.
                       Threading.Thread.Sleep(1200)
                       Ui.Press(f.btnRefresh)
                       ' The second refresh still fills all five map rows.
                       Assert.Equal(5, Ui.Rows(f.MapGrid).Count)
                   End Sub)
        Finally
            Ui.ShortWaits(False)
        End Try
        ' A single login shows the second reply wait got its own full timeout instead of dropping
        ' the link.
        Assert.Equal(1, server.Requests.Where(Function(r) r.StartsWith("login")).Count())
    End Sub
End Class
