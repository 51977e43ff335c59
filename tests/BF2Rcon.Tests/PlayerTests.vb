''' <summary>
''' Drives the player tab of the shared main window against a server started in each test. Each test
''' checks what the grids show and what requests, chat and ban lists the server records. Players are
''' chosen with Tick, which clicks a player's row; buttons and menu items then act on the ticked
''' players, and Ui.Answer answers the confirmation and reason boxes. The sample data loaded by
''' StartServer fixes the names, ids, scores and hashes the assertions use. Connect comes first in
''' each test, since it closes any link left open by an earlier test.
''' </summary>
Public Class PlayerTests
    Private ReadOnly f As frmMain = Ui.Main()

    ''' <summary>
    ''' Column 1 holds the name. The row comes from RowOf and is -1 when the name is not shown.
    ''' </summary>
    Private Sub Tick(ByVal grid As DataGrid, ByVal name As String)
        Ui.ClickRow(grid, Ui.RowOf(grid, name))
    End Sub

    ''' <summary>
    ''' Index 3 of the last chat entry holds the text said.
    ''' </summary>
    Private Function Said(ByVal server As Server) As String
        Return server.Chat.Last()(3)
    End Function

    <Fact>
    Public Sub WithModManagerTheGridsHoldEachTeamHighestScoreFirst()
        Ui.Connect(Ui.StartServer())
        Ui.Run(Sub()
                   ' Rows join columns 1 to 3: name, score and ping. Each team is ordered by
                   ' score, so Red Fox has 42, then Iron 17, then Lotus 5.
                   Assert.Equal({"Red Fox 42 35", "Iron 17 80", "Lotus 5 120"}, Ui.Rows(f.AxisGrid).Select(Function(r) r(1) & " " & r(2) & " " & r(3)))
                   Assert.Equal({"Bravo Six 33 50", "Hawk 25 64", "Maverick 9 99"}, Ui.Rows(f.AlliedGrid).Select(Function(r) r(1) & " " & r(2) & " " & r(3)))
                   Assert.Equal("Number of Chinese players: 3", f.lblAxisPlayers.Text)
                   Assert.Equal("Number of US Army players: 3", f.lblAlliedPlayers.Text)
                   Assert.Equal("T: 250", f.lblAxisTickets.Text)
                   Assert.Equal("T: 240", f.lblAlliedTickets.Text)
                   Assert.Equal("Battlefield 2 Remote Server Manager - Stand-in Battlefield 2 Server", f.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutModManagerTheQueryFillsTheGrids()
        Dim server As Server = Ui.StartServer(modManager:=False)
        server.HostName = "Query Host"
        ' Without ModManager, Connect reports the switch to Gamespy, saves the last settings field
        ' as #FALSE#, and lists players with admin.listplayers. The Allied label then reads US
        ' Marine, and the title takes the HostName set above.
        Assert.Equal({"ModManager is not installed on this server. Query Mode has been changed to Gamespy from now on."}, Ui.Connect(server))
        Assert.EndsWith(",#FALSE#", File.ReadAllText(Path.Combine(Ui.Folder, "settings", "settings.con")).TrimEnd().TrimEnd(","c))
        Assert.Contains("exec admin.listplayers", server.Requests)
        Ui.Run(Sub()
                   Assert.Equal({"Red Fox 42 35", "Iron 17 80", "Lotus 5 120"}, Ui.Rows(f.AxisGrid).Select(Function(r) r(1) & " " & r(2) & " " & r(3)))
                   Assert.Equal({"Bravo Six 33 50", "Hawk 25 64", "Maverick 9 99"}, Ui.Rows(f.AlliedGrid).Select(Function(r) r(1) & " " & r(2) & " " & r(3)))
                   Assert.Equal("Number of Chinese players: 3", f.lblAxisPlayers.Text)
                   Assert.Equal("Number of US Marine players: 3", f.lblAlliedPlayers.Text)
                   Assert.Equal("Battlefield 2 Remote Server Manager - Query Host", f.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub KickKicksEveryTickedPlayerAndSaysTheReason()
        Dim server As Server = Ui.StartServer()
        Ui.Connect(server)
        Ui.Run(Sub()
                   Tick(f.AxisGrid, "Iron")
                   Tick(f.AxisGrid, "Lotus")
                   Ui.Press(f.btnKickPlayer)
               End Sub)
        ' Both ticked players go with one press, leaving only Red Fox.
        Assert.Equal({"Red Fox"}, Ui.Column(f.AxisGrid, 1))
        Assert.DoesNotContain(server.Players, Function(p) p.Name = "Iron" OrElse p.Name = "Lotus")

        ' MenuItem1 kicks with the fixed reason Team killing. MenuItem7 asks for a reason in an
        ' input box, answered with "=spawn killing", and says that reason without "for".
        Ui.Run(Sub()
                   Tick(f.AlliedGrid, "Hawk")
                   f.MenuItem1.PerformClick()
               End Sub)
        Assert.Equal(" Kicked player Hawk for Team killing", Said(server))
        Ui.Answer(Sub()
                      Tick(f.AlliedGrid, "Maverick")
                      f.MenuItem7.PerformClick()
                  End Sub, "=spawn killing")
        Assert.Equal(" Kicked player Maverick spawn killing", Said(server))
        Assert.Equal({"Bravo Six"}, Ui.Column(f.AlliedGrid, 1))
        ' Cancelling the reason box kicks no one, yet Bravo Six stays ticked, so the plain Kick
        ' button then removes him.
        Ui.Answer(Sub()
                      Tick(f.AlliedGrid, "Bravo Six")
                      f.MenuItem7.PerformClick()
                  End Sub, "Cancel")
        Assert.Contains(server.Players, Function(p) p.Name = "Bravo Six")
        Ui.Run(Sub() Ui.Press(f.btnKickPlayer))
        Assert.Empty(Ui.Column(f.AlliedGrid, 1))

        ' With both grids empty, Kick answers with a message box.
        Assert.Equal({"Please Select a Player."}, Ui.Answer(Sub() Ui.Press(f.btnKickPlayer)))
    End Sub

    <Fact>
    Public Sub BanIPAndBanKeyUseTheBanLengthFromOptions()
        Dim server As Server = Ui.StartServer()
        Ui.Connect(server)
        ' The length 600 set here is recorded with each ban below.
        Ui.SetOptions(Sub(o)
                          o.radTimeBan.Checked = True
                          o.txtBanTime.Text = "600"
                      End Sub)
        ' MenuItem8 asks for confirmation and, on Yes, bans Red Fox by address.
        Assert.Equal({"Are you sure you want to Ban Red Fox?"}, Ui.Answer(Sub()
                                                                            Tick(f.AxisGrid, "Red Fox")
                                                                            f.MenuItem8.PerformClick()
                                                                        End Sub, "Yes"))
        Assert.Equal("Banned player Red Fox's I.P Address for Team killing", Said(server))
        Assert.Contains(server.IPBans, Function(b) b(0) = "10.0.0.11" AndAlso b(1) = "600")
        Assert.Equal({"Iron", "Lotus"}, Ui.Column(f.AxisGrid, 1))

        Ui.Answer(Sub()
                      Tick(f.AlliedGrid, "Hawk")
                      Ui.Press(f.btnBanPlayerKey)
                  End Sub, "No")
        Assert.Contains("Hawk", Ui.Column(f.AlliedGrid, 1))
        ' Given Cancel then Yes, MenuItem14 and MenuItem19 open no message box and leave Hawk in
        ' the grid.
        For Each custom As MenuItem In {f.MenuItem14, f.MenuItem19}
            Assert.Empty(Ui.Answer(Sub() custom.PerformClick(), "Cancel", "Yes"))
            Assert.Contains("Hawk", Ui.Column(f.AlliedGrid, 1))
        Next
        Ui.Answer(Sub() Ui.Press(f.btnBanPlayerKey), "Yes")
        Assert.Contains(server.KeyBans, Function(b) b(0) = "44444444444444444444444444444444" AndAlso b(1) = "600")
        Assert.DoesNotContain("Hawk", Ui.Column(f.AlliedGrid, 1))

        ' The ban tab's Refresh reads both lists back, each entry as an address or hash with its
        ' length.
        Ui.Run(Sub()
                   f.Tabs.SelectedTab = f.BanTab
                   Ui.Press(f.btnRefresh)
                   Assert.Contains({"10.0.0.11", "600"}, Ui.Rows(f.IPBanGrid))
                   Assert.Contains({"44444444444444444444444444444444", "600"}, Ui.Rows(f.KeyBanGrid))
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayerInfoShowsTheSelectedPlayer()
        Ui.Connect(Ui.StartServer())
        Ui.Run(Sub()
                   Tick(f.AxisGrid, "Red Fox")
                   Ui.Press(f.btnPlayerInfo)
                   ' The Player Info button opens frmPlayer without handing it back, so the test
                   ' finds it among the open forms; Single also requires that only one is open.
                   Dim info As frmPlayer = Application.OpenForms.OfType(Of frmPlayer)().Single()
                   Assert.Equal("(ID: 1) Red Fox", info.lblPlayerName.Text)
                   Assert.Equal({"42", "10", "4", "35", "0a1b2c3d4e5f60718293a4b5c6d7e8f9", "10.0.0.11"},
                                {info.lblScore.Text, info.lblSkill.Text, info.lblDeaths.Text, info.lblPing.Text, info.lblHash.Text, info.lblIP.Text})
                   Ui.Press(info, "Close")
               End Sub)
    End Sub

    <Fact>
    Public Sub MoveSwitchesTickedPlayersToTheOtherTeam()
        Dim server As Server = Ui.StartServer()
        Ui.Connect(server)
        ' Each key is the name, followed by the arguments expected after "bf2cc switchplayer",
        ' starting with the player's id. For example, "Iron 2 1" expects "bf2cc switchplayer 2 1".
        Dim moves As New Dictionary(Of String, Action) From {
            {"Iron 2 1", Sub() Ui.Press(f.btnMovePlayer)}, {"Lotus 3 3", Sub() f.MenuItem21.PerformClick()},
            {"Hawk 5 2", Sub() f.MenuItem22.PerformClick()}, {"Maverick 6 1", Sub() f.MenuItem20.PerformClick()}}
        For Each move As KeyValuePair(Of String, Action) In moves
            Dim name As String = move.Key.Split(" "c)(0)
            ' The grid holding the player before the move decides where to tick and which grid
            ' must hold the player afterwards.
            Dim wasAxis As Boolean = Ui.Column(f.AxisGrid, 1).Contains(name)
            ' Single requires exactly one message box for each move.
            Assert.Single(Ui.Answer(Sub()
                                        Tick(If(wasAxis, f.AxisGrid, f.AlliedGrid), name)
                                        move.Value.Invoke()
                                    End Sub))
            ' Last with a filter skips any other request sent after the switch.
            Assert.Equal("bf2cc switchplayer " & move.Key.Substring(name.Length + 1), server.Requests.Last(Function(r) r.StartsWith("bf2cc switchplayer")))
            Assert.Contains(name, Ui.Column(If(wasAxis, f.AlliedGrid, f.AxisGrid), 1))
        Next
    End Sub

    <Fact>
    Public Sub RefreshAndAutoRefreshReadTheListAgain()
        Dim server As Server = Ui.StartServer()
        Ui.Connect(server)
        ' The list is changed under SyncLock on the server because the server is running.
        SyncLock server
            server.Players.Add(New Player With {.Id = 7, .Name = "Newcomer", .Team = 1, .Score = 99, .Ping = 10, .Address = "10.0.0.30:2307", .Hash = New String("7"c, 32)})
        End SyncLock
        Ui.Run(Sub()
                   f.Tabs.SelectedTab = f.PlayerTab
                   Ui.Press(f.btnRefresh)
               End Sub)
        ' Newcomer's score of 99 beats Red Fox's 42, so he heads the Axis grid as a Team 1 player.
        Assert.Equal("Newcomer", Ui.Column(f.AxisGrid, 1)(0))

        Ui.Connect(server, autoRefresh:=True)
        ' With auto refresh on, tmrPlayerUpdate is cut to 500 ms so the removal shows up without
        ' pressing Refresh.
        Ui.Run(Sub() f.tmrPlayerUpdate.Interval = 500)
        SyncLock server
            server.Players.RemoveAll(Function(p) p.Name = "Newcomer")
        End SyncLock
        Ui.WaitFor(Function() Not Ui.Rows(f.AxisGrid).Any(Function(r) r(1) = "Newcomer"))
        ' The interval is set back to 30000 for the tests that follow in the shared window.
        Ui.Run(Sub() f.tmrPlayerUpdate.Interval = 30000)
    End Sub

    <Fact>
    Public Sub AfterTheLastPlayerIsKickedBothGridsAreEmpty()
        Dim server As Server = Ui.StartServer()
        ' Only Iron is kept, so Allied is empty from the start and Axis is empty after the kick.
        server.Players.RemoveAll(Function(p) p.Name <> "Iron")
        Ui.Connect(server)
        Ui.Run(Sub()
                   Tick(f.AxisGrid, "Iron")
                   Ui.Press(f.btnKickPlayer)
               End Sub)
        Assert.Empty(Ui.Column(f.AxisGrid, 1))
        Assert.Empty(Ui.Column(f.AlliedGrid, 1))
    End Sub
End Class
