''' <summary>
''' Covers server profiles kept in the settings folder. Fill types a profile into the Connect tab,
''' the buttons add, update and delete it, and Saved reads back the files written: one per profile,
''' plus servers.con listing the names. The theory runs a second copy of the program in its own
''' folder and process, leaves it one of two ways, then starts it again to print the profile it
''' restores.
''' </summary>
Public Class ProfileTests
    Private ReadOnly f As frmMain = Ui.Main()

    Private Function Saved(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(Ui.Folder, "settings", name)).Trim()
    End Function

    Private Sub Fill(ByVal name As String, ByVal password As String)
        Ui.Run(Sub()
                   f.cboServers.Text = name
                   f.txtIPAddress.Text = "127.0.0.1"
                   f.txtPort.Text = "4711"
                   f.txtGSQuery.Text = "29900"
                   f.txtPassword.Text = password
               End Sub)
    End Sub

    <Fact>
    Public Sub AddChooseUpdateAndDeleteProfiles()
        Fill("Alpha", "pw1")
        Assert.Equal({"New Server Profile Created Successfully."}, Ui.Answer(Sub() Ui.Press(f.btnAdd)))
        Fill("Bravo", "pw3")
        Ui.Answer(Sub() Ui.Press(f.btnAdd))
        ' A profile file holds the address, port, query port and password, each quoted and
        ' followed by a comma.
        Assert.Equal("""127.0.0.1"",""4711"",""29900"",""pw1"",", Saved("Alpha.con"))
        Assert.Contains("""Alpha"",""Bravo"",", Saved("servers.con"))

        ' Choosing Alpha in the list loads its saved fields back into the boxes.
        Ui.Run(Sub()
                   f.cboServers.SelectedIndex = f.cboServers.Items.IndexOf("Alpha")
                   Assert.Equal("pw1", f.txtPassword.Text)
                   f.txtPassword.Text = "pw2"
               End Sub)
        Assert.Equal({"Server Profile Updated Successfully."}, Ui.Answer(Sub() Ui.Press(f.btnUpdate)))
        Assert.Equal("""127.0.0.1"",""4711"",""29900"",""pw2"",", Saved("Alpha.con"))

        ' These five bring the total to seven, so deleting Alpha must keep both Bravo and the last
        ' one, Golf.
        For Each name As String In {"Charlie", "Delta", "Echo", "Foxtrot", "Golf"}
            Fill(name, "pw")
            Ui.Answer(Sub() Ui.Press(f.btnAdd))
        Next
        Ui.Run(Sub() f.cboServers.Text = "Alpha")
        ' Answering No keeps the file.
        Ui.Answer(Sub() Ui.Press(f.btnDel), "No")
        Assert.True(File.Exists(Path.Combine(Ui.Folder, "settings", "Alpha.con")))
        Assert.Equal({"Are you sure you want to delete this profile?", "Server Profile Deleted Successfully."}, Ui.Answer(Sub() Ui.Press(f.btnDel), "Yes"))
        Assert.False(File.Exists(Path.Combine(Ui.Folder, "settings", "Alpha.con")))
        Assert.DoesNotContain("Alpha", Saved("servers.con"))
        Ui.Run(Sub()
                   Assert.DoesNotContain("Alpha", f.cboServers.Items.Cast(Of String)())
                   Assert.Contains("Bravo", f.cboServers.Items.Cast(Of String)())
                   Assert.Contains("Golf", f.cboServers.Items.Cast(Of String)())
               End Sub)
        Assert.Contains("Golf", Saved("servers.con"))
    End Sub

    <Theory>
    <InlineData("exit")>
    <InlineData("close")>
    Public Sub LeavingSavesSettingsClosesTheLinkAndTheNextStartRestoresTheProfile(ByVal way As String)
        Dim server As Server = Ui.StartServer()
        ' Each run gets a fresh folder named after the way out, so settings from the shared test
        ' folder do not leak in.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "bf2rcon-" & way & "-" & Guid.NewGuid().ToString("N"))
        Ui.StartProcess(folder, way, CStr(server.Port), CStr(server.QueryPort))
        ' No link is left open on the server after the program ends.
        Assert.Equal(0, server.OpenLinks)
        Assert.Contains("Disconnected", File.ReadAllText(Path.Combine(folder, "settings", "rcon.log")))
        Assert.StartsWith("""Local"",#TRUE#,#FALSE#,#FALSE#,3600,", File.ReadAllText(Path.Combine(folder, "settings", "settings.con")))
        ' The "show" run prints the restored profile and options joined by bars, with the password
        ' taken from Ui.
        Assert.Equal("Local|127.0.0.1|" & server.Port & "|" & server.QueryPort & "|secret|True|False|False|3600|False|True",
                     Ui.StartProcess(folder, "show").Split(ControlChars.Lf)(0))
    End Sub
End Class
