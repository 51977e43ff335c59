''' <summary>
''' Checks the main window at start-up: its title, the seven tabs in order, the disconnected state
''' with the action buttons disabled, and the session header in rcon.log.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensDisconnectedWithItsTabsAndLogsTheSession()
        Dim f As frmMain = Ui.Main()
        Ui.Run(Sub()
                   ' Earlier tests may leave the shared window linked, so it is disconnected
                   ' first.
                   If f.btnConnect.Text = "Disconnect" Then Ui.Press(f.btnConnect)
                   Assert.Equal("Battlefield 2 Remote Server Manager", f.Text.Substring(0, 35))
                   Assert.Equal(New String() {"ConnectTab", "MapTab", "PlayerTab", "BanTab", "SettingsTab", "ConsoleTab", "HelpTab"},
                                f.Tabs.TabPages.Cast(Of TabPage)().Select(Function(p) p.Name).ToArray())
                   Assert.Equal("Disconnected", f.lblConnState.Text)
                   For Each b As Button In {f.btnRefresh, f.btnChangeMap, f.btnKickPlayer, f.btnAddIPBan, f.btnSend, f.btnApplySetup}
                       Assert.False(b.Enabled, b.Name)
                   Next
               End Sub)
        Assert.Contains("## Battlefield 2 RCON Session Started ##", File.ReadAllText(Path.Combine(Ui.Folder, "settings", "rcon.log")))
    End Sub
End Class
