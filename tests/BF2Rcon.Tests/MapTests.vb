''' <summary>
''' Tests the map tab of frmMain against a server from Ui.StartServer whose rotation starts with
''' five maps, kubra_dam to strike_at_karkand, with map 0 current. Each Fact gets a new server and
''' form, connected by the constructor. Column 0 of MapGrid marks the Current and Next rows, and
''' each row reads marker, index, map name, then mode and player count joined by a space. Tests
''' compare that column and the server's CurrentMap, NextMap, Maps and Requests after each button
''' press.
''' </summary>
Public Class MapTests
    Private ReadOnly server As Server = Ui.StartServer()
    Private ReadOnly f As frmMain = Ui.Main()

    Public Sub New()
        Ui.Connect(server)
    End Sub

    <Fact>
    Public Sub RefreshShowsTheServersCurrentAndNextMaps()
        server.CurrentMap = 3
        server.NextMap = 4
        Ui.Run(Sub()
                   f.Tabs.SelectedTab = f.MapTab
                   Ui.Press(f.btnRefresh)
               End Sub)
        ' With CurrentMap 3 and NextMap 4 the markers sit on the last two of the five rows.
        Assert.Equal({"", "", "", "Current", "Next"}, Ui.Column(f.MapGrid, 0))
        Ui.Run(Sub() Assert.Equal({"Next", "4", "strike_at_karkand", "gpm_cq 32"}, Ui.Rows(f.MapGrid)(4)))

        ' A rotation longer than the 30 maps the list holds fails, and says so.
        SyncLock server
            ' Five maps plus 26 makes 31, one more than the list holds.
            For i As Integer = 1 To 26
                server.Maps.Add({"map" & i, "gpm_cq", "32"})
            Next
        End SyncLock
        Ui.Run(Sub()
                   Ui.Press(f.btnRefresh)
                   ' The failed map load leaves the program connected with Refresh usable, and is
                   ' only written to rcon.log.
                   Assert.Equal("Connected", f.lblConnState.Text)
                   Assert.True(f.btnRefresh.Enabled)
               End Sub)
        Assert.Contains("Unable to Get Map List", File.ReadAllText(Path.Combine(Ui.Folder, "settings", "rcon.log")))
    End Sub

    <Fact>
    Public Sub ChangeMapRunsTheSelectedMapAfterTheMapChangeWait()
        Ui.Run(Sub()
                   Ui.ClickRow(f.MapGrid, 2)
                   Ui.Press(f.btnChangeMap)
                   Assert.True(f.lblMapChanging.Visible)
                   Assert.False(f.btnChangeMap.Enabled)
               End Sub)
        ' Row 2 is run by setting it as the next level and then running the next level, in that
        ' order.
        Assert.Equal({"exec admin.nextLevel 2", "exec admin.runNextLevel"}, server.Requests.Skip(server.Requests.Count - 2))
        Assert.Equal(2, server.CurrentMap)
        Ui.WaitFor(Function() Not f.lblMapChanging.Visible)
        ' After the wait the list is reloaded with Current on row 2 and Next on the row after it.
        Assert.Equal({"", "", "Current", "Next", ""}, Ui.Column(f.MapGrid, 0))
        Ui.Run(Sub() Assert.True(f.btnChangeMap.Enabled))

        Dim sent As Integer = server.Requests.Count
        ' The reload is expected to leave no map selected, so pressing again only prompts and
        ' sends nothing.
        Assert.Equal({"Please Select a Map to run first."}, Ui.Answer(Sub() Ui.Press(f.btnChangeMap)))
        Assert.Equal(sent, server.Requests.Count)
    End Sub

    <Fact>
    Public Sub SetNextRunNextAndRestartMap()
        Ui.Run(Sub()
                   Ui.ClickRow(f.MapGrid, 3)
                   Ui.Press(f.btnSetNextMap)
               End Sub)
        Assert.Equal(3, server.NextMap)
        ' Only the Next marker moves; Current stays on row 0.
        Assert.Equal({"Current", "", "", "Next", ""}, Ui.Column(f.MapGrid, 0))

        Ui.Run(Sub() Ui.Press(f.btnRunNextMap))
        Assert.Equal(3, server.CurrentMap)
        Ui.WaitFor(Function() Not f.lblMapChanging.Visible)
        ' Running the next map makes row 3 current and row 4 next.
        Assert.Equal({"", "", "", "Current", "Next"}, Ui.Column(f.MapGrid, 0))

        ' Each restart press asks once; No restarts nothing, Yes restarts once and resets the
        ' first player's score to 0.
        Assert.Single(Ui.Answer(Sub() Ui.Press(f.btnRestartMap), "No"))
        Assert.Equal(0, server.Restarts)
        Assert.Single(Ui.Answer(Sub() Ui.Press(f.btnRestartMap), "Yes"))
        Assert.Equal(1, server.Restarts)
        Assert.Equal(0, server.Players(0).Score)
    End Sub

    <Fact>
    Public Sub AddMapAppendsToTheRotation()
        Dim addMap As frmAddMap = Nothing
        Ui.Run(Sub()
                   Ui.Press(f.btnAddMap)
                   addMap = Application.OpenForms.OfType(Of frmAddMap)().Single()
                   ' The map choices are the rotation's names, in rotation order.
                   Assert.Equal({"kubra_dam", "sharqi_peninsula", "dalian_plant", "gulf_of_oman", "strike_at_karkand"}, addMap.cboMaps.Items.Cast(Of String)())
                   addMap.cboPlayers.Text = ""
               End Sub)
        ' An empty player count is refused before any maplist.append request is sent.
        Assert.Equal({"Invalid map infomation to add to Map List."}, Ui.Answer(Sub() Ui.Press(addMap, "Add Map")))
        Assert.DoesNotContain(server.Requests, Function(r) r.StartsWith("exec maplist.append"))
        Ui.Run(Sub()
                   addMap.cboMaps.Text = "road_to_jalalabad"
                   addMap.cboMode.SelectedIndex = 0
                   addMap.cboPlayers.SelectedItem = "16"
                   Ui.Press(addMap, "Add Map")
               End Sub)
        ' cboMode index 0 gives gpm_cq, so the new map becomes the sixth entry with 16 players.
        Assert.Equal({"road_to_jalalabad", "gpm_cq", "16"}, server.Maps(5))
        Ui.Run(Sub()
                   Assert.True(addMap.IsDisposed)
                   ' The dialog closes and the grid shows the new map as row 5, index 5, with no
                   ' marker.
                   Assert.Equal({"", "5", "road_to_jalalabad", "gpm_cq 16"}, Ui.Rows(f.MapGrid)(5))
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveMapTakesTheSelectedMapOut()
        Ui.Run(Sub()
                   Ui.ClickRow(f.MapGrid, 2)
                   Ui.Press(f.btnSetNextMap)
               End Sub)
        ' Pressing Set Next is expected to leave no row selected, so Remove asks for a map first.
        Assert.Equal({"Please Select a map to remove"}, Ui.Answer(Sub() Ui.Press(f.btnRemoveMap)))
        Ui.Run(Sub() Ui.ClickRow(f.MapGrid, 1))
        ' The confirmation names the selected map, here row 1, sharqi_peninsula.
        Assert.Equal({"Are you sure you wish to remove sharqi_peninsula from the rotation?"}, Ui.Answer(Sub() Ui.Press(f.btnRemoveMap), "Yes"))
        Assert.Equal({"kubra_dam", "dalian_plant", "gulf_of_oman", "strike_at_karkand"}, server.Maps.Select(Function(m) m(0)))
        Ui.Run(Sub() Assert.Equal({"kubra_dam", "dalian_plant", "gulf_of_oman", "strike_at_karkand"}, Ui.Rows(f.MapGrid).Select(Function(r) r(2))))
    End Sub

    <Fact>
    Public Sub SaveAndLoadMapList()
        Assert.Equal({"Current Map List saved to maplist.con"}, Ui.Answer(Sub() Ui.Press(f.btnSaveMapList)))
        ' The file starts with the map count, then one quoted mapList.append line per map;
        ' splitting on commas and line breaks and taking three checks the count and the first two
        ' maps.
        Assert.Equal({"5", """mapList.append kubra_dam gpm_cq 32""", """mapList.append sharqi_peninsula gpm_cq 32"""},
                     File.ReadAllText(Path.Combine(Ui.Folder, "settings", "maplist.con")).Split({","c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Take(3))
        Dim saved As String() = server.Maps.Select(Function(m) String.Join(" ", m)).ToArray()
        ' Reversing and dropping the first entry changes both order and length, so an exact match
        ' after Load proves the saved file was used.
        server.Maps.Reverse()
        server.Maps.RemoveAt(0)
        Assert.Single(Ui.Answer(Sub() Ui.Press(f.btnLoadMaplist), "Yes"))
        Assert.Equal(saved, server.Maps.Select(Function(m) String.Join(" ", m)))
        Ui.Run(Sub() Assert.Equal(5, Ui.Rows(f.MapGrid).Count))
    End Sub
End Class
