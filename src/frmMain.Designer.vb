Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Forms Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Tabs = New System.Windows.Forms.TabControl
        Me.ConnectTab = New System.Windows.Forms.TabPage
        Me.grpServer = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboServers = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtIPAddress = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtGSQuery = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnConnect = New System.Windows.Forms.Button
        Me.picFront = New System.Windows.Forms.PictureBox
        Me.MapTab = New System.Windows.Forms.TabPage
        Me.MapGrid = New System.Windows.Forms.DataGrid
        Me.MapList = New System.Windows.Forms.DataGridTableStyle
        Me.MapSetCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.MapIDCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.MapNameCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.MapModeCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.btnChangeMap = New System.Windows.Forms.Button
        Me.btnSetNextMap = New System.Windows.Forms.Button
        Me.btnRunNextMap = New System.Windows.Forms.Button
        Me.btnRestartMap = New System.Windows.Forms.Button
        Me.btnAddMap = New System.Windows.Forms.Button
        Me.btnRemoveMap = New System.Windows.Forms.Button
        Me.btnSaveMapList = New System.Windows.Forms.Button
        Me.btnLoadMaplist = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.PlayerTab = New System.Windows.Forms.TabPage
        Me.lblAxisPlayers = New System.Windows.Forms.Label
        Me.lblAxisTickets = New System.Windows.Forms.Label
        Me.AxisGrid = New System.Windows.Forms.DataGrid
        Me.AxisPlayerList = New System.Windows.Forms.DataGridTableStyle
        Me.AxisSelect = New System.Windows.Forms.DataGridBoolColumn
        Me.AxisName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.AxisScore = New System.Windows.Forms.DataGridTextBoxColumn
        Me.AxisPing = New System.Windows.Forms.DataGridTextBoxColumn
        Me.lblAlliedPlayers = New System.Windows.Forms.Label
        Me.lblAlliedTickets = New System.Windows.Forms.Label
        Me.AlliedGrid = New System.Windows.Forms.DataGrid
        Me.AlliedPlayerlist = New System.Windows.Forms.DataGridTableStyle
        Me.AlliedSelect = New System.Windows.Forms.DataGridBoolColumn
        Me.AlliedName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.AlliedScore = New System.Windows.Forms.DataGridTextBoxColumn
        Me.AlliedPing = New System.Windows.Forms.DataGridTextBoxColumn
        Me.btnKickPlayer = New System.Windows.Forms.Button
        Me.btnBanIP = New System.Windows.Forms.Button
        Me.btnBanPlayerKey = New System.Windows.Forms.Button
        Me.btnPlayerInfo = New System.Windows.Forms.Button
        Me.btnMovePlayer = New System.Windows.Forms.Button
        Me.btnSayAll = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.BanTab = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.IPBanGrid = New System.Windows.Forms.DataGrid
        Me.IPBanList = New System.Windows.Forms.DataGridTableStyle
        Me.IPBanCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.TimeBanCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtAddIPBan = New System.Windows.Forms.TextBox
        Me.btnAddIPBan = New System.Windows.Forms.Button
        Me.btnRemoveIP = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.KeyBanGrid = New System.Windows.Forms.DataGrid
        Me.KeyBanList = New System.Windows.Forms.DataGridTableStyle
        Me.KeyBanCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.TimeKeyBanCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtAddKeyBan = New System.Windows.Forms.TextBox
        Me.btnAddKeyBan = New System.Windows.Forms.Button
        Me.btnRemoveKey = New System.Windows.Forms.Button
        Me.btnClearBanlists = New System.Windows.Forms.Button
        Me.SettingsTab = New System.Windows.Forms.TabPage
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtWelcomeMessage = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkBattleRecorder = New System.Windows.Forms.CheckBox
        Me.chkNoseCam = New System.Windows.Forms.CheckBox
        Me.chkFreeView = New System.Windows.Forms.CheckBox
        Me.chkExternalViews = New System.Windows.Forms.CheckBox
        Me.chkHitIndicator = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtStartDelay = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtEndDelay = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSpawnTime = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtManDownTime = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtTicketRatio = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtNumRounds = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtTimeLimit = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtScoreLimit = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkEnableTKPunish = New System.Windows.Forms.CheckBox
        Me.chkDefaultPunish = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtNumTKtoKick = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtSoldierFF = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtVehicleFF = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtSoldierSFF = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtVehicleSFF = New System.Windows.Forms.TextBox
        Me.btnApplySetup = New System.Windows.Forms.Button
        Me.btnSaveSetup = New System.Windows.Forms.Button
        Me.btnLoadSetup = New System.Windows.Forms.Button
        Me.ConsoleTab = New System.Windows.Forms.TabPage
        Me.txtConsole = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtSend = New System.Windows.Forms.TextBox
        Me.btnSend = New System.Windows.Forms.Button
        Me.HelpTab = New System.Windows.Forms.TabPage
        Me.picAbout = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.lblConnState = New System.Windows.Forms.Label
        Me.lblMapChanging = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnOptions = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.mnuKick = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuBanIP = New System.Windows.Forms.ContextMenu
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnuBanKey = New System.Windows.Forms.ContextMenu
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.mnuMovePlayer = New System.Windows.Forms.ContextMenu
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReconnect = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPlayerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRemovePlayer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMapChange = New System.Windows.Forms.Timer(Me.components)
        CType(Me.MapGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxisGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlliedGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IPBanGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KeyBanGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabs.SuspendLayout()
        Me.ConnectTab.SuspendLayout()
        Me.MapTab.SuspendLayout()
        Me.PlayerTab.SuspendLayout()
        Me.BanTab.SuspendLayout()
        Me.SettingsTab.SuspendLayout()
        Me.ConsoleTab.SuspendLayout()
        Me.HelpTab.SuspendLayout()
        Me.grpServer.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.ConnectTab)
        Me.Tabs.Controls.Add(Me.MapTab)
        Me.Tabs.Controls.Add(Me.PlayerTab)
        Me.Tabs.Controls.Add(Me.BanTab)
        Me.Tabs.Controls.Add(Me.SettingsTab)
        Me.Tabs.Controls.Add(Me.ConsoleTab)
        Me.Tabs.Controls.Add(Me.HelpTab)
        Me.Tabs.Location = New System.Drawing.Point(8, 8)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(624, 416)
        '
        'ConnectTab
        '
        Me.ConnectTab.Controls.Add(Me.grpServer)
        Me.ConnectTab.Controls.Add(Me.picFront)
        Me.ConnectTab.Location = New System.Drawing.Point(4, 22)
        Me.ConnectTab.Name = "ConnectTab"
        Me.ConnectTab.Size = New System.Drawing.Size(616, 390)
        Me.ConnectTab.Text = "Connect"
        '
        'grpServer
        '
        Me.grpServer.Controls.Add(Me.Label1)
        Me.grpServer.Controls.Add(Me.cboServers)
        Me.grpServer.Controls.Add(Me.Label2)
        Me.grpServer.Controls.Add(Me.txtIPAddress)
        Me.grpServer.Controls.Add(Me.Label3)
        Me.grpServer.Controls.Add(Me.txtPort)
        Me.grpServer.Controls.Add(Me.Label7)
        Me.grpServer.Controls.Add(Me.txtGSQuery)
        Me.grpServer.Controls.Add(Me.Label4)
        Me.grpServer.Controls.Add(Me.txtPassword)
        Me.grpServer.Controls.Add(Me.btnAdd)
        Me.grpServer.Controls.Add(Me.btnUpdate)
        Me.grpServer.Controls.Add(Me.btnDel)
        Me.grpServer.Controls.Add(Me.btnConnect)
        Me.grpServer.Location = New System.Drawing.Point(8, 8)
        Me.grpServer.Name = "grpServer"
        Me.grpServer.Size = New System.Drawing.Size(296, 256)
        Me.grpServer.Text = "Server Details"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.Text = "Profile Name:"
        '
        'cboServers
        '
        Me.cboServers.Location = New System.Drawing.Point(112, 20)
        Me.cboServers.Name = "cboServers"
        Me.cboServers.Size = New System.Drawing.Size(168, 21)
        Me.cboServers.Text = "Enter Profile Name"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.Text = "I.P Address:"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(112, 52)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(168, 21)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.Text = "RCON Port:"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(112, 84)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(168, 21)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.Text = "Query Port:"
        '
        'txtGSQuery
        '
        Me.txtGSQuery.Location = New System.Drawing.Point(112, 116)
        Me.txtGSQuery.Name = "txtGSQuery"
        Me.txtGSQuery.Size = New System.Drawing.Size(168, 21)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.Text = "Password:"
        '
        'txtPassword
        '
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Location = New System.Drawing.Point(112, 148)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(168, 21)
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAdd.Location = New System.Drawing.Point(8, 184)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnAdd.Text = "Add"
        '
        'btnUpdate
        '
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdate.Location = New System.Drawing.Point(100, 184)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(88, 24)
        Me.btnUpdate.Text = "Update"
        '
        'btnDel
        '
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDel.Location = New System.Drawing.Point(192, 184)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(88, 24)
        Me.btnDel.Text = "Delete"
        '
        'btnConnect
        '
        Me.btnConnect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnConnect.Location = New System.Drawing.Point(8, 216)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(272, 28)
        Me.btnConnect.Text = "Connect"
        '
        'picFront
        '
        Me.picFront.Location = New System.Drawing.Point(312, 8)
        Me.picFront.Name = "picFront"
        Me.picFront.Size = New System.Drawing.Size(296, 256)
        '
        'MapTab
        '
        Me.MapTab.Controls.Add(Me.MapGrid)
        Me.MapTab.Controls.Add(Me.btnChangeMap)
        Me.MapTab.Controls.Add(Me.btnSetNextMap)
        Me.MapTab.Controls.Add(Me.btnRunNextMap)
        Me.MapTab.Controls.Add(Me.btnRestartMap)
        Me.MapTab.Controls.Add(Me.btnAddMap)
        Me.MapTab.Controls.Add(Me.btnRemoveMap)
        Me.MapTab.Controls.Add(Me.btnSaveMapList)
        Me.MapTab.Controls.Add(Me.btnLoadMaplist)
        Me.MapTab.Controls.Add(Me.Label13)
        Me.MapTab.Location = New System.Drawing.Point(4, 22)
        Me.MapTab.Name = "MapTab"
        Me.MapTab.Size = New System.Drawing.Size(616, 390)
        Me.MapTab.Text = "Maps"
        '
        'MapGrid
        '
        Me.MapGrid.CaptionVisible = False
        Me.MapGrid.DataMember = ""
        Me.MapGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.MapGrid.Location = New System.Drawing.Point(8, 8)
        Me.MapGrid.Name = "MapGrid"
        Me.MapGrid.Size = New System.Drawing.Size(480, 352)
        Me.MapGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.MapList})
        '
        'MapList
        '
        Me.MapList.DataGrid = Me.MapGrid
        Me.MapList.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.MapSetCol, Me.MapIDCol, Me.MapNameCol, Me.MapModeCol})
        Me.MapList.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.MapList.MappingName = ""
        '
        'MapSetCol
        '
        Me.MapSetCol.Format = ""
        Me.MapSetCol.NullText = ""
        Me.MapSetCol.HeaderText = ""
        Me.MapSetCol.MappingName = "MapSetCol"
        Me.MapSetCol.Width = 60
        '
        'MapIDCol
        '
        Me.MapIDCol.Format = ""
        Me.MapIDCol.HeaderText = "ID"
        Me.MapIDCol.MappingName = "MapIDCol"
        Me.MapIDCol.Width = 40
        '
        'MapNameCol
        '
        Me.MapNameCol.Format = ""
        Me.MapNameCol.HeaderText = "Map"
        Me.MapNameCol.MappingName = "MapNameCol"
        Me.MapNameCol.Width = 200
        '
        'MapModeCol
        '
        Me.MapModeCol.Format = ""
        Me.MapModeCol.HeaderText = "Mode"
        Me.MapModeCol.MappingName = "MapModeCol"
        Me.MapModeCol.Width = 140
        '
        'btnChangeMap
        '
        Me.btnChangeMap.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnChangeMap.Location = New System.Drawing.Point(496, 8)
        Me.btnChangeMap.Name = "btnChangeMap"
        Me.btnChangeMap.Size = New System.Drawing.Size(112, 28)
        Me.btnChangeMap.Text = "Change Map"
        '
        'btnSetNextMap
        '
        Me.btnSetNextMap.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSetNextMap.Location = New System.Drawing.Point(496, 44)
        Me.btnSetNextMap.Name = "btnSetNextMap"
        Me.btnSetNextMap.Size = New System.Drawing.Size(112, 28)
        Me.btnSetNextMap.Text = "Set Next Map"
        '
        'btnRunNextMap
        '
        Me.btnRunNextMap.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRunNextMap.Location = New System.Drawing.Point(496, 80)
        Me.btnRunNextMap.Name = "btnRunNextMap"
        Me.btnRunNextMap.Size = New System.Drawing.Size(112, 28)
        Me.btnRunNextMap.Text = "Run Next Map"
        '
        'btnRestartMap
        '
        Me.btnRestartMap.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRestartMap.Location = New System.Drawing.Point(496, 116)
        Me.btnRestartMap.Name = "btnRestartMap"
        Me.btnRestartMap.Size = New System.Drawing.Size(112, 28)
        Me.btnRestartMap.Text = "Restart Map"
        '
        'btnAddMap
        '
        Me.btnAddMap.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddMap.Location = New System.Drawing.Point(496, 152)
        Me.btnAddMap.Name = "btnAddMap"
        Me.btnAddMap.Size = New System.Drawing.Size(112, 28)
        Me.btnAddMap.Text = "Add Map"
        '
        'btnRemoveMap
        '
        Me.btnRemoveMap.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRemoveMap.Location = New System.Drawing.Point(496, 188)
        Me.btnRemoveMap.Name = "btnRemoveMap"
        Me.btnRemoveMap.Size = New System.Drawing.Size(112, 28)
        Me.btnRemoveMap.Text = "Remove Map"
        '
        'btnSaveMapList
        '
        Me.btnSaveMapList.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSaveMapList.Location = New System.Drawing.Point(496, 224)
        Me.btnSaveMapList.Name = "btnSaveMapList"
        Me.btnSaveMapList.Size = New System.Drawing.Size(112, 28)
        Me.btnSaveMapList.Text = "Save Map List"
        '
        'btnLoadMaplist
        '
        Me.btnLoadMaplist.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLoadMaplist.Location = New System.Drawing.Point(496, 260)
        Me.btnLoadMaplist.Name = "btnLoadMaplist"
        Me.btnLoadMaplist.Size = New System.Drawing.Size(112, 28)
        Me.btnLoadMaplist.Text = "Load Map List"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 366)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(480, 16)
        Me.Label13.Text = "Click a map to select it."
        '
        'PlayerTab
        '
        Me.PlayerTab.Controls.Add(Me.lblAxisPlayers)
        Me.PlayerTab.Controls.Add(Me.lblAxisTickets)
        Me.PlayerTab.Controls.Add(Me.AxisGrid)
        Me.PlayerTab.Controls.Add(Me.lblAlliedPlayers)
        Me.PlayerTab.Controls.Add(Me.lblAlliedTickets)
        Me.PlayerTab.Controls.Add(Me.AlliedGrid)
        Me.PlayerTab.Controls.Add(Me.btnKickPlayer)
        Me.PlayerTab.Controls.Add(Me.btnBanIP)
        Me.PlayerTab.Controls.Add(Me.btnBanPlayerKey)
        Me.PlayerTab.Controls.Add(Me.btnPlayerInfo)
        Me.PlayerTab.Controls.Add(Me.btnMovePlayer)
        Me.PlayerTab.Controls.Add(Me.btnSayAll)
        Me.PlayerTab.Controls.Add(Me.Label28)
        Me.PlayerTab.Location = New System.Drawing.Point(4, 22)
        Me.PlayerTab.Name = "PlayerTab"
        Me.PlayerTab.Size = New System.Drawing.Size(616, 390)
        Me.PlayerTab.Text = "Players"
        '
        'lblAxisPlayers
        '
        Me.lblAxisPlayers.Location = New System.Drawing.Point(8, 8)
        Me.lblAxisPlayers.Name = "lblAxisPlayers"
        Me.lblAxisPlayers.Size = New System.Drawing.Size(232, 16)
        Me.lblAxisPlayers.Text = "Number of players: "
        '
        'lblAxisTickets
        '
        Me.lblAxisTickets.Location = New System.Drawing.Point(240, 8)
        Me.lblAxisTickets.Name = "lblAxisTickets"
        Me.lblAxisTickets.Size = New System.Drawing.Size(64, 16)
        Me.lblAxisTickets.Text = "T: "
        '
        'AxisGrid
        '
        Me.AxisGrid.CaptionVisible = False
        Me.AxisGrid.DataMember = ""
        Me.AxisGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.AxisGrid.Location = New System.Drawing.Point(8, 28)
        Me.AxisGrid.Name = "AxisGrid"
        Me.AxisGrid.Size = New System.Drawing.Size(296, 300)
        Me.AxisGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.AxisPlayerList})
        '
        'AxisPlayerList
        '
        Me.AxisPlayerList.DataGrid = Me.AxisGrid
        Me.AxisPlayerList.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.AxisSelect, Me.AxisName, Me.AxisScore, Me.AxisPing})
        Me.AxisPlayerList.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.AxisPlayerList.MappingName = ""
        '
        'AxisSelect
        '
        Me.AxisSelect.AllowNull = False
        Me.AxisSelect.HeaderText = ""
        Me.AxisSelect.MappingName = "AxisSelect"
        Me.AxisSelect.Width = 24
        '
        'AxisName
        '
        Me.AxisName.Format = ""
        Me.AxisName.HeaderText = "Name"
        Me.AxisName.MappingName = "AxisName"
        Me.AxisName.Width = 150
        '
        'AxisScore
        '
        Me.AxisScore.Format = ""
        Me.AxisScore.HeaderText = "Score"
        Me.AxisScore.MappingName = "AxisScore"
        Me.AxisScore.Width = 50
        '
        'AxisPing
        '
        Me.AxisPing.Format = ""
        Me.AxisPing.HeaderText = "Ping"
        Me.AxisPing.MappingName = "AxisPing"
        Me.AxisPing.Width = 40
        '
        'lblAlliedPlayers
        '
        Me.lblAlliedPlayers.Location = New System.Drawing.Point(312, 8)
        Me.lblAlliedPlayers.Name = "lblAlliedPlayers"
        Me.lblAlliedPlayers.Size = New System.Drawing.Size(232, 16)
        Me.lblAlliedPlayers.Text = "Number of players: "
        '
        'lblAlliedTickets
        '
        Me.lblAlliedTickets.Location = New System.Drawing.Point(544, 8)
        Me.lblAlliedTickets.Name = "lblAlliedTickets"
        Me.lblAlliedTickets.Size = New System.Drawing.Size(64, 16)
        Me.lblAlliedTickets.Text = "T: "
        '
        'AlliedGrid
        '
        Me.AlliedGrid.CaptionVisible = False
        Me.AlliedGrid.DataMember = ""
        Me.AlliedGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.AlliedGrid.Location = New System.Drawing.Point(312, 28)
        Me.AlliedGrid.Name = "AlliedGrid"
        Me.AlliedGrid.Size = New System.Drawing.Size(296, 300)
        Me.AlliedGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.AlliedPlayerlist})
        '
        'AlliedPlayerlist
        '
        Me.AlliedPlayerlist.DataGrid = Me.AlliedGrid
        Me.AlliedPlayerlist.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.AlliedSelect, Me.AlliedName, Me.AlliedScore, Me.AlliedPing})
        Me.AlliedPlayerlist.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.AlliedPlayerlist.MappingName = ""
        '
        'AlliedSelect
        '
        Me.AlliedSelect.AllowNull = False
        Me.AlliedSelect.HeaderText = ""
        Me.AlliedSelect.MappingName = "AlliedSelect"
        Me.AlliedSelect.Width = 24
        '
        'AlliedName
        '
        Me.AlliedName.Format = ""
        Me.AlliedName.HeaderText = "Name"
        Me.AlliedName.MappingName = "AlliedName"
        Me.AlliedName.Width = 150
        '
        'AlliedScore
        '
        Me.AlliedScore.Format = ""
        Me.AlliedScore.HeaderText = "Score"
        Me.AlliedScore.MappingName = "AlliedScore"
        Me.AlliedScore.Width = 50
        '
        'AlliedPing
        '
        Me.AlliedPing.Format = ""
        Me.AlliedPing.HeaderText = "Ping"
        Me.AlliedPing.MappingName = "AlliedPing"
        Me.AlliedPing.Width = 40
        '
        'btnKickPlayer
        '
        Me.btnKickPlayer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKickPlayer.ContextMenu = Me.mnuKick
        Me.btnKickPlayer.Location = New System.Drawing.Point(8, 336)
        Me.btnKickPlayer.Name = "btnKickPlayer"
        Me.btnKickPlayer.Size = New System.Drawing.Size(96, 28)
        Me.btnKickPlayer.Text = "Kick Player"
        '
        'btnBanIP
        '
        Me.btnBanIP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBanIP.ContextMenu = Me.mnuBanIP
        Me.btnBanIP.Location = New System.Drawing.Point(108, 336)
        Me.btnBanIP.Name = "btnBanIP"
        Me.btnBanIP.Size = New System.Drawing.Size(96, 28)
        Me.btnBanIP.Text = "Ban I.P"
        '
        'btnBanPlayerKey
        '
        Me.btnBanPlayerKey.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBanPlayerKey.ContextMenu = Me.mnuBanKey
        Me.btnBanPlayerKey.Location = New System.Drawing.Point(208, 336)
        Me.btnBanPlayerKey.Name = "btnBanPlayerKey"
        Me.btnBanPlayerKey.Size = New System.Drawing.Size(96, 28)
        Me.btnBanPlayerKey.Text = "Ban CD Key"
        '
        'btnPlayerInfo
        '
        Me.btnPlayerInfo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPlayerInfo.Location = New System.Drawing.Point(308, 336)
        Me.btnPlayerInfo.Name = "btnPlayerInfo"
        Me.btnPlayerInfo.Size = New System.Drawing.Size(96, 28)
        Me.btnPlayerInfo.Text = "Player Info"
        '
        'btnMovePlayer
        '
        Me.btnMovePlayer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMovePlayer.ContextMenu = Me.mnuMovePlayer
        Me.btnMovePlayer.Location = New System.Drawing.Point(408, 336)
        Me.btnMovePlayer.Name = "btnMovePlayer"
        Me.btnMovePlayer.Size = New System.Drawing.Size(96, 28)
        Me.btnMovePlayer.Text = "Move Player"
        '
        'btnSayAll
        '
        Me.btnSayAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSayAll.Location = New System.Drawing.Point(508, 336)
        Me.btnSayAll.Name = "btnSayAll"
        Me.btnSayAll.Size = New System.Drawing.Size(96, 28)
        Me.btnSayAll.Text = "Say All"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 368)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(600, 16)
        Me.Label28.Text = "Tick players, then press a button. Right-click Kick, Ban or Move for a reason."
        '
        'BanTab
        '
        Me.BanTab.Controls.Add(Me.GroupBox1)
        Me.BanTab.Controls.Add(Me.GroupBox7)
        Me.BanTab.Controls.Add(Me.btnClearBanlists)
        Me.BanTab.Location = New System.Drawing.Point(4, 22)
        Me.BanTab.Name = "BanTab"
        Me.BanTab.Size = New System.Drawing.Size(616, 390)
        Me.BanTab.Text = "Bans"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.IPBanGrid)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtAddIPBan)
        Me.GroupBox1.Controls.Add(Me.btnAddIPBan)
        Me.GroupBox1.Controls.Add(Me.btnRemoveIP)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 340)
        Me.GroupBox1.Text = "I.P Address Bans"
        '
        'IPBanGrid
        '
        Me.IPBanGrid.CaptionVisible = False
        Me.IPBanGrid.DataMember = ""
        Me.IPBanGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.IPBanGrid.Location = New System.Drawing.Point(8, 20)
        Me.IPBanGrid.Name = "IPBanGrid"
        Me.IPBanGrid.Size = New System.Drawing.Size(280, 220)
        Me.IPBanGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.IPBanList})
        '
        'IPBanList
        '
        Me.IPBanList.DataGrid = Me.IPBanGrid
        Me.IPBanList.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.IPBanCol, Me.TimeBanCol})
        Me.IPBanList.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.IPBanList.MappingName = ""
        '
        'IPBanCol
        '
        Me.IPBanCol.Format = ""
        Me.IPBanCol.HeaderText = "I.P Address"
        Me.IPBanCol.MappingName = "IPBanCol"
        Me.IPBanCol.Width = 150
        '
        'TimeBanCol
        '
        Me.TimeBanCol.Format = ""
        Me.TimeBanCol.HeaderText = "Time"
        Me.TimeBanCol.MappingName = "TimeBanCol"
        Me.TimeBanCol.Width = 80
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 248)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 16)
        Me.Label5.Text = "I.P Address:"
        '
        'txtAddIPBan
        '
        Me.txtAddIPBan.Location = New System.Drawing.Point(8, 268)
        Me.txtAddIPBan.Name = "txtAddIPBan"
        Me.txtAddIPBan.Size = New System.Drawing.Size(192, 21)
        '
        'btnAddIPBan
        '
        Me.btnAddIPBan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddIPBan.Location = New System.Drawing.Point(208, 266)
        Me.btnAddIPBan.Name = "btnAddIPBan"
        Me.btnAddIPBan.Size = New System.Drawing.Size(80, 24)
        Me.btnAddIPBan.Text = "Add Ban"
        '
        'btnRemoveIP
        '
        Me.btnRemoveIP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRemoveIP.Location = New System.Drawing.Point(8, 304)
        Me.btnRemoveIP.Name = "btnRemoveIP"
        Me.btnRemoveIP.Size = New System.Drawing.Size(280, 28)
        Me.btnRemoveIP.Text = "Remove Selected I.P"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.KeyBanGrid)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.txtAddKeyBan)
        Me.GroupBox7.Controls.Add(Me.btnAddKeyBan)
        Me.GroupBox7.Controls.Add(Me.btnRemoveKey)
        Me.GroupBox7.Location = New System.Drawing.Point(312, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(296, 340)
        Me.GroupBox7.Text = "CD Key Bans"
        '
        'KeyBanGrid
        '
        Me.KeyBanGrid.CaptionVisible = False
        Me.KeyBanGrid.DataMember = ""
        Me.KeyBanGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.KeyBanGrid.Location = New System.Drawing.Point(8, 20)
        Me.KeyBanGrid.Name = "KeyBanGrid"
        Me.KeyBanGrid.Size = New System.Drawing.Size(280, 220)
        Me.KeyBanGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.KeyBanList})
        '
        'KeyBanList
        '
        Me.KeyBanList.DataGrid = Me.KeyBanGrid
        Me.KeyBanList.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.KeyBanCol, Me.TimeKeyBanCol})
        Me.KeyBanList.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.KeyBanList.MappingName = ""
        '
        'KeyBanCol
        '
        Me.KeyBanCol.Format = ""
        Me.KeyBanCol.HeaderText = "CD Key Hash"
        Me.KeyBanCol.MappingName = "KeyBanCol"
        Me.KeyBanCol.Width = 200
        '
        'TimeKeyBanCol
        '
        Me.TimeKeyBanCol.Format = ""
        Me.TimeKeyBanCol.HeaderText = "Time"
        Me.TimeKeyBanCol.MappingName = "TimeKeyBanCol"
        Me.TimeKeyBanCol.Width = 60
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 248)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 16)
        Me.Label6.Text = "CD Key Hash:"
        '
        'txtAddKeyBan
        '
        Me.txtAddKeyBan.Location = New System.Drawing.Point(8, 268)
        Me.txtAddKeyBan.Name = "txtAddKeyBan"
        Me.txtAddKeyBan.Size = New System.Drawing.Size(192, 21)
        '
        'btnAddKeyBan
        '
        Me.btnAddKeyBan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddKeyBan.Location = New System.Drawing.Point(208, 266)
        Me.btnAddKeyBan.Name = "btnAddKeyBan"
        Me.btnAddKeyBan.Size = New System.Drawing.Size(80, 24)
        Me.btnAddKeyBan.Text = "Add Ban"
        '
        'btnRemoveKey
        '
        Me.btnRemoveKey.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRemoveKey.Location = New System.Drawing.Point(8, 304)
        Me.btnRemoveKey.Name = "btnRemoveKey"
        Me.btnRemoveKey.Size = New System.Drawing.Size(280, 28)
        Me.btnRemoveKey.Text = "Remove Selected Key"
        '
        'btnClearBanlists
        '
        Me.btnClearBanlists.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClearBanlists.Location = New System.Drawing.Point(8, 354)
        Me.btnClearBanlists.Name = "btnClearBanlists"
        Me.btnClearBanlists.Size = New System.Drawing.Size(600, 28)
        Me.btnClearBanlists.Text = "Clear Ban Lists"
        '
        'SettingsTab
        '
        Me.SettingsTab.Controls.Add(Me.Label14)
        Me.SettingsTab.Controls.Add(Me.txtWelcomeMessage)
        Me.SettingsTab.Controls.Add(Me.GroupBox2)
        Me.SettingsTab.Controls.Add(Me.GroupBox3)
        Me.SettingsTab.Controls.Add(Me.GroupBox4)
        Me.SettingsTab.Controls.Add(Me.GroupBox5)
        Me.SettingsTab.Controls.Add(Me.GroupBox6)
        Me.SettingsTab.Controls.Add(Me.btnApplySetup)
        Me.SettingsTab.Controls.Add(Me.btnSaveSetup)
        Me.SettingsTab.Controls.Add(Me.btnLoadSetup)
        Me.SettingsTab.Location = New System.Drawing.Point(4, 22)
        Me.SettingsTab.Name = "SettingsTab"
        Me.SettingsTab.Size = New System.Drawing.Size(616, 390)
        Me.SettingsTab.Text = "Server Setup"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.Text = "Welcome Message:"
        '
        'txtWelcomeMessage
        '
        Me.txtWelcomeMessage.Location = New System.Drawing.Point(120, 8)
        Me.txtWelcomeMessage.Name = "txtWelcomeMessage"
        Me.txtWelcomeMessage.Size = New System.Drawing.Size(488, 21)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkBattleRecorder)
        Me.GroupBox2.Controls.Add(Me.chkNoseCam)
        Me.GroupBox2.Controls.Add(Me.chkFreeView)
        Me.GroupBox2.Controls.Add(Me.chkExternalViews)
        Me.GroupBox2.Controls.Add(Me.chkHitIndicator)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 148)
        Me.GroupBox2.Text = "Server Options"
        '
        'chkBattleRecorder
        '
        Me.chkBattleRecorder.Location = New System.Drawing.Point(8, 20)
        Me.chkBattleRecorder.Name = "chkBattleRecorder"
        Me.chkBattleRecorder.Size = New System.Drawing.Size(176, 20)
        Me.chkBattleRecorder.Text = "Battle Recorder"
        '
        'chkNoseCam
        '
        Me.chkNoseCam.Location = New System.Drawing.Point(8, 44)
        Me.chkNoseCam.Name = "chkNoseCam"
        Me.chkNoseCam.Size = New System.Drawing.Size(176, 20)
        Me.chkNoseCam.Text = "Nose Cam"
        '
        'chkFreeView
        '
        Me.chkFreeView.Location = New System.Drawing.Point(8, 68)
        Me.chkFreeView.Name = "chkFreeView"
        Me.chkFreeView.Size = New System.Drawing.Size(176, 20)
        Me.chkFreeView.Text = "Free Camera"
        '
        'chkExternalViews
        '
        Me.chkExternalViews.Location = New System.Drawing.Point(8, 92)
        Me.chkExternalViews.Name = "chkExternalViews"
        Me.chkExternalViews.Size = New System.Drawing.Size(176, 20)
        Me.chkExternalViews.Text = "External Views"
        '
        'chkHitIndicator
        '
        Me.chkHitIndicator.Location = New System.Drawing.Point(8, 116)
        Me.chkHitIndicator.Name = "chkHitIndicator"
        Me.chkHitIndicator.Size = New System.Drawing.Size(176, 20)
        Me.chkHitIndicator.Text = "Hit Indicator"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtStartDelay)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtEndDelay)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtSpawnTime)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtManDownTime)
        Me.GroupBox3.Location = New System.Drawing.Point(208, 36)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(196, 148)
        Me.GroupBox3.Text = "Timers (secs)"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 16)
        Me.Label15.Text = "Start Delay:"
        '
        'txtStartDelay
        '
        Me.txtStartDelay.Location = New System.Drawing.Point(124, 20)
        Me.txtStartDelay.Name = "txtStartDelay"
        Me.txtStartDelay.Size = New System.Drawing.Size(56, 21)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 16)
        Me.Label16.Text = "End Delay:"
        '
        'txtEndDelay
        '
        Me.txtEndDelay.Location = New System.Drawing.Point(124, 48)
        Me.txtEndDelay.Name = "txtEndDelay"
        Me.txtEndDelay.Size = New System.Drawing.Size(56, 21)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 16)
        Me.Label17.Text = "Spawn Time:"
        '
        'txtSpawnTime
        '
        Me.txtSpawnTime.Location = New System.Drawing.Point(124, 76)
        Me.txtSpawnTime.Name = "txtSpawnTime"
        Me.txtSpawnTime.Size = New System.Drawing.Size(56, 21)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 108)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 16)
        Me.Label18.Text = "Man Down Time:"
        '
        'txtManDownTime
        '
        Me.txtManDownTime.Location = New System.Drawing.Point(124, 104)
        Me.txtManDownTime.Name = "txtManDownTime"
        Me.txtManDownTime.Size = New System.Drawing.Size(56, 21)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.txtTicketRatio)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.txtNumRounds)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.txtTimeLimit)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.txtScoreLimit)
        Me.GroupBox4.Location = New System.Drawing.Point(412, 36)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(196, 148)
        Me.GroupBox4.Text = "Scores"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 16)
        Me.Label19.Text = "Ticket Ratio:"
        '
        'txtTicketRatio
        '
        Me.txtTicketRatio.Location = New System.Drawing.Point(124, 20)
        Me.txtTicketRatio.Name = "txtTicketRatio"
        Me.txtTicketRatio.Size = New System.Drawing.Size(56, 21)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 16)
        Me.Label20.Text = "Rounds per Map:"
        '
        'txtNumRounds
        '
        Me.txtNumRounds.Location = New System.Drawing.Point(124, 48)
        Me.txtNumRounds.Name = "txtNumRounds"
        Me.txtNumRounds.Size = New System.Drawing.Size(56, 21)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 16)
        Me.Label21.Text = "Time Limit:"
        '
        'txtTimeLimit
        '
        Me.txtTimeLimit.Location = New System.Drawing.Point(124, 76)
        Me.txtTimeLimit.Name = "txtTimeLimit"
        Me.txtTimeLimit.Size = New System.Drawing.Size(56, 21)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 108)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 16)
        Me.Label22.Text = "Score Limit:"
        '
        'txtScoreLimit
        '
        Me.txtScoreLimit.Location = New System.Drawing.Point(124, 104)
        Me.txtScoreLimit.Name = "txtScoreLimit"
        Me.txtScoreLimit.Size = New System.Drawing.Size(56, 21)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkEnableTKPunish)
        Me.GroupBox5.Controls.Add(Me.chkDefaultPunish)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.txtNumTKtoKick)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 192)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 148)
        Me.GroupBox5.Text = "Team Kill Punishment"
        '
        'chkEnableTKPunish
        '
        Me.chkEnableTKPunish.Location = New System.Drawing.Point(8, 20)
        Me.chkEnableTKPunish.Name = "chkEnableTKPunish"
        Me.chkEnableTKPunish.Size = New System.Drawing.Size(280, 20)
        Me.chkEnableTKPunish.Text = "Enable Team Kill Punishment"
        '
        'chkDefaultPunish
        '
        Me.chkDefaultPunish.Location = New System.Drawing.Point(8, 44)
        Me.chkDefaultPunish.Name = "chkDefaultPunish"
        Me.chkDefaultPunish.Size = New System.Drawing.Size(280, 20)
        Me.chkDefaultPunish.Text = "Punish by Default"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 76)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(148, 16)
        Me.Label23.Text = "Punishments to Kick:"
        '
        'txtNumTKtoKick
        '
        Me.txtNumTKtoKick.Location = New System.Drawing.Point(160, 72)
        Me.txtNumTKtoKick.Name = "txtNumTKtoKick"
        Me.txtNumTKtoKick.Size = New System.Drawing.Size(56, 21)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.txtSoldierFF)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.txtVehicleFF)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.txtSoldierSFF)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.txtVehicleSFF)
        Me.GroupBox6.Location = New System.Drawing.Point(312, 192)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(296, 148)
        Me.GroupBox6.Text = "Friendly Fire (%)"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(112, 16)
        Me.Label24.Text = "Soldier:"
        '
        'txtSoldierFF
        '
        Me.txtSoldierFF.Location = New System.Drawing.Point(124, 20)
        Me.txtSoldierFF.Name = "txtSoldierFF"
        Me.txtSoldierFF.Size = New System.Drawing.Size(56, 21)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 52)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(112, 16)
        Me.Label25.Text = "Vehicle:"
        '
        'txtVehicleFF
        '
        Me.txtVehicleFF.Location = New System.Drawing.Point(124, 48)
        Me.txtVehicleFF.Name = "txtVehicleFF"
        Me.txtVehicleFF.Size = New System.Drawing.Size(56, 21)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(112, 16)
        Me.Label26.Text = "Soldier Splash:"
        '
        'txtSoldierSFF
        '
        Me.txtSoldierSFF.Location = New System.Drawing.Point(124, 76)
        Me.txtSoldierSFF.Name = "txtSoldierSFF"
        Me.txtSoldierSFF.Size = New System.Drawing.Size(56, 21)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 108)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(112, 16)
        Me.Label27.Text = "Vehicle Splash:"
        '
        'txtVehicleSFF
        '
        Me.txtVehicleSFF.Location = New System.Drawing.Point(124, 104)
        Me.txtVehicleSFF.Name = "txtVehicleSFF"
        Me.txtVehicleSFF.Size = New System.Drawing.Size(56, 21)
        '
        'btnApplySetup
        '
        Me.btnApplySetup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnApplySetup.Location = New System.Drawing.Point(8, 350)
        Me.btnApplySetup.Name = "btnApplySetup"
        Me.btnApplySetup.Size = New System.Drawing.Size(120, 28)
        Me.btnApplySetup.Text = "Apply Setup"
        '
        'btnSaveSetup
        '
        Me.btnSaveSetup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSaveSetup.Location = New System.Drawing.Point(136, 350)
        Me.btnSaveSetup.Name = "btnSaveSetup"
        Me.btnSaveSetup.Size = New System.Drawing.Size(120, 28)
        Me.btnSaveSetup.Text = "Save Setup"
        '
        'btnLoadSetup
        '
        Me.btnLoadSetup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLoadSetup.Location = New System.Drawing.Point(264, 350)
        Me.btnLoadSetup.Name = "btnLoadSetup"
        Me.btnLoadSetup.Size = New System.Drawing.Size(120, 28)
        Me.btnLoadSetup.Text = "Load Setup"
        '
        'ConsoleTab
        '
        Me.ConsoleTab.Controls.Add(Me.txtConsole)
        Me.ConsoleTab.Controls.Add(Me.Label12)
        Me.ConsoleTab.Controls.Add(Me.txtSend)
        Me.ConsoleTab.Controls.Add(Me.btnSend)
        Me.ConsoleTab.Location = New System.Drawing.Point(4, 22)
        Me.ConsoleTab.Name = "ConsoleTab"
        Me.ConsoleTab.Size = New System.Drawing.Size(616, 390)
        Me.ConsoleTab.Text = "Console"
        '
        'txtConsole
        '
        Me.txtConsole.Multiline = True
        Me.txtConsole.ReadOnly = True
        Me.txtConsole.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtConsole.Location = New System.Drawing.Point(8, 8)
        Me.txtConsole.Name = "txtConsole"
        Me.txtConsole.Size = New System.Drawing.Size(600, 328)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 350)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.Text = "Command:"
        '
        'txtSend
        '
        Me.txtSend.Location = New System.Drawing.Point(80, 346)
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(440, 21)
        '
        'btnSend
        '
        Me.btnSend.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSend.Location = New System.Drawing.Point(528, 344)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(80, 24)
        Me.btnSend.Text = "Send"
        '
        'HelpTab
        '
        Me.HelpTab.Controls.Add(Me.picAbout)
        Me.HelpTab.Controls.Add(Me.Label8)
        Me.HelpTab.Controls.Add(Me.Label9)
        Me.HelpTab.Controls.Add(Me.Label10)
        Me.HelpTab.Controls.Add(Me.Label11)
        Me.HelpTab.Controls.Add(Me.LinkLabel1)
        Me.HelpTab.Location = New System.Drawing.Point(4, 22)
        Me.HelpTab.Name = "HelpTab"
        Me.HelpTab.Size = New System.Drawing.Size(616, 390)
        Me.HelpTab.Text = "About"
        '
        'picAbout
        '
        Me.picAbout.Location = New System.Drawing.Point(8, 8)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(200, 200)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(216, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(392, 16)
        Me.Label8.Text = "Battlefield 2 Remote Server Manager"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(216, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(392, 32)
        Me.Label9.Text = "A remote console for a Battlefield 2 game server, with or without ModManager."
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(216, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(392, 32)
        Me.Label10.Text = "Enter the server's address, RCON port, query port and RCON password on the Connect tab."
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(216, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(392, 32)
        Me.Label11.Text = "Profiles, settings and the log file are kept in the settings folder."
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(216, 152)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(392, 16)
        Me.LinkLabel1.Text = "settings\rcon.log"
        '
        'lblConnState
        '
        Me.lblConnState.Location = New System.Drawing.Point(8, 436)
        Me.lblConnState.Name = "lblConnState"
        Me.lblConnState.Size = New System.Drawing.Size(180, 20)
        Me.lblConnState.Text = "Disconnected"
        '
        'lblMapChanging
        '
        Me.lblMapChanging.Visible = False
        Me.lblMapChanging.Location = New System.Drawing.Point(196, 436)
        Me.lblMapChanging.Name = "lblMapChanging"
        Me.lblMapChanging.Size = New System.Drawing.Size(196, 20)
        Me.lblMapChanging.Text = "Map changing, please wait..."
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Location = New System.Drawing.Point(400, 432)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(72, 28)
        Me.btnRefresh.Text = "Refresh"
        '
        'btnOptions
        '
        Me.btnOptions.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOptions.Location = New System.Drawing.Point(480, 432)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(72, 28)
        Me.btnOptions.Text = "Options"
        '
        'btnExit
        '
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExit.Location = New System.Drawing.Point(560, 432)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 28)
        Me.btnExit.Text = "Exit"
        '
        'mnuKick
        '
        Me.mnuKick.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Team Killing"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Base Camping"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Foul Language"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "High Ping"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Make room for Clan Member"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "Custom Reason..."
        '
        'mnuBanIP
        '
        Me.mnuBanIP.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem13, Me.MenuItem14})
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 0
        Me.MenuItem8.Text = "Team Killing"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 1
        Me.MenuItem9.Text = "Base Camping"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 2
        Me.MenuItem10.Text = "Bad Language"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 3
        Me.MenuItem11.Text = "High Ping"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 4
        Me.MenuItem13.Text = "-"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 5
        Me.MenuItem14.Text = "Custom Reason..."
        '
        'mnuBanKey
        '
        Me.mnuBanKey.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem12, Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19})
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 0
        Me.MenuItem12.Text = "Team Killing"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 1
        Me.MenuItem15.Text = "Base Camping"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 2
        Me.MenuItem16.Text = "Bad Language"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 3
        Me.MenuItem17.Text = "High Ping"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 4
        Me.MenuItem18.Text = "-"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 5
        Me.MenuItem19.Text = "Custom Reason..."
        '
        'mnuMovePlayer
        '
        Me.mnuMovePlayer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem20, Me.MenuItem21, Me.MenuItem22})
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 0
        Me.MenuItem20.Text = "Switch when the player next dies"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 1
        Me.MenuItem21.Text = "Switch now"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 2
        Me.MenuItem22.Text = "Switch now to the nearest friendly control point"
        '
        'tmrTimeout
        '
        Me.tmrTimeout.Interval = 5000
        '
        'tmrReconnect
        '
        Me.tmrReconnect.Interval = 5000
        '
        'tmrPlayerUpdate
        '
        Me.tmrPlayerUpdate.Interval = 30000
        '
        'tmrRemovePlayer
        '
        Me.tmrRemovePlayer.Interval = 1000
        '
        'tmrMapChange
        '
        Me.tmrMapChange.Interval = 10000
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(640, 468)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Tabs, Me.lblConnState, Me.lblMapChanging, Me.btnRefresh, Me.btnOptions, Me.btnExit})
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Battlefield 2 Remote Server Manager"
        CType(Me.MapGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxisGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlliedGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IPBanGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KeyBanGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabs.ResumeLayout(False)
        Me.ConnectTab.ResumeLayout(False)
        Me.MapTab.ResumeLayout(False)
        Me.PlayerTab.ResumeLayout(False)
        Me.BanTab.ResumeLayout(False)
        Me.SettingsTab.ResumeLayout(False)
        Me.ConsoleTab.ResumeLayout(False)
        Me.HelpTab.ResumeLayout(False)
        Me.grpServer.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
