' Declares the fields of the main form: tab pages, buttons, text boxes, check boxes, labels, group
' boxes, picture boxes, a link label, a combo box, grids with their table styles and columns,
' context menus with their items, and timers, then a few private and public state fields. Each
' control field is Friend WithEvents, so any handler bound with a Handles clause follows whatever
' control object is currently stored in that field, and code anywhere in the same assembly can
' reach it. Because the class is Partial, any other Partial declaration of frmMain merges with
' this one into a single type that inherits Form. None of the state fields has an initializer, so
' each starts at its Visual Basic default: False, 0 or Nothing.
Imports System.Net.Sockets
Imports Microsoft.VisualBasic
Imports System.Data
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning a new control to any of these WithEvents fields first unhooks Handles-bound
    ''' handlers from the old control and then hooks them to the new one. Setting a field to Nothing
    ''' leaves its handlers detached, so events stop arriving until a control is stored again.
    ''' </summary>
    Friend WithEvents MapTab As System.Windows.Forms.TabPage
    Friend WithEvents PlayerTab As System.Windows.Forms.TabPage
    Friend WithEvents BanTab As System.Windows.Forms.TabPage
    Friend WithEvents HelpTab As System.Windows.Forms.TabPage
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A classic DataGrid shows its rows through DataGridTableStyle objects in its TableStyles
    ''' collection. A style applies only when its MappingName matches the name of the bound table.
    ''' </summary>
    Friend WithEvents MapGrid As System.Windows.Forms.DataGrid
    ''' <summary>
    ''' Each DataGridTextBoxColumn below takes effect only after it is added to a table style's
    ''' GridColumnStyles. Its MappingName must match a column name in the bound table, or that
    ''' column does not appear in the grid.
    ''' </summary>
    Friend WithEvents MapList As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents MapSetCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MapIDCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MapNameCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MapModeCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnChangeMap As System.Windows.Forms.Button
    Friend WithEvents btnSetNextMap As System.Windows.Forms.Button
    ''' <summary>
    ''' The System.Windows.Forms.Timer fields raise Tick on the thread that owns the form, through
    ''' its message loop. Tick handlers can therefore update controls directly without Invoke. A
    ''' Tick cannot run while that thread is busy inside another handler.
    ''' </summary>
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents btnRunNextMap As System.Windows.Forms.Button
    Friend WithEvents btnRestartMap As System.Windows.Forms.Button
    Friend WithEvents tmrMapChange As System.Windows.Forms.Timer
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnKickPlayer As System.Windows.Forms.Button
    Friend WithEvents ConnectTab As System.Windows.Forms.TabPage
    Friend WithEvents btnBanIP As System.Windows.Forms.Button
    Friend WithEvents AxisGrid As System.Windows.Forms.DataGrid
    Friend WithEvents AlliedGrid As System.Windows.Forms.DataGrid
    Friend WithEvents btnBanPlayerKey As System.Windows.Forms.Button
    Friend WithEvents AlliedPlayerlist As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents TimeBanCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnAddMap As System.Windows.Forms.Button
    ''' <summary>
    ''' These are classic MenuItem objects rather than ToolStrip items. Each one acts only after it
    ''' is placed in the MenuItems collection of a menu such as one of the ContextMenu fields.
    ''' </summary>
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ContextMenu shows when a control whose ContextMenu property refers to it is right-clicked,
    ''' or when Show is called with a control and a position.
    ''' </summary>
    Friend WithEvents mnuMovePlayer As System.Windows.Forms.ContextMenu
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnMovePlayer As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLoadSetup As System.Windows.Forms.Button
    Friend WithEvents btnSaveSetup As System.Windows.Forms.Button
    Friend WithEvents txtVehicleSFF As System.Windows.Forms.TextBox
    Friend WithEvents txtSoldierSFF As System.Windows.Forms.TextBox
    Friend WithEvents txtSoldierFF As System.Windows.Forms.TextBox
    Friend WithEvents txtVehicleFF As System.Windows.Forms.TextBox
    Friend WithEvents chkExternalViews As System.Windows.Forms.CheckBox
    Friend WithEvents chkHitIndicator As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoseCam As System.Windows.Forms.CheckBox
    Friend WithEvents chkFreeView As System.Windows.Forms.CheckBox
    Friend WithEvents txtManDownTime As System.Windows.Forms.TextBox
    Friend WithEvents txtSpawnTime As System.Windows.Forms.TextBox
    Friend WithEvents txtEndDelay As System.Windows.Forms.TextBox
    Friend WithEvents txtStartDelay As System.Windows.Forms.TextBox
    Friend WithEvents txtScoreLimit As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeLimit As System.Windows.Forms.TextBox
    Friend WithEvents txtNumRounds As System.Windows.Forms.TextBox
    Friend WithEvents txtTicketRatio As System.Windows.Forms.TextBox
    Friend WithEvents chkBattleRecorder As System.Windows.Forms.CheckBox
    Friend WithEvents btnApplySetup As System.Windows.Forms.Button
    Friend WithEvents txtNumTKtoKick As System.Windows.Forms.TextBox
    Friend WithEvents chkDefaultPunish As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableTKPunish As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents KeyBanGrid As System.Windows.Forms.DataGrid
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents KeyBanList As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents IPBanCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtWelcomeMessage As System.Windows.Forms.TextBox
    Friend WithEvents SettingsTab As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnLoadMaplist As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnSaveMapList As System.Windows.Forms.Button
    Friend WithEvents btnRemoveMap As System.Windows.Forms.Button
    Friend WithEvents TimeKeyBanCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblAxisTickets As System.Windows.Forms.Label
    Friend WithEvents lblAlliedTickets As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents AlliedName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents mnuBanKey As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBanIP As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKick As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' A DataGridBoolColumn draws each cell as a check box. With its default AllowNull of True, a
    ''' cell cycles through three states, and the unset state reads back as DBNull, not False.
    ''' </summary>
    Friend WithEvents AxisSelect As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents AlliedScore As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents AlliedSelect As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSayAll As System.Windows.Forms.Button
    Friend WithEvents AlliedPing As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents txtSend As System.Windows.Forms.TextBox
    Friend WithEvents AxisPlayerList As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents txtConsole As System.Windows.Forms.TextBox
    Friend WithEvents ConsoleTab As System.Windows.Forms.TabPage
    Friend WithEvents btnPlayerInfo As System.Windows.Forms.Button
    Friend WithEvents tmrReconnect As System.Windows.Forms.Timer
    Friend WithEvents tmrPlayerUpdate As System.Windows.Forms.Timer
    Friend WithEvents AxisName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tmrRemovePlayer As System.Windows.Forms.Timer
    Friend WithEvents lblMapChanging As System.Windows.Forms.Label
    Friend WithEvents lblAxisPlayers As System.Windows.Forms.Label
    Friend WithEvents lblAlliedPlayers As System.Windows.Forms.Label
    Friend WithEvents AxisScore As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents KeyBanCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents picAbout As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents AxisPing As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents picFront As System.Windows.Forms.PictureBox
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents cboServers As System.Windows.Forms.ComboBox
    Friend WithEvents txtGSQuery As System.Windows.Forms.TextBox
    Friend WithEvents grpServer As System.Windows.Forms.GroupBox
    Friend WithEvents lblConnState As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnAddKeyBan As System.Windows.Forms.Button
    Friend WithEvents btnClearBanlists As System.Windows.Forms.Button
    Friend WithEvents btnRemoveIP As System.Windows.Forms.Button
    Friend WithEvents IPBanGrid As System.Windows.Forms.DataGrid
    Friend WithEvents btnRemoveKey As System.Windows.Forms.Button
    Friend WithEvents btnAddIPBan As System.Windows.Forms.Button
    Friend WithEvents txtAddIPBan As System.Windows.Forms.TextBox
    Friend WithEvents IPBanList As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents txtAddKeyBan As System.Windows.Forms.TextBox

    'Variables
    'Communications
    ''' <summary>
    ''' Booleans start False and Shorts start at 0, so a new form begins with no timeout flagged and
    ''' empty counts.
    ''' </summary>
    Private Timedout As Boolean
    ''' <summary>
    ''' Holds Nothing until some code assigns it. Visual Basic's = operator treats Nothing and a
    ''' zero-length string as equal, but calling an instance method such as Length on Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Private CommandResult As String
    ''' <summary>
    ''' The array stays Nothing until something assigns or ReDims it. UBound, Length or an index on
    ''' it before that throws. ReDim without Preserve discards earlier contents.
    ''' </summary>
    Private QueryResult() As String
    'Lists
    Public NumMaps As Short
    ''' <summary>
    ''' Private, unlike the three counts around it, so only members of frmMain can read or change
    ''' the player count.
    ''' </summary>
    Private NumPlayers As Short
    ''' <summary>
    ''' Both ban counts are Public Shorts starting at 0. Each has the same 32767 ceiling and
    ''' overflow behavior as the map count. They are kept apart from any grid contents and change
    ''' only when code assigns them.
    ''' </summary>
    Public NumIPBans As Short
    Public NumKeyBans As Short
    'Connection State
    'BF2CC Vars
    'Misc

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Shared, so there is a single slot for the whole frmMain type rather than one per form
    ''' instance. It starts as Nothing, and every instance reads and overwrites the same reference.
    ''' </summary>
    Private Shared m_GlobalForm As frmMain

End Class
