' Main window of a Battlefield 2 remote-administration client, built on one TCP command socket and
' one UDP query socket. On load it disables the server-action controls, reads saved settings and
' the last profile from files under the working directory's settings folder, and prepares its
' tables. Connecting calls Authenticate; ShowSetup then reads server options one by one through
' Send into the setup controls. Kick and the ban routines match grid selections to PlayerInfo rows
' by name, send admin commands, wait on tmrRemovePlayer, and then refresh the player list.
' EnableDisable brackets each server exchange so the action buttons stay off while a command is in
' flight.
#Region " Imports "

Imports System.IO
Imports System.Net.Sockets

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' The base Form constructor runs before InitializeComponent, so every designer control
        ' exists before any field initializer or event handler touches it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not when called from a
        ' finalizer.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Shared accessor for the single main window, so other code can reach the form's public
    ''' members and methods.
    ''' </summary>
    Public Shared Property GlobalForm() As frmMain
        Get
            ' If the stored form is missing or was closed and disposed, a new instance is created
            ' on demand, so callers never get a disposed form back.
            If m_GlobalForm Is Nothing OrElse _
                m_GlobalForm.IsDisposed Then
                m_GlobalForm = New frmMain
            End If
            Return m_GlobalForm
        End Get
        Set(ByVal Value As frmMain)
            m_GlobalForm = Value
        End Set
    End Property

#End Region

