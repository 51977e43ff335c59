''' <summary>Screens from another version that the main window does not open: each test does the
''' caller's part and opens the screen over the connected main window.</summary>
Public Class OtherScreenTests
    ''' <summary>
    ''' Ui.Main starts the program only on its first call, so all test classes drive one shared main
    ''' window, and settings left by one test can reach the next.
    ''' </summary>
    Private ReadOnly f As frmMain = Ui.Main()

    ''' <summary>Opens frmBanPlayer for a player of the Axis grid, as its caller would.</summary>
    Private Function OpenBan(ByVal server As Server, ByVal name As String) As frmBanPlayer
        ' This is filled inside Run, which waits for the lambda, because the form must be made on
        ' the program's thread.
        Dim ban As frmBanPlayer = Nothing
        Ui.Run(Sub()
                   Ui.ShowTab(f.AxisGrid)
                   f.AxisorAllied = True
                   ' The caller's part is the name, the id from the server's list narrowed to
                   ' Short, the reason, and the AxisGrid row as text. For an unknown name, Find
                   ' returns Nothing and .Id throws.
                   ban = New frmBanPlayer With {.PlayerToBeBanned = name, .BannedPlayerID = CShort(server.Players.Find(Function(p) p.Name = name).Id),
                                                .BanMessage = "for cheating", .RowToRemove = CStr(Ui.RowOf(f.AxisGrid, name))}
                   ' Show, not ShowDialog, so Run returns and later calls can tick a method and
                   ' press Confirm.
                   ban.Show()
               End Sub)
        Return ban
    End Function

    ''' <summary>
    ''' Each of three methods must send its own round ban and drop the player from both the grid and
    ''' the server. A fourth player then covers the ModManager method and its banned-by name.
    ''' </summary>
    <Fact>
    Public Sub BanPlayerSendsEachMethodsBanAndDropsTheRow()
        Dim server As Server = Ui.StartServer()
        Ui.Connect(server)
        Ui.SetOptions(Sub(o)
                          o.radBanRound.Checked = True
                          o.radBF2CC.Checked = True
                      End Sub)
        ' Each key holds the name and the expected request, split on the bar. Red Fox, id 1, gets
        ' "exec admin.banplayer 1 round for cheating", while PB_SV_Ban takes the name, not the id.
        Dim methods As New Dictionary(Of String, Func(Of frmBanPlayer, RadioButton)) From {
            {"Red Fox|exec admin.banplayer 1 round for cheating", Function(b) b.radIP}, {"Iron|exec admin.banplayerkey 2 round for cheating", Function(b) b.radCD},
            {"Lotus|exec PB_SV_Ban Lotus for cheating", Function(b) b.radPB}}
        For Each method As KeyValuePair(Of String, Func(Of frmBanPlayer, RadioButton)) In methods
            Dim name As String = method.Key.Split("|"c)(0)
            Dim ban As frmBanPlayer = OpenBan(server, name)
            Ui.Run(Sub()
                       method.Value(ban).Checked = True
                       Ui.Press(ban, "Confirm")
                   End Sub)
            Assert.Equal(method.Key.Split("|"c)(1), server.Requests.Last())
            Assert.DoesNotContain(name, Ui.Column(f.AxisGrid, 1))
            Assert.DoesNotContain(server.Players, Function(p) p.Name = name)
        Next
        ' The IP method records the address and the key method records the hash, each with the
        ' length "round".
        Assert.Contains({"10.0.0.11", "round"}, server.IPBans)
        Assert.Contains({"11111111111111111111111111111111", "round"}, server.KeyBans)

        ' Cheater joins after connecting, so Refresh is needed before OpenBan can find his row.
        server.Players.Add(New Player With {.Id = 8, .Name = "Cheater", .Team = 1, .Address = "10.0.0.40:2308", .Hash = New String("8"c, 32)})
        Ui.Run(Sub() Ui.Press(f.btnRefresh))
        Dim mm As frmBanPlayer = OpenBan(server, "Cheater")
        Ui.Run(Sub()
                   ' The method is enabled because StartServer defaults to ModManager, and the
                   ' banned-by box starts as ADMIN.
                   Assert.True(mm.radMM.Enabled)
                   mm.radMM.Checked = True
                   Assert.Equal("ADMIN", mm.txtBannedBy.Text)
                   mm.txtBannedBy.Text = "Head Admin"
               End Sub)
        ' A name with a space is refused by message box, and the screen stays open for the retry.
        Assert.Equal({"You cannot have spaces in your admin name."}, Ui.Answer(Sub() Ui.Press(mm, "Confirm")))
        Ui.Run(Sub()
                   mm.txtBannedBy.Text = "HeadAdmin"
                   Ui.Press(mm, "Confirm")
               End Sub)
        ' The ModManager request gives the id, the banned-by name and the length in that order,
        ' then the reason in quotes.
        Assert.Equal("banby 8 HeadAdmin round ""for cheating""", server.Requests.Last())
        Assert.Contains({New String("8"c, 32), "round"}, server.KeyBans)
        Assert.DoesNotContain("Cheater", Ui.Column(f.AxisGrid, 1))
    End Sub

    ''' <summary>
    ''' Without ModManager the ModManager method is disabled. Confirm with no method ticked by the
    ''' test sends admin.banplayer with Iron's id 2 and perm but without the reason, which goes to
    ''' chat instead.
    ''' </summary>
    <Fact>
    Public Sub BanPlayerWithoutModManagerSaysTheReasonAndOffersNoModManagerBan()
        Dim server As Server = Ui.StartServer(modManager:=False)
        Ui.Connect(server)
        Ui.SetOptions(Sub(o) o.radbanPerm.Checked = True)
        Dim ban As frmBanPlayer = OpenBan(server, "Iron")
        Ui.Run(Sub()
                   Assert.False(ban.radMM.Enabled)
                   Ui.Press(ban, "Confirm")
               End Sub)
        Assert.Equal("Banning player Iron for cheating", server.Chat.Last()(3))
        Assert.Equal("exec admin.banplayer 2 perm", server.Requests.Last())
    End Sub

    ''' <summary>
    ''' Each screen is opened with no caller set-up. On Cancel or Close it must put the grid
    ''' selection colours back (crimson on white for Axis, medium blue on white for Allied) and
    ''' dispose itself.
    ''' </summary>
    <Fact>
    Public Sub CancelAndCloseRestoreTheGridsSelectionColours()
        Ui.Connect(Ui.StartServer())
        Dim check As Action(Of Form, String) = Sub(screen, caption)
                                                   Ui.Run(Sub()
                                                              ' The colours are set to yellow first, so only the
                                                              ' screen's own reset can pass the check.
                                                              f.AxisGrid.SelectionBackColor = Color.Yellow
                                                              f.AlliedGrid.SelectionForeColor = Color.Yellow
                                                              screen.Show()
                                                              Ui.Press(screen, caption)
                                                              Assert.Equal({Color.White, Color.Crimson, Color.White, Color.MediumBlue},
                                                                           {f.AxisGrid.SelectionBackColor, f.AxisGrid.SelectionForeColor, f.AlliedGrid.SelectionBackColor, f.AlliedGrid.SelectionForeColor})
                                                              Assert.True(screen.IsDisposed)
                                                          End Sub)
                                               End Sub
        Dim ban As frmBanPlayer = Nothing
        Dim info As frmDetailedPlayerInfo = Nothing
        Ui.Run(Sub()
                   ban = New frmBanPlayer()
                   info = New frmDetailedPlayerInfo()
               End Sub)
        check(ban, "Cancel")
        check(info, "Close")
    End Sub

    <Fact>
    Public Sub AddBadWordAddsAKickOrBanWordAndShowsTheLists()
        Dim server As Server = Ui.StartServer()
        Ui.Connect(server)
        ' Both radio buttons follow the flag, so the choice does not rest on the screen's default.
        Dim add As Action(Of String, Boolean) = Sub(word, kick)
                                                    Ui.Run(Sub()
                                                               Dim screen As New frmAddBadWord()
                                                               screen.Show()
                                                               screen.txtBadWord.Text = word
                                                               screen.radBanWord.Checked = Not kick
                                                               screen.radKickWord.Checked = kick
                                                               Ui.Press(screen, "Add Kick/Ban Word")
                                                           End Sub)
                                                End Sub
        add("noob", True)
        add("cheat", False)
        Assert.Equal({"noob"}, server.KickWords)
        Assert.Equal({"cheat"}, server.BanWords)
        ' The console ends with each list: its header, one word per line, then a blank line.
        Ui.Run(Sub() Assert.EndsWith("Kick Words:" & vbCrLf & "noob" & vbCrLf & vbCrLf & "Ban Words:" & vbCrLf & "cheat" & vbCrLf & vbCrLf, f.txtConsole.Text))
        ' An empty word gets a message box and is not added.
        Assert.Equal({"Please enter a word to add to the list"}, Ui.Answer(Sub() add("", True)))
        Assert.Single(server.KickWords)
    End Sub

    <Fact>
    Public Sub AddMsgAddsATimedMessageAndShowsThem()
        Dim server As Server = Ui.StartServer()
        Ui.Connect(server)
        Dim screen As frmAddMsg = Nothing
        Ui.Run(Sub()
                   screen = New frmAddMsg()
                   screen.Show()
               End Sub)
        ' Pressing Add with no announcement gives a message box and leaves the screen open.
        Assert.Equal({"Please enter a message for the announcment to be made"}, Ui.Answer(Sub() Ui.Press(screen, "Add")))
        Ui.Run(Sub()
                   Assert.False(screen.IsDisposed)
                   screen.txtStartDelay.Text = "30"
                   screen.txtInterval.Text = "300"
                   screen.txtEnterAnnouncement.Text = "Visit our forum"
                   ' Delay 30, interval 300 and the text are stored as "30 300 Visit our forum",
                   ' and the screen closes.
                   Ui.Press(screen, "Add")
                   Assert.True(screen.IsDisposed)
                   Assert.EndsWith("Timed Messages:" & vbCrLf & "30 300 Visit our forum" & vbCrLf & vbCrLf, f.txtConsole.Text)
               End Sub)
        Assert.Equal({"30 300 Visit our forum"}, server.TimedMessages)

        ' With the server stopped, the Add below gets no reply; ShortWaits makes the failure come
        ' within seconds.
        server.Stop()
        Ui.ShortWaits(True)
        Try
            Assert.StartsWith("Unable to establish a connection", Ui.Answer(Sub()
                                                                                screen = New frmAddMsg()
                                                                                screen.Show()
                                                                                screen.txtEnterAnnouncement.Text = "Server restarts soon"
                                                                                Ui.Press(screen, "Add")
                                                                            End Sub).Single())
        Finally
            ' The waits are restored in Finally because later tests share the window.
            Ui.ShortWaits(False)
        End Try
        ' The screen closes even though the send failed.
        Ui.Run(Sub() Assert.True(screen.IsDisposed))
    End Sub
End Class
