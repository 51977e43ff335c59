' Handles the main form's button clicks, grid clicks and timer ticks for a remote-console client.
' Each server action builds an "exec admin..." command string, passes it to Send, keeps the reply
' in CommandResult, and usually redraws the affected list. Grid MouseUp handlers set shared
' selection flags (MapSelected, PlayerSelected, AxisorAllied, BanSelected); the button handlers
' check those flags before sending and clear them once a command goes out. A map change locks the
' controls and starts tmrMapChange, whose single tick reloads the map list and restores the
' connected state. Server profiles are kept as one .con file per profile plus a servers.con name
' index under the settings folder of the current directory.
Imports System.Net.Sockets
Imports System.Data
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' All are typed Object. The ban handlers compare banPerm, BanRound and BanTime to True, and
    ''' use BanTimeVal as the ban mode text when BanTime is set. LastServer takes the profile name
    ''' each time a profile is loaded.
    ''' </summary>
    Public LastServer, banPerm, BanRound, BanTime, BanTimeVal As Object

    ''' <summary>
    ''' Queues the selected map and runs it straight away, then locks the form until tmrMapChange
    ''' fires. Nothing is sent unless MapGrid_MouseUp has set MapSelected and the row is within
    ''' NumMaps.
    ''' </summary>
    Private Sub btnChangeMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeMap.Click
        If MapSelected = True Then
            If MapGrid.CurrentCell.RowNumber <= NumMaps Then
                ' Moves the current cell to column 1 of the same row, so the indexer on the next
                ' line reads that column's text whatever column was clicked. For example, a click
                ' at (3, 4) becomes (3, 1).
                MapGrid.CurrentCell = New DataGridCell(MapGrid.CurrentCell.RowNumber, 1)
                ' The level is named with nextLevel first and only then run with runNextLevel, so
                ' the run uses the map just queued.
                CommandResult = Send("exec admin.nextLevel " & MapGrid(MapGrid.CurrentCell))
                CommandResult = Send("exec admin.runNextLevel")
                MapSelected = False
                lblConnState.Text = "Map Changing, Please Wait"
                ' EnableDisable(1) and ConnectionDisabled = True hold until tmrMapChange_Tick
                ' calls EnableDisable(2) and clears the flag.
                EnableDisable(1)
                lblMapChanging.Visible = True
                ConnectionDisabled = True
                tmrMapChange.Enabled = True
            End If
        Else
            MsgBox("Please Select a Map to run first.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
        End If
    End Sub

    ''' <summary>
    ''' If selecting the current row raises IndexOutOfRangeException, the click is ignored and
    ''' MapSelected keeps its old value.
    ''' </summary>
    Private Sub MapGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MapGrid.MouseUp
        Try
            MapGrid.Select(MapGrid.CurrentCell.RowNumber)
        Catch ex As IndexOutOfRangeException
            Exit Sub
        End Try

        If Winsock.Connected = True Then
            Dim SelectedRow As Short = MapGrid.CurrentCell.RowNumber
            Dim SelectedColumn As Short = MapGrid.CurrentCell.ColumnNumber
            ' A click in column 4 flips that cell's boolean on each click, so True becomes False
            ' and False becomes True.
            If SelectedColumn = 4 Then
                If MapGrid(MapGrid.CurrentCell.RowNumber, MapGrid.CurrentCell.ColumnNumber) = True Then
                    MapGrid(MapGrid.CurrentCell.RowNumber, MapGrid.CurrentCell.ColumnNumber) = False
                Else
                    MapGrid(MapGrid.CurrentCell.RowNumber, MapGrid.CurrentCell.ColumnNumber) = True
                End If
            End If

            ' Whether a map counts as selected is decided from the column 1 text of the clicked
            ' row, not from the clicked column. Because VB's And evaluates both sides, the cell is
            ' read even when the row is past NumMaps. A value that cannot be compared as a string
            ' raises InvalidCastException, which counts as no selection.
            SelectedColumn = 1
            Try
                If (MapGrid((SelectedRow), SelectedColumn) <> "") And (SelectedRow <= NumMaps) Then
                    MapSelected = True
                Else
                    MapSelected = False
                End If
            Catch ex As InvalidCastException
                MapSelected = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only queues the selected map with nextLevel and redraws the list. No runNextLevel is sent,
    ''' so the form is not locked and tmrMapChange is not started.
    ''' </summary>
    Private Sub btnSetNextMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetNextMap.Click
        If MapSelected = True Then
            If MapGrid.CurrentCell.RowNumber <= NumMaps Then
                MapGrid.CurrentCell = New DataGridCell(MapGrid.CurrentCell.RowNumber, 1)
                CommandResult = Send("exec admin.nextLevel " & MapGrid(MapGrid.CurrentCell))
                MapSelected = False
                ShowMapList()
            End If
        Else
            MsgBox("Please Select a Map first.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
        End If
    End Sub

    ''' <summary>
    ''' Runs whatever level the server has queued without checking MapSelected. It then locks the
    ''' form exactly as btnChangeMap_Click does, until tmrMapChange ticks.
    ''' </summary>
    Private Sub btnRunNextMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunNextMap.Click
        If Winsock.Connected = True Then
            CommandResult = Send("exec admin.runNextLevel")
            If MapGrid.CurrentCell.RowNumber + 1 > NumMaps Then
            End If
            EnableDisable(1)
            lblConnState.Text = "Map Changing, Please Wait"
            lblMapChanging.Visible = True
            MapSelected = False
            ConnectionDisabled = True
            tmrMapChange.Enabled = True
        End If
    End Sub

    Private Sub btnRestartMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestartMap.Click
        If Winsock.Connected = True Then
            ' Sends restartMap only after the user confirms with Yes. The form is not locked and
            ' no list is redrawn.
            If MsgBox("Are You sure you want to restart the round?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Battlefield 2 RCON") = MsgBoxResult.Yes Then
                CommandResult = Send("exec admin.restartMap")
            End If

        End If

    End Sub

    ''' <summary>
    ''' The timer turns itself off at the end, so it acts once for each map change that enabled it.
    ''' The delay between enabling and this tick is the time the form waits before reading the new
    ''' map list.
    ''' </summary>
    Private Sub tmrMapChange_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMapChange.Tick
        ShowMapList()
        EnableDisable(2)
        ConnectionDisabled = False
        lblMapChanging.Visible = False
        lblConnState.Text = "Connected"
        tmrMapChange.Enabled = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Saves the profiles before the connection is torn down. The socket is shut down in both
        ' directions before Close, and End then stops the process, so the form's Closing handler
        ' does not add a second save.
        SaveProfiles()
        If Winsock.Connected = True Then
            Winsock.Shutdown(SocketShutdown.Both)
            Winsock.Close()
            ConsoleMsg("Disconnected")
        End If
        End
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Refreshes only the list on the selected tab. Index 0, or any index above 4, does
        ' nothing. On tab 2, UseBF2CC chooses between ShowStatus followed by BF2CCShowPlayerList,
        ' or ShowPlayerList alone.
        Select Case Tabs.SelectedIndex
            Case 1
                ShowMapList()
            Case 2
                If UseBF2CC = True Then
                    ShowStatus()
                    BF2CCShowPlayerList()
                Else
                    ShowPlayerList()

                End If
            Case 3
                ShowBanList()
            Case 4
                ShowSetup()
        End Select
    End Sub

    ''' <summary>
    ''' Unlike MapGrid, a click in any column flips the row's column 0 boolean. The player-selected
    ''' test below uses column 1 and NumPlayers.
    ''' </summary>
    Private Sub AxisGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AxisGrid.MouseUp
        Try
            AxisGrid.Select(AxisGrid.CurrentCell.RowNumber)
        Catch ex As IndexOutOfRangeException
            Exit Sub
        End Try
        If Winsock.Connected = True Then
            Dim SelectedRow As Short = AxisGrid.CurrentCell.RowNumber
            Dim SelectedColumn As Short = AxisGrid.CurrentCell.ColumnNumber
            If AxisGrid(AxisGrid.CurrentCell.RowNumber, 0) = True Then
                AxisGrid(AxisGrid.CurrentCell.RowNumber, 0) = False
            Else
                AxisGrid(AxisGrid.CurrentCell.RowNumber, 0) = True
            End If

            SelectedColumn = 1
            Try
                If (AxisGrid((SelectedRow), SelectedColumn) <> "") And (SelectedRow <= NumPlayers) Then
                    PlayerSelected = True
                    ' AxisorAllied = True records that the selection came from AxisGrid.
                    ' AlliedGrid_MouseUp sets it to False. Both grids share PlayerSelected, so the
                    ' grid clicked last decides which player is selected.
                    AxisorAllied = True
                Else
                    PlayerSelected = False
                End If
            Catch ex As InvalidCastException
                PlayerSelected = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mirrors AxisGrid_MouseUp, toggling column 0 and checking column 1 against NumPlayers, but
    ''' marks the selection as coming from this grid by setting AxisorAllied to False.
    ''' </summary>
    Private Sub AlliedGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlliedGrid.MouseUp
        Try
            AlliedGrid.Select(AlliedGrid.CurrentCell.RowNumber)
        Catch ex As IndexOutOfRangeException
            Exit Sub
        End Try
        If Winsock.Connected = True Then
            Dim SelectedRow As Short = AlliedGrid.CurrentCell.RowNumber
            Dim SelectedColumn As Short = AlliedGrid.CurrentCell.ColumnNumber
            If AlliedGrid(AlliedGrid.CurrentCell.RowNumber, 0) = True Then
                AlliedGrid(AlliedGrid.CurrentCell.RowNumber, 0) = False
            Else
                AlliedGrid(AlliedGrid.CurrentCell.RowNumber, 0) = True
            End If

            SelectedColumn = 1
            Try
                If (AlliedGrid((SelectedRow), SelectedColumn) <> "") And (SelectedRow <= NumPlayers) Then
                    PlayerSelected = True
                    AxisorAllied = False
                Else
                    PlayerSelected = False
                End If
            Catch ex As InvalidCastException
                PlayerSelected = False
            End Try
        End If
    End Sub

    Private Sub btnKickPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKickPlayer.Click
        Kick("")
    End Sub

    Private Sub btnBanIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBanIP.Click
        BanIP("")
    End Sub

    Private Sub btnBanPlayerKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBanPlayerKey.Click
        BanKey("")
    End Sub

    Private Sub btnAddIPBan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddIPBan.Click
        ' The three flags are tested in order and a later match overwrites an earlier one, so
        ' BanTime wins over BanRound, and BanRound wins over banPerm. For example, with banPerm
        ' and BanTime both True, BanMode becomes BanTimeVal.
        Dim BanMode As String
        If banPerm = True Then
            BanMode = "perm"
        End If
        If BanRound = True Then
            BanMode = "round"
        End If
        If BanTime = True Then
            BanMode = BanTimeVal
        End If
        If txtAddIPBan.Text <> "" Then
            ' The address is trimmed and sent followed by a space and the ban mode. The only input
            ' check is that the text box is not empty.
            CommandResult = Send("exec admin.addAddressToBanList " & Trim(txtAddIPBan.Text) & " " & BanMode)
            ShowBanList()
        Else
            MsgBox("Please Enter a Valid I.P Address.", MsgBoxStyle.Information, "Battlefield 2 RCON")
        End If
    End Sub

    Private Sub btnAddKeyBan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddKeyBan.Click
        Dim BanMode As String
        If banPerm = True Then
            BanMode = "perm"
        End If
        If BanRound = True Then
            BanMode = "round"
        End If
        If BanTime = True Then
            BanMode = BanTimeVal
        End If
        ' The key is accepted only if it is exactly 32 characters long after trimming. A
        ' 30-character entry, or one padded with spaces to 34 characters, is accepted only if
        ' trimming leaves 32.
        If txtAddKeyBan.Text <> "" And Len(Trim(txtAddKeyBan.Text)) = 32 Then
            CommandResult = Send("exec admin.addKeyToBanList " & Trim(txtAddKeyBan.Text) & " " & BanMode)
            ShowBanList()
        Else
            MsgBox("Please Enter a Valid Key Hash.", MsgBoxStyle.Information, "Battlefield 2 RCON")
        End If
    End Sub

    Private Sub btnClearBanlists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearBanlists.Click
        If Winsock.Connected = True Then
            If MsgBox("Are you sure you want to clear the Ban List's?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Battlefield 2 RCON") = MsgBoxResult.Yes Then
                ' Sends a single clearBanList command after a Yes answer, then reloads both ban
                ' grids through ShowBanList.
                CommandResult = Send("exec admin.clearBanList")
                ShowBanList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selection is decided from column 0 and NumIPBans. KeyBanGrid_MouseUp sets the same
    ''' BanSelected flag, so the remove buttons act on whichever ban grid was clicked last.
    ''' </summary>
    Private Sub IPBanGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IPBanGrid.MouseUp
        Try
            IPBanGrid.Select(IPBanGrid.CurrentCell.RowNumber)
        Catch ex As IndexOutOfRangeException
            Exit Sub
        End Try
        If Winsock.Connected = True Then
            Dim SelectedRow As Short = IPBanGrid.CurrentCell.RowNumber
            Dim SelectedColumn As Short = 0
            If (IPBanGrid(SelectedRow, SelectedColumn) <> "") And (SelectedRow <= NumIPBans) Then
                BanSelected = True
            Else
                BanSelected = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors IPBanGrid_MouseUp for key bans, checking column 0 against NumKeyBans.
    ''' </summary>
    Private Sub KeyBanGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KeyBanGrid.MouseUp
        Try
            KeyBanGrid.Select(KeyBanGrid.CurrentCell.RowNumber)
        Catch ex As IndexOutOfRangeException
            Exit Sub
        End Try
        If Winsock.Connected = True Then
            Dim SelectedRow As Short = KeyBanGrid.CurrentCell.RowNumber
            Dim SelectedColumn As Short = 0
            If (KeyBanGrid(SelectedRow, SelectedColumn) <> "") And (SelectedRow <= NumKeyBans) Then
                BanSelected = True
            Else
                BanSelected = False
            End If
        End If
    End Sub

    Private Sub btnRemoveIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveIP.Click
        If BanSelected = True Then
            If IPBanGrid.CurrentCell.RowNumber <= NumIPBans Then
                ' Moves to column 0 of the current row, and that cell's text is sent as the
                ' address to remove.
                IPBanGrid.CurrentCell = New DataGridCell(IPBanGrid.CurrentCell.RowNumber, 0)
                CommandResult = Send("exec admin.removeAddressFromBanList " & IPBanGrid(IPBanGrid.CurrentCell))
                BanSelected = False
                ShowBanList()
            End If
        Else
            MsgBox("Please Select an I.P Address to remove first.", MsgBoxStyle.Information, "Battlefield 2 RCON")
        End If
    End Sub

    Private Sub btnRemoveKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveKey.Click
        If BanSelected = True Then
            If KeyBanGrid.CurrentCell.RowNumber <= NumKeyBans Then
                ' Moves to column 0 of the current row, and that cell's text is sent as the key to
                ' remove.
                KeyBanGrid.CurrentCell = New DataGridCell(KeyBanGrid.CurrentCell.RowNumber, 0)
                CommandResult = Send("exec admin.removeKeyFromBanList " & KeyBanGrid(KeyBanGrid.CurrentCell))
                BanSelected = False
                ShowBanList()
            End If
        Else

            MsgBox("Please Select a Key Hash to remove first.", MsgBoxStyle.Information, "Battlefield 2 RCON")
        End If
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        Dim OptionsLoc As Point
        Dim optFrm As New frmOptions
        OptionsLoc = Me.Location
        ' Centres the options form over the main form. For example, a 600x400 main form at (100,
        ' 100) with a 300x200 options form gives (100 + 150, 100 + 100) = (250, 200). The /
        ' division produces a Double, which is rounded when stored back into the integer
        ' coordinate. Show opens the form without blocking this one.
        OptionsLoc.X += (Me.Width - optFrm.Width) / 2
        OptionsLoc.Y += (Me.Height - optFrm.Height) / 2
        optFrm.Location = OptionsLoc
        optFrm.Show()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Needs a profile name other than the placeholder text and all four fields filled. The
        ' four values are written in the order IP, port, GSQuery, password, which is the order
        ' cboServers_SelectedIndexChanged reads them back. Reusing an existing name overwrites its
        ' .con file but appends the name to servers.con and the combo box a second time.
        If cboServers.Text <> "Enter Profile Name" And txtIPAddress.Text <> "" And txtPort.Text <> "" And txtGSQuery.Text <> "" And txtPassword.Text <> "" Then
            FileOpen(3, Directory.GetCurrentDirectory & "\settings\" & cboServers.Text & ".con", OpenMode.Output, OpenAccess.Write)
            Write(3, txtIPAddress.Text)
            Write(3, txtPort.Text)
            Write(3, txtGSQuery.Text)
            Write(3, txtPassword.Text)
            FileClose(3)
            FileOpen(4, Directory.GetCurrentDirectory & "\settings\servers.con", OpenMode.Append, OpenAccess.Write)
            Write(4, cboServers.Text)
            FileClose(4)
            cboServers.Items.Add(cboServers.Text)
            MsgBox("New Server Profile Created Successfully.", MsgBoxStyle.Information, "Battlefield 2 RCON")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds servers.con without the current profile name, deletes that profile's .con file, and
    ''' refills the combo box from the remaining names.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Dim Counter As Short
        ' The array starts with six names (indices 0 to 5) and grows with servers.con.
        Dim ServerList(5) As String
        If MsgBox("Are you sure you want to delete this profile?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Battlefield 2 RCON") = MsgBoxResult.Yes Then
            FileOpen(5, Directory.GetCurrentDirectory & "\settings\servers.con", OpenMode.Input, OpenAccess.Read)
            Counter = 0
            Do Until EOF(5)
                ' Grows the array one slot at a time once the fixed six slots are used. For
                ' example, reading the seventh name at Counter 6 resizes it to indices 0 to 6.
                If Counter > UBound(ServerList) Then ReDim Preserve ServerList(Counter)
                Input(5, ServerList(Counter))
                Counter += 1
            Loop
            ' Blanks every entry equal to the current name, so a name listed twice is removed both
            ' times.
            For Counter = 0 To UBound(ServerList)
                If ServerList(Counter) = cboServers.Text Then
                    ServerList(Counter) = ""
                End If
            Next
            FileClose(5)
            ' Output mode replaces the file, so only the entries left non-empty are written back.
            FileOpen(6, Directory.GetCurrentDirectory & "\settings\servers.con", OpenMode.Output, OpenAccess.Write)
            For Counter = 0 To UBound(ServerList)
                If ServerList(Counter) <> "" Then
                    Write(6, ServerList(Counter))
                End If
            Next
            FileClose(6)
            Kill(Directory.GetCurrentDirectory & "\settings\" & cboServers.Text & ".con")
            cboServers.Items.Clear()
            cboServers.Text = ""
            For Counter = 0 To UBound(ServerList)
                If ServerList(Counter) <> "" Then
                    cboServers.Items.Add(ServerList(Counter))
                End If
            Next
            txtIPAddress.Text = ""
            txtPort.Text = ""
            txtGSQuery.Text = ""
            txtPassword.Text = ""
            MsgBox("Server Profile Deleted Successfully.", MsgBoxStyle.Information, "Battlefield 2 RCON")
        End If

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Overwrites the current profile's file, or creates it if it is absent, with the same
        ' four-field order used by btnAdd_Click. servers.con is not touched.
        FileOpen(9, Directory.GetCurrentDirectory & "\settings\" & cboServers.Text & ".con", OpenMode.Output, OpenAccess.Write)
        Write(9, txtIPAddress.Text)
        Write(9, txtPort.Text)
        Write(9, txtGSQuery.Text)
        Write(9, txtPassword.Text)
        FileClose(9)
        MsgBox("Server Profile Updated Successfully.", MsgBoxStyle.Information, "Battlefield 2 RCON")
    End Sub

    Private Sub cboServers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServers.SelectedIndexChanged
        ' VB's And evaluates both conditions even when the first one fails. The four Input calls
        ' must match the write order IP, port, GSQuery, password, or the fields load into the
        ' wrong boxes.
        If File.Exists(Directory.GetCurrentDirectory & "\settings\" & cboServers.Text & ".con") And cboServers.Text <> "Enter Profile Name" Then
            FileOpen(6, Directory.GetCurrentDirectory & "\settings\" & cboServers.Text & ".con", OpenMode.Input, OpenAccess.Read)
            Input(6, txtIPAddress.Text)
            Input(6, txtPort.Text)
            Input(6, txtGSQuery.Text)
            Input(6, txtPassword.Text)
            FileClose(6)
            LastServer = cboServers.Text
        End If
    End Sub

    Private Sub tmrRemovePlayer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRemovePlayer.Tick
        ' Turns the timer off on its first tick and does nothing else.
        tmrRemovePlayer.Enabled = False
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Does the same teardown as btnExit_Click: saves the profiles, shuts down and closes the
        ' socket, then ends the process.
        SaveProfiles()
        If Winsock.Connected = True Then
            Winsock.Shutdown(SocketShutdown.Both)
            Winsock.Close()
            ConsoleMsg("Disconnected")
        End If
        End
    End Sub

    Private Sub tmrPlayerUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPlayerUpdate.Tick
        ' Redraws the player list on each tick only while AutoRefresh is set, choosing the list
        ' method by UseBF2CC the same way the tab 2 refresh does.
        If AutoRefresh = True Then
            If UseBF2CC = True Then
                ShowStatus()
                BF2CCShowPlayerList()
            Else
                ShowPlayerList()
            End If

        End If
    End Sub

    Private Sub tmrReconnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReconnect.Tick
        ' Turns the timer off on its first tick and does nothing else.
        tmrReconnect.Enabled = False
    End Sub

End Class