#Region " GLOBAL VARIABLES! "

    ''' <summary>
    ''' Created once when the form is built; the disconnect branch of btnConnect_Click shuts it down
    ''' and closes it.
    ''' </summary>
    Private Winsock As Socket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp) ' command socket
    Private Gamespy As Socket = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp) ' query socket
    ''' <summary>
    ''' Two bytes long, since the array bound 1 is an upper index.
    ''' </summary>
    Private Buffer As Byte() = New Byte(1) {} ' some sort of buffer

    ''' <summary>
    ''' Bounds are upper indexes, so this holds 31 rows of 4 columns.
    ''' </summary>
    Public MapInfo(30, 3) As String ' store map info MAP NAME, MAPSEL ID"s and server's map id"s
    Private MapSelected As Boolean = False ' as variable name
    ''' <summary>
    ''' 66 rows of 9 columns. The kick and ban loops scan rows 1 to NumPlayers, with column 0 the
    ''' server player ID, 1 the name, 2 the IP address and 3 the CD key hash.
    ''' </summary>
    Private PlayerInfo(65, 8) As String ' player id, name, ping, etc
    Public PlayerSelected As Boolean = False ' as variable name
    ''' <summary>
    ''' 101 rows of 2 columns each, for IP bans here and key bans on the next line.
    ''' </summary>
    Public IPBanInfo(100, 1) As String
    Public KeyBanInfo(100, 1) As String
    Private BanSelected As Boolean = False

    Private MapDT As DataTable = New DataTable
    Private AlliedDT As DataTable = New DataTable
    Private AxisDT As DataTable = New DataTable
    Private IPBanDT As DataTable = New DataTable
    Private KeyBanDT As DataTable = New DataTable

    Private ConnectionDisabled As Boolean = True ' disables the connect button if user has just disconnected

    ''' <summary>
    ''' Tells BanIP and BanKey which grid holds the current cell: True reads AxisGrid, False reads
    ''' AlliedGrid.
    ''' </summary>
    Public AxisorAllied As Boolean = False ' as variable name

    Public UseBF2CC As Boolean = True
    Private BF2CCMsg As Boolean = False
    Public ExpertMode As Boolean = False

    ''' <summary>
    ''' Read by EnableDisable(2) to decide whether the player update timer runs once controls are
    ''' enabled.
    ''' </summary>
    Public AutoRefresh As Boolean = False
#End Region

#Region " FORM LOAD and CLOSE EVENTS "

    Private Sub frmMain_Load(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles MyBase.Load

        ' Registers this instance as the shared form before anything else runs, so the GlobalForm
        ' getter returns it instead of building a second window.
        frmMain.GlobalForm = Me

        ' Server actions start disabled and are switched on only through EnableDisable(2).
        EnableDisable(1)
        LoadProfiles()

        ConsoleMsg("## Battlefield 2 RCON Session Started ##")
        Timedout = False ' so it wont instantly disconnect.
        lblConnState.Text = "Disconnected"

        InitTables()

    End Sub

#End Region

#Region " NOT SETUP YET "


    ''' <summary>
    ''' Restores program settings and the selected server profile from sequential text files. The
    ''' settings file fields must be read in exactly the order SaveProfiles writes them.
    ''' </summary>
    Private Sub LoadProfiles()
        ' Servers & Main Settings
        Dim name As String
        If System.IO.File.Exists(Directory.GetCurrentDirectory() + _
            "\settings\settings.con") Then

            ' File number 8 is held open only inside this block and closed on both EOF paths
            ' below.
            FileOpen(8, Directory.GetCurrentDirectory() + _
                "\settings\settings.con", OpenMode.Input, OpenAccess.Read)

            ' The first field is the last used profile name, which becomes the combo text and
            ' decides which profile file is opened further down.
            Input(8, cboServers.Text())
            LastServer = cboServers.Text
            Input(8, banPerm)
            Input(8, BanRound)
            Input(8, BanTime)
            Input(8, BanTimeVal)
            Input(8, ExpertMode)

            ' A file holding only the first six fields ends here. Those two values are then set to
            ' defaults, and the file is rewritten with all eight fields so the next load takes the
            ' Else path.
            If EOF(8) = True Then
                ' Lets Set Default Settings:
                AutoRefresh = True
                UseBF2CC = True
                FileClose(8)
                SaveProfiles() ' this will add the default settings to the settings.con file
            Else
                Input(8, AutoRefresh)
                Input(8, UseBF2CC)
                FileClose(8)
            End If

        Else ' if NO servers were saved by running the program previously.
            ' On a first run only the folder is created and the defaults are set in memory; no
            ' settings file is written here.
            Directory.CreateDirectory(Directory.GetCurrentDirectory() + _
                "\settings")
            LastServer = cboServers.Text
            banPerm = True
            BanRound = False
            BanTime = False
            BanTimeVal = 3600
            ExpertMode = False
            AutoRefresh = True
            UseBF2CC = True
        End If

        ' Lets load server details
        ' First, the server name!
        If cboServers.Text = "Enter Profile Name" Then
            ' do nothing
        Else
            ' Each non-empty line of servers.con becomes one entry in the profile list.
            If System.IO.File.Exists(Directory.GetCurrentDirectory() + _
               "\settings\servers.con") Then
                FileOpen(7, Directory.GetCurrentDirectory() + _
                "\settings\servers.con", OpenMode.Input, OpenAccess.Read)
                Do Until EOF(7)
                    Input(7, name)
                    If name = "" Then
                        'do nothing
                    Else
                        cboServers.Items.Add(name)
                    End If
                Loop
                FileClose(7)
            End If
            ' Lets also fill up all server details!
            If System.IO.File.Exists(Directory.GetCurrentDirectory() + _
                "\settings\" + cboServers.Text + ".con") Then
                ' Each profile lives in its own file named after the profile, for example
                ' settings\Home.con for profile Home, with four fields: IP address, command port,
                ' query port and password.
                FileOpen(9, Directory.GetCurrentDirectory() + _
                    "\settings\" + cboServers.Text + ".con", OpenMode.Input, OpenAccess.Read)
                Input(9, txtIPAddress.Text)
                Input(9, txtPort.Text)
                Input(9, txtGSQuery.Text)
                Input(9, txtPassword.Text)
                FileClose(9)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Overwrites settings.con with eight fields in a fixed order that LoadProfiles reads back. The
    ''' current combo text is saved as the last server first.
    ''' </summary>
    Public Sub SaveProfiles()

        ' Main Settings
        FileOpen(2, Directory.GetCurrentDirectory() + _
            "\settings\settings.con", OpenMode.Output, OpenAccess.Write)
        LastServer = cboServers.Text
        Write(2, LastServer)
        Write(2, banPerm)
        Write(2, BanRound)
        Write(2, BanTime)
        Write(2, BanTimeVal)
        Write(2, ExpertMode)
        Write(2, AutoRefresh)
        Write(2, UseBF2CC)
        FileClose(2)
    End Sub

    ''' <summary>
    ''' Mode 1 turns the server-action buttons and the player update timer off, and mode 2 turns
    ''' them back on. Any other value changes nothing.
    ''' </summary>
    Public Sub EnableDisable(ByVal pmode As Short)
        If pmode = 1 Then ' disable controls
            btnRefresh.Enabled = False
            tmrPlayerUpdate.Enabled = False
            btnChangeMap.Enabled = False
            btnRunNextMap.Enabled = False
            btnSetNextMap.Enabled = False
            btnRestartMap.Enabled = False
            btnAddMap.Enabled = False
            btnRemoveMap.Enabled = False
            btnLoadMaplist.Enabled = False
            btnSaveMapList.Enabled = False
            btnKickPlayer.Enabled = False
            btnBanIP.Enabled = False
            btnBanPlayerKey.Enabled = False
            btnSayAll.Enabled = False
            btnPlayerInfo.Enabled = False
            btnMovePlayer.Enabled = False
            btnRemoveKey.Enabled = False
            btnRemoveIP.Enabled = False
            btnClearBanlists.Enabled = False
            btnAddKeyBan.Enabled = False
            btnAddIPBan.Enabled = False
            btnSend.Enabled = False

            btnApplySetup.Enabled = False
            btnSaveSetup.Enabled = False
            btnLoadSetup.Enabled = False

        ElseIf pmode = 2 Then ' enable controls
            btnRefresh.Enabled = True
            If AutoRefresh = True Then
                ' The refresh timer restarts only when automatic refresh is set, even though every
                ' other control is enabled.
                tmrPlayerUpdate.Enabled = True
            Else
                tmrPlayerUpdate.Enabled = False
            End If
            btnChangeMap.Enabled = True
            btnRunNextMap.Enabled = True
            btnSetNextMap.Enabled = True
            btnRestartMap.Enabled = True
            btnAddMap.Enabled = True
            btnRemoveMap.Enabled = True
            btnLoadMaplist.Enabled = True
            btnSaveMapList.Enabled = True
            btnKickPlayer.Enabled = True
            btnBanIP.Enabled = True
            btnBanPlayerKey.Enabled = True
            btnSayAll.Enabled = True
            btnPlayerInfo.Enabled = True
            btnMovePlayer.Enabled = True
            btnRemoveKey.Enabled = True
            btnRemoveIP.Enabled = True
            btnClearBanlists.Enabled = True
            btnAddKeyBan.Enabled = True
            btnAddIPBan.Enabled = True
            btnSend.Enabled = True

            ' Server Control
            btnApplySetup.Enabled = True
            btnSaveSetup.Enabled = True
            ' btnLoadSetup stays disabled in both modes.
            btnLoadSetup.Enabled = False
        End If
    End Sub


#End Region

#Region " EXTERNAL CONTROLS "

    ''' <summary>
    ''' Acts as a toggle. When not connected it checks for a real profile name and starts
    ''' authentication; when connected it disables actions and closes the command socket.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        If Winsock.Connected = False Then
            If cboServers.Text = "Enter Profile Name" Then ' show that no server name is inputted!
                MsgBox("Please Enter your Server details and click the Add buton.", MsgBoxStyle.Information, "Battlefield 2 RCON")
            Else
                ' Clearing this flag before Authenticate marks the connection attempt as
                ' user-initiated.
                ConnectionDisabled = False
                Authenticate()
            End If
        Else
            EnableDisable(1)
            ' Shuts down both directions before Close, so pending traffic is ended before the
            ' socket is released.
            Winsock.Shutdown(SocketShutdown.Both)
            Winsock.Close()
            ConsoleMsg("Disconnected")
            ConnectionDisabled = True
            lblConnState.Text = "Disconnected"
            btnConnect.Text = "Connect"
        End If

    End Sub

    ''' <summary>
    ''' Queries each server variable with its own "exec sv.*" command, strips line feeds from the
    ''' reply and copies it into the matching control.
    ''' </summary>
    Public Sub ShowSetup()
        ' Any failure jumps to errorhandler, for example a reply that CBool cannot convert.
        ' Variables after the failing one are then left unread, but controls are still re-enabled.
        On Error GoTo errorhandler
        lblConnState.Text = "Getting Setup"
        EnableDisable(1)

        ' server name
        CommandResult = Send("exec sv.welcomeMessage")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtWelcomeMessage.Text = CommandResult

        ' set server options
        CommandResult = Send("exec sv.autoRecord")
        CommandResult = CommandResult.Replace(vbLf, "")
        ' Flag replies such as "1" or "0" are turned into True or False here by CBool.
        chkBattleRecorder.Checked = CBool(CommandResult)

        CommandResult = Send("exec sv.allowNoseCam")
        CommandResult = CommandResult.Replace(vbLf, "")
        chkNoseCam.Checked = CBool(CommandResult)

        CommandResult = Send("exec sv.allowFreecam")
        CommandResult = CommandResult.Replace(vbLf, "")
        chkFreeView.Checked = CBool(CommandResult)

        CommandResult = Send("exec sv.allowExternalviews")
        CommandResult = CommandResult.Replace(vbLf, "")
        chkExternalViews.Checked = CBool(CommandResult)

        CommandResult = Send("exec sv.hitIndicator")
        CommandResult = CommandResult.Replace(vbLf, "")
        chkHitIndicator.Checked = CBool(CommandResult)

        ' timers
        CommandResult = Send("exec sv.startDelay")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtStartDelay.Text = CommandResult

        CommandResult = Send("exec sv.endDelay")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtEndDelay.Text = CommandResult

        CommandResult = Send("exec sv.spawnTime")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtSpawnTime.Text = CommandResult

        CommandResult = Send("exec sv.manDownTime")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtManDownTime.Text = CommandResult

        ' scores
        CommandResult = Send("exec sv.ticketRatio")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtTicketRatio.Text = CommandResult

        CommandResult = Send("exec sv.roundsPerMap")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtNumRounds.Text = CommandResult

        CommandResult = Send("exec sv.timeLimit")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtTimeLimit.Text = CommandResult

        CommandResult = Send("exec sv.scoreLimit")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtScoreLimit.Text = CommandResult

        ' teamkill punishment
        CommandResult = Send("exec sv.tkPunishEnabled")
        CommandResult = CommandResult.Replace(vbLf, "")
        chkEnableTKPunish.Checked = CBool(CommandResult)

        CommandResult = Send("exec sv.tkPunishByDefault")
        CommandResult = CommandResult.Replace(vbLf, "")
        chkDefaultPunish.Checked = CBool(CommandResult)

        CommandResult = Send("exec sv.tkNumPunishToKick")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtNumTKtoKick.Text = CommandResult

        CommandResult = Send("exec sv.soldierFriendlyFire")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtSoldierFF.Text = CommandResult

        CommandResult = Send("exec sv.vehicleFriendlyFire")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtVehicleFF.Text = CommandResult

        CommandResult = Send("exec sv.soldierSplashFriendlyFire")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtSoldierSFF.Text = CommandResult

        CommandResult = Send("exec sv.vehicleSplashFriendlyFire")
        CommandResult = CommandResult.Replace(vbLf, "")
        txtVehicleSFF.Text = CommandResult

        ' Controls come back only after the last variable is read, so no other command can be sent
        ' while the setup is being fetched.
        EnableDisable(2)
        lblConnState.Text = "Connected"
        Exit Sub

