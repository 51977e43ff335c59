Public Class BanTests
    Private ReadOnly server As Server = Ui.StartServer()
    Private ReadOnly f As frmMain = Ui.Main()
    Private Const Key As String = "abcdefabcdefabcdefabcdefabcdef12"

    Public Sub New()
        Ui.Connect(server)
        ' Every test starts with permanent bans chosen, so a ban added without changing options is
        ' expected as perm.
        Ui.SetOptions(Sub(o) o.radbanPerm.Checked = True)
    End Sub

    <Fact>
    Public Sub RefreshListsTheServersBans()
        ' Editing under the server's lock keeps this change from interleaving with any other code
        ' that locks the same object.
        SyncLock server
            server.IPBans.Add({"10.5.5.5", "round"})
            server.KeyBans.Clear()
        End SyncLock
        Ui.Run(Sub()
                   f.Tabs.SelectedTab = f.BanTab
                   Ui.Press(f.btnRefresh)
               End Sub)
        ' The seeded ban comes first and the added one after it, each row joined into "address
        ' type".
        Assert.Equal({"10.0.0.99 perm", "10.5.5.5 round"}, Ui.Shown(f.IPBanGrid).Select(Function(r) String.Join(" ", r)))
        Assert.Empty(Ui.Shown(f.KeyBanGrid))
    End Sub

    <Fact>
    Public Sub AddIPBanAndAddKeyBanBanWhatIsTyped()
        ' The request count taken here shows that both rejected inputs fail before anything is
        ' sent to the server.
        Dim sent As Integer = server.Requests.Count
        Assert.Equal({"Please Enter a Valid I.P Address."}, Ui.Answer(Sub() Ui.Press(f.btnAddIPBan)))
        ' "abc" is refused, while the 32-character Key used below is accepted.
        Ui.Run(Sub() f.txtAddKeyBan.Text = "abc")
        Assert.Equal({"Please Enter a Valid Key Hash."}, Ui.Answer(Sub() Ui.Press(f.btnAddKeyBan)))
        Assert.Equal(sent, server.Requests.Count)

        ' Emptying the IP list first lets Single() below prove that exactly one IP ban was added.
        SyncLock server
            server.IPBans.Clear()
        End SyncLock
        Ui.Run(Sub()
                   f.txtAddKeyBan.Text = Key
                   Ui.Press(f.btnAddKeyBan)
               End Sub)
        Assert.Contains({Key, "perm"}, Ui.Shown(f.KeyBanGrid))
        ' The IP ban added next is expected as round because the option is changed before its
        ' button is pressed.
        Ui.SetOptions(Sub(o) o.radBanRound.Checked = True)
        Ui.Run(Sub()
                   f.txtAddIPBan.Text = "10.7.7.7"
                   Ui.Press(f.btnAddIPBan)
               End Sub)
        Assert.Equal({"10.7.7.7", "round"}, server.IPBans.Single())
        Assert.Equal({"10.7.7.7", "round"}, Ui.Shown(f.IPBanGrid).Single())
    End Sub

    <Fact>
    Public Sub RemoveTakesTheSelectedBanOff()
        ' With no row clicked, each Remove button only prompts; clicking row 0, the single seeded
        ' ban, then removes it from both server and grid.
        Assert.Equal({"Please Select an I.P Address to remove first."}, Ui.Answer(Sub() Ui.Press(f.btnRemoveIP)))
        Ui.Run(Sub()
                   Ui.ClickRow(f.IPBanGrid, 0)
                   Ui.Press(f.btnRemoveIP)
               End Sub)
        Assert.Empty(server.IPBans)
        Assert.Empty(Ui.Shown(f.IPBanGrid))
        Assert.Equal({"Please Select a Key Hash to remove first."}, Ui.Answer(Sub() Ui.Press(f.btnRemoveKey)))
        Ui.Run(Sub()
                   Ui.ClickRow(f.KeyBanGrid, 0)
                   Ui.Press(f.btnRemoveKey)
               End Sub)
        Assert.Empty(server.KeyBans)
        Assert.Empty(Ui.Shown(f.KeyBanGrid))
    End Sub

    <Fact>
    Public Sub ClearBanListsEmptiesBothLists()
        ' Answering No leaves the seeded IP ban in place; Yes empties both lists on the server and
        ' in both grids.
        Ui.Answer(Sub() Ui.Press(f.btnClearBanlists), "No")
        Assert.Single(server.IPBans)
        Ui.Answer(Sub() Ui.Press(f.btnClearBanlists), "Yes")
        Assert.Empty(server.IPBans)
        Assert.Empty(server.KeyBans)
        Assert.Empty(Ui.Shown(f.IPBanGrid))
        Assert.Empty(Ui.Shown(f.KeyBanGrid))
    End Sub

    <Fact>
    Public Sub OptionsTakeEffectOnCloseAndAreShownAgain()
        ' The starting AutoRefresh is kept so the test can toggle it and compare either way round.
        Dim refresh As Boolean = f.AutoRefresh
        Ui.SetOptions(Sub(o)
                       o.radTimeBan.Checked = True
                       o.txtBanTime.Text = "900"
                       o.radGS.Checked = True
                       o.chkAutoRefresh.Checked = Not o.chkAutoRefresh.Checked
                   End Sub)
        ' The order is banPerm, BanRound, BanTime, so only the timed ban choice is expected to be
        ' set.
        Assert.Equal({False, False, True}, {f.banPerm, f.BanRound, f.BanTime})
        Assert.Equal("900", f.BanTimeVal)
        Assert.False(f.UseBF2CC)
        Assert.Equal(Not refresh, f.AutoRefresh)
        Dim saved As String = File.ReadAllText(Path.Combine(Ui.Folder, "settings", "settings.con"))
        ' The saved file holds the options in VB Write format, booleans as #TRUE# or #FALSE# and
        ' strings quoted; trailing whitespace and commas are trimmed before its end is compared.
        Assert.EndsWith(",#FALSE#,#TRUE#,""900"",#FALSE#," & If(refresh, "#FALSE#", "#TRUE#") & ",#FALSE#", saved.TrimEnd().TrimEnd(","c))
        ' A fresh run on the same folder prints Driver's "show" line; Skip(5) drops the five
        ' profile fields, leaving banPerm, BanRound, BanTime, BanTimeVal, AutoRefresh and
        ' UseBF2CC.
        Assert.Equal({"False", "False", "True", "900", CStr(Not refresh), "False"}, Ui.StartProcess(Ui.Folder, "show").Split(ControlChars.Lf)(0).Split("|"c).Skip(5))
        Ui.SetOptions(Sub(o)
                       Assert.True(o.radTimeBan.Checked)
                       Assert.Equal("900", o.txtBanTime.Text)
                       Assert.True(o.radGS.Checked)
                       ' The check box text follows the current state: with refresh off it reads
                       ' Refresh Players, with it on Refreshing Players.
                       Assert.Equal(If(refresh, "Refresh Players", "Refreshing Players"), o.chkAutoRefresh.Text)
                       o.chkAutoRefresh.Checked = Not o.chkAutoRefresh.Checked
                   End Sub)
        ' Toggling back and closing again restores the starting AutoRefresh, so the change applies
        ' on each close, not only the first.
        Assert.Equal(refresh, f.AutoRefresh)
    End Sub

    <Fact>
    Public Sub SaveAndLoadBanList()
        Dim options As frmOptions = Nothing
        Ui.Run(Sub()
                   Ui.Press(f.btnOptions)
                   options = Application.OpenForms.OfType(Of frmOptions)().Single()
               End Sub)
        ' Save writes the server's current lists, the seeded IP and key bans, to banlist.con.
        Assert.Equal({"Ban List saved to banlist.con"}, Ui.Answer(Sub() Ui.Press(options, "Save Ban List")))
        SyncLock server
            server.IPBans.Clear()
            server.KeyBans.Clear()
        End SyncLock
        ' After the server's lists are emptied, loading with Yes sends both saved bans back and
        ' refills the IP grid.
        Ui.Answer(Sub() Ui.Press(options, "Load Ban List"), "Yes")
        Assert.Equal({"10.0.0.99", "perm"}, server.IPBans.Single())
        Assert.Equal({"99999999999999999999999999999999", "round"}, server.KeyBans.Single())
        Assert.Equal({"10.0.0.99", "perm"}, Ui.Shown(f.IPBanGrid).Single())

        ' A ban list file cut short fails to load, and the next save still works.
        File.WriteAllText(Path.Combine(Ui.Folder, "settings", "banlist.con"), "2" & vbCrLf & """10.1.1.1"",""perm""" & vbCrLf)
        ' The header declares two entries but only one follows, and the load error is expected as
        ' the last message shown.
        Assert.Equal("Unable to load Ban List", Ui.Answer(Sub() Ui.Press(options, "Load Ban List"), "Yes").Last())
        Assert.Equal({"Ban List saved to banlist.con"}, Ui.Answer(Sub() Ui.Press(options, "Save Ban List")))
        Ui.Run(Sub() Ui.Press(options, "Close"))
        ' Close is expected to dispose the options form, not just hide it.
        Assert.True(options.IsDisposed)
    End Sub
End Class
