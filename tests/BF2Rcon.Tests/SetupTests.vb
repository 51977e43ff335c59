''' <summary>
''' Checks the Settings tab against a server that the constructor starts and connects afresh for
''' each test, since xUnit makes a new instance per test. Applying sends the fields to the server,
''' refreshing reads them back, and saving writes serversetup.con in the settings folder.
''' </summary>
Public Class SetupTests
    Private ReadOnly server As Server = Ui.StartServer()
    Private ReadOnly f As frmMain = Ui.Main()

    Public Sub New()
        Ui.Connect(server)
    End Sub

    <Fact>
    Public Sub ApplySetupSendsTheFieldsAndSaveSetupWritesThem()
        Ui.Run(Sub()
                   f.txtWelcomeMessage.Text = "Play fair"
                   f.chkBattleRecorder.Checked = True
                   f.chkEnableTKPunish.Checked = False
                   f.txtSpawnTime.Text = "20"
                   f.txtVehicleSFF.Text = "50"
               End Sub)
        Assert.Equal({"Setup Uploaded to Server Successfully"}, Ui.Answer(Sub() Ui.Press(f.btnApplySetup)))
        ' Ticked boxes go to the server as "1" and cleared ones as "0".
        Assert.Equal({"Play fair", "1", "0", "20", "50"}, {"welcomeMessage", "autoRecord", "tkPunishEnabled", "spawnTime", "vehicleSplashFriendlyFire"}.Select(Function(k) server.Settings(k)))

        ' The time limit is changed on the server only and the welcome box is cleared, so the
        ' refresh must read both back.
        server.Settings("timeLimit") = "45"
        Ui.Run(Sub()
                   f.txtWelcomeMessage.Text = ""
                   f.Tabs.SelectedTab = f.SettingsTab
                   Ui.Press(f.btnRefresh)
                   Assert.Equal({"Play fair", "45", "20"}, {f.txtWelcomeMessage.Text, f.txtTimeLimit.Text, f.txtSpawnTime.Text})
                   Assert.True(f.chkBattleRecorder.Checked)
               End Sub)

        Assert.Equal({"Server Setup written to serversetup.con"}, Ui.Answer(Sub() Ui.Press(f.btnSaveSetup)))
        ' The file is comma-separated. Trimming the final comma leaves 21 records, with texts
        ' quoted, booleans as #TRUE#, and vehicle friendly fire last.
        Dim records As String() = File.ReadAllText(Path.Combine(Ui.Folder, "settings", "serversetup.con")).Trim().TrimEnd(","c).Split(","c)
        Assert.Equal(21, records.Length)
        Assert.Equal({"""Play fair""", "#TRUE#", """50"""}, {records(0), records(1), records(20)})
    End Sub

    <Fact>
    Public Sub WithoutTheSettingsFolderSaveSetupSaysSoAndNothingIsLogged()
        Dim settings As String = Path.Combine(Ui.Folder, "settings")
        ' Moving the folder away makes the save fail; Finally moves it back for later tests.
        Directory.Move(settings, settings & "-moved")
        Try
            Assert.Equal({"Unable to save Server Setup"}, Ui.Answer(Sub() Ui.Press(f.btnSaveSetup)))
            Ui.Run(Sub()
                       ' Pressing Connect while linked disconnects.
                       Ui.Press(f.btnConnect)
                       Assert.Equal("Disconnected", f.lblConnState.Text)
                   End Sub)
        Finally
            Directory.Move(settings & "-moved", settings)
        End Try
    End Sub

    <Fact>
    Public Sub ConsoleSendsWithSendOrEnterAndShowsTheReply()
        Ui.Run(Sub()
                   f.txtSend.Text = "exec maplist.list"
                   Ui.Press(f.btnSend)
                   Assert.Contains("Sending Command: exec maplist.list", f.txtConsole.Text)
                   Assert.Contains("1: ""sharqi_peninsula"" gpm_cq 32", f.txtConsole.Text)
                   f.txtSend.Text = "exec sv.spawnTime"
                   ' Enter is sent through Control's protected OnKeyPress by reflection, since no
                   ' public call raises it.
                   GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtSend, {New KeyPressEventArgs(ChrW(13))})
                   Assert.EndsWith("Sending Command: exec sv.spawnTime" & vbCrLf & "15" & vbCrLf & vbCrLf, f.txtConsole.Text)
               End Sub)
    End Sub
End Class