errorhandler:
        EnableDisable(2)
        lblConnState.Text = "Connected"
        ConsoleMsg("Unable to get Server Setup")
    End Sub


    ''' <summary>
    ''' Kicks every player whose row is ticked in column 0 of either team grid. Each ticked row is
    ''' matched to PlayerInfo by name, so two players with the same name are both kicked.
    ''' </summary>
    Private Sub Kick(ByVal Message As String)

        Dim i, l As Short
        If PlayerSelected = True Then
            EnableDisable(1)
            For i = 0 To (AxisDT.Rows.Count - 1)
                If AxisGrid(i, 0) = True Then
                    For l = 1 To NumPlayers
                        If PlayerInfo(l, 1) = AxisGrid(i, 1) Then

                            ' The reason is appended straight after the name, so it needs its own
                            ' leading separator. For example, " for spamming" gives "ADMIN: Kicked
                            ' player Bob for spamming".
                            If Not Message = "" Then
                                CommandResult = Send("exec game.sayall " + ControlChars.Quote + _
                                     "ADMIN: Kicked player " + PlayerInfo(l, 1) + Message + ControlChars.Quote)

                            End If
                            ' The kick command uses the server player ID from column 0, not the
                            ' name.
                            CommandResult = Send("exec admin.kickplayer " + PlayerInfo(l, 0))
                            ConsoleMsg("Kicked player (ID:" + PlayerInfo(l, 0) + ") " + PlayerInfo(l, 1))
                        End If
                    Next
                End If
            Next

            For i = 0 To (AlliedDT.Rows.Count - 1)
                If AlliedGrid(i, 0) = True Then
                    For l = 1 To NumPlayers
                        If PlayerInfo(l, 1) = AlliedGrid(i, 1) Then
                            If Not Message = "" Then
                                CommandResult = Send("exec game.sayall " + ControlChars.Quote + _
                                    " Kicked player " + PlayerInfo(l, 1) + Message + ControlChars.Quote)

                            End If
                            CommandResult = Send("exec admin.kickplayer " + PlayerInfo(l, 0))
                            ConsoleMsg("Kicked player (ID:" + PlayerInfo(l, 0) + ") " + PlayerInfo(l, 1))
                        End If
                    Next
                End If
            Next

            ' Enables tmrRemovePlayer and then spins, pumping window messages, until that timer is
            ' turned off again. The player list refresh therefore waits for that delay while the
            ' window stays responsive.
            tmrRemovePlayer.Enabled = True
            Do While tmrRemovePlayer.Enabled = True
                Application.DoEvents()
            Loop

            ShowPlayerList()

            PlayerSelected = False
            EnableDisable(2)
        Else
            MsgBox("Please Select a Player.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
        End If

    End Sub

    ''' <summary>
    ''' Bans the IP of the player under the current cell of the grid chosen by AxisorAllied, after a
    ''' confirmation prompt.
    ''' </summary>
    Private Sub BanIP(ByVal Message As String)
        Dim i, n As Short
        Dim t As String
        ' The three ban-length flags are checked in order, and a later true flag overrides an
        ' earlier one. With BanTime set and BanTimeVal 3600, t becomes "3600", and player ID 5
        ' gets "exec admin.banplayer 5 3600".
        If banPerm = True Then
            t = "perm"
        End If

        If BanRound = True Then
            t = "round"
        End If

        If BanTime = True Then
            t = BanTimeVal
        End If

        If PlayerSelected = True Then
            If AxisorAllied = True Then
                ' The name in the current cell is looked up in PlayerInfo rows 1 to NumPlayers. n
                ' keeps the last row that matches and starts at 0.
                For i = 1 To NumPlayers
                    If PlayerInfo(i, 1) = AxisGrid(AxisGrid.CurrentCell.RowNumber, 1) Then
                        n = i
                    End If
                Next
            Else
                For i = 1 To NumPlayers
                    If PlayerInfo(i, 1) = AlliedGrid(AlliedGrid.CurrentCell.RowNumber, 1) Then
                        n = i
                    End If
                Next
            End If

            If MsgBox("Are you sure you want to Ban " + PlayerInfo(n, 1) + "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Battlefield 2 RCON") = MsgBoxResult.Yes Then
                EnableDisable(1)

                If Not Message = "" Then ' if theres a reason then send it out before banning IP
                    ' The reason is appended right after the IP text, so it should start with a
                    ' space or other separator.
                    CommandResult = Send("exec game.sayall " + ControlChars.Quote + "Banned player " + PlayerInfo(n, 1) + "'s I.P Address" + Message + ControlChars.Quote)

                End If

                CommandResult = Send("exec admin.banplayer " + PlayerInfo(n, 0) + " " + t)
                ' The console line records the IP address from PlayerInfo column 2 alongside the
                ' ban length.
                ConsoleMsg("Banned I.P Address of player (ID:" + PlayerInfo(n, 0) + _
                    ") " + PlayerInfo(n, 1) + " I.P Address: " + PlayerInfo(n, 2) + " Ban Length: " + t)

                ' Same timer wait as in Kick, so the refreshed list is fetched only after the
                ' tmrRemovePlayer delay.
                tmrRemovePlayer.Enabled = True
                Do While tmrRemovePlayer.Enabled = True
                    Application.DoEvents()
                Loop

                ShowPlayerList()

                PlayerSelected = False
                EnableDisable(2)
            End If
        Else
            MsgBox("Please Select a Player.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as BanIP, but it sends admin.banplayerkey so the ban targets the player's CD key
    ''' instead of the IP.
    ''' </summary>
    Private Sub BanKey(ByVal Message As String)

        Dim i, n As Short
        Dim t As String
        ' Ban length is chosen as in BanIP. BanTime wins over BanRound, which wins over banPerm.
        If banPerm = True Then
            t = "perm"
        End If

        If BanRound = True Then
            t = "round"
        End If

        If BanTime = True Then
            t = BanTimeVal
        End If

        If PlayerSelected = True Then
            If AxisorAllied = True Then
                For i = 1 To NumPlayers
                    If PlayerInfo(i, 1) = AxisGrid(AxisGrid.CurrentCell.RowNumber, 1) Then
                        n = i
                    End If
                Next
            Else
                For i = 1 To NumPlayers
                    If PlayerInfo(i, 1) = AlliedGrid(AlliedGrid.CurrentCell.RowNumber, 1) Then
                        n = i
                    End If
                Next
            End If

            If MsgBox("Are you sure you want to Ban " + PlayerInfo(n, 1) + " CD Key?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Battlefield 2 RCON") = MsgBoxResult.Yes Then
                EnableDisable(1)

                If Not Message = "" Then ' if theres a reason then send it out before banning the key
                    CommandResult = Send("exec game.sayall " + ControlChars.Quote + "Banned player " + PlayerInfo(n, 1) + "'s CD Key" + Message + ControlChars.Quote)

                End If

                CommandResult = Send("exec admin.banplayerkey " + PlayerInfo(n, 0) + " " + t)
                ' The console line shows the key hash from PlayerInfo column 3 and leaves out the
                ' ban length.
                ConsoleMsg("Banned CD Key of player (ID:" + PlayerInfo(n, 0) + _
                    ") " + PlayerInfo(n, 1) + " CD Key Hash: " + PlayerInfo(n, 3))

                tmrRemovePlayer.Enabled = True
                Do While tmrRemovePlayer.Enabled = True
                    Application.DoEvents()
                Loop

                ShowPlayerList()

                ' The selection is cleared only on the confirmed path. Answering No leaves
                ' PlayerSelected set and the controls unchanged.
                PlayerSelected = False
                EnableDisable(2)
            End If
        Else
            MsgBox("Please Select a Player.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
        End If

    End Sub

#End Region

#Region " TIMEOUT CONTROL "

    ''' <summary>
    ''' Runs after tmrTimeout's interval once the timer is enabled. frmMain_Load resets the flag to
    ''' False at startup so a stale value cannot end a session.
    ''' </summary>
    Private Sub tmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick
        ' The timer turns itself off, so it sets Timedout once for each time it is enabled.
        Timedout = True
        tmrTimeout.Enabled = False
    End Sub

#End Region

End Class
