' Handles the main form's command controls: it sends console commands through Send, writes each
' reply to txtConsole, and issues kick, ban, team-switch, map-list and server-setup commands. The
' handlers share module state such as PlayerSelected, AxisorAllied, PlayerInfo, NumPlayers,
' MapInfo, NumMaps and CommandResult. Batch senders call EnableDisable(1) before sending and,
' where shown, EnableDisable(2) afterwards, and they refresh the grids through ShowPlayerList or
' ShowMapList. Map lists and setups are saved to the settings folder under the current directory
' with FileSystem.Write, and the map list is read back with FileSystem.Input in the same field
' order.
Imports System.Net.Sockets
Imports System.IO.Directory
Imports System.IO
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Looks up the selected grid row's name in PlayerInfo and fills a new frmPlayer from that
   ''' entry, centred over this form.
   ''' </summary>
   Private Sub btnPlayerInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayerInfo.Click
        Dim PlayerInfoFrm As New frmPlayer
        Dim Location As Point


      ' ID stays at its default 0 when no PlayerInfo name matches the grid row, so entry 0 is
      ' displayed; when several names match, the last one wins.
      Dim ID As Short
      If PlayerSelected = True Then
         Dim i As Short
         ' AxisorAllied picks which grid holds the selection: True reads AxisGrid, False reads
         ' AlliedGrid, with column 1 of the current row holding the name.
         If AxisorAllied = True Then
            For i = 1 To NumPlayers
               If PlayerInfo(i, 1) = AxisGrid(AxisGrid.CurrentCell.RowNumber, 1) Then
                  ID = i
               End If
            Next i
         Else
            For i = 1 To NumPlayers
               If PlayerInfo(i, 1) = AlliedGrid(AlliedGrid.CurrentCell.RowNumber, 1) Then
                  ID = i
               End If
            Next
         End If
         ' Column 8 equal to 1.0 gives the name label a dark red background; any other value gives
         ' dark blue.
         If PlayerInfo(ID, 8) = 1.0 Then
            PlayerInfoFrm.lblPlayerName.BackColor = Color.DarkRed
         Else
            PlayerInfoFrm.lblPlayerName.BackColor = Color.DarkBlue
         End If
         ' The label columns are mapped straight from PlayerInfo: 0 and 1 form the heading, then
         ' 4, 5, 6, 7, 3 and 2 fill the remaining labels in turn.
         PlayerInfoFrm.lblPlayerName.Text = "(ID: " & PlayerInfo(ID, 0) & ") " & PlayerInfo(ID, 1)
            PlayerInfoFrm.lblScore.Text = PlayerInfo(ID, 4)
            PlayerInfoFrm.lblSkill.Text = PlayerInfo(ID, 5)
            PlayerInfoFrm.lblDeaths.Text = PlayerInfo(ID, 6)
            PlayerInfoFrm.lblPing.Text = PlayerInfo(ID, 7)
         PlayerInfoFrm.lblHash.Text = PlayerInfo(ID, 3)
            PlayerInfoFrm.lblIP.Text = PlayerInfo(ID, 2)
            Location = Me.Location
            ' Centres the child over this form: at X 100 with widths 800 and 300, X is 100 + 250 =
            ' 350. An odd difference such as (801 - 300) / 2 = 250.5 is a Double and is rounded to
            ' even, 250, when stored in the Integer field.
            Location.X = Location.X + ((Me.Width - PlayerInfoFrm.Width) / 2)
            Location.Y = Location.Y + ((Me.Height - PlayerInfoFrm.Height) / 2)
            PlayerInfoFrm.Location = Location
            PlayerInfoFrm.Show()
        Else
            MsgBox("Please Select a Player.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
      End If

   End Sub

   ''' <summary>
   ''' Sends the typed text as one command and appends both the command and the reply to the
   ''' console; any error jumps to theerror and ends the handler without a message.
   ''' </summary>
   Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        On Error GoTo theerror

            CommandResult = ""
            CommandResult = Send(txtSend.Text)
            txtConsole.Text = txtConsole.Text & "Sending Command: " & txtSend.Text & vbCrLf
            ' The two replaces turn every line break into CRLF for the TextBox: "a" LF "b" becomes
            ' "a" CRLF "b", while a reply that already had CRLF ends up with two line breaks
            ' there.
            CommandResult = CommandResult.Replace(vbLf, vbCr)
            CommandResult = CommandResult.Replace(vbCr, vbCrLf)
            txtConsole.Text = txtConsole.Text & CommandResult & vbCrLf
            ' Moving the caret to the end and scrolling keeps the newest output in view.
            txtConsole.SelectionStart = txtConsole.TextLength
            txtConsole.ScrollToCaret()
theerror:
    End Sub

   Private Sub txtSend_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSend.KeyPress
      Dim key As Char = e.KeyChar

      ' Only the Enter key sends the command; all other keys return here and are typed into
      ' the box as normal.
      If key <> ControlChars.Cr Then
         Exit Sub
      End If
      ' Errors from here on, including from Send, jump to theerror and end the handler silently.
      On Error GoTo theerror

        CommandResult = ""
        CommandResult = Send(txtSend.Text)
        txtConsole.Text = txtConsole.Text & "Sending Command: " & txtSend.Text & vbCrLf
        Dim i As Short
        Dim DecodeResp() As Byte
        ' ASCII encoding maps any non-ASCII character in the reply to '?', so each byte below
        ' stands for exactly one character.
        DecodeResp = System.Text.ASCIIEncoding.ASCII.GetBytes(CommandResult)
        CommandResult = ""
        ' i is a Short, so a reply longer than 32767 bytes overflows the counter; On Error then
        ' skips the rest, leaving only the "Sending Command" line in the console.
        For i = 0 To DecodeResp.Length - 1
            ' Byte 10 (LF) becomes CRLF and every other byte is copied, so "ok" LF becomes "ok"
            ' CRLF; CR bytes pass through unchanged.
            If DecodeResp(i) = 10 Then
                CommandResult = CommandResult & vbCrLf
            Else
                CommandResult = CommandResult & Chr(DecodeResp(i))
            End If
        Next i
        txtConsole.Text = txtConsole.Text & CommandResult & vbCrLf
        txtConsole.SelectionStart = txtConsole.TextLength
        txtConsole.ScrollToCaret()
theerror:
   End Sub

   ''' <summary>
   ''' Opens a new frmChat centred over this form, with the same arithmetic as btnPlayerInfo_Click.
   ''' </summary>
   Private Sub btnSayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSayAll.Click
        Dim ChatFrm As New frmChat
        Dim Location As Point

        Location = Me.Location
        Location.X = Location.X + ((Me.Width - ChatFrm.Width) / 2)
        Location.Y = Location.Y + ((Me.Height - ChatFrm.Height) / 2)
        ChatFrm.Location = Location
            ChatFrm.Show()


    End Sub

    ''' <summary>
    ''' Clicking anywhere in the grid selects the whole current row; the IndexOutOfRangeException
    ''' that Select can raise when the current row index is not a valid row is caught and ignored.
    ''' </summary>
    Private Sub AxisGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AxisGrid.MouseDown
        Try
            AxisGrid.Select(AxisGrid.CurrentCell.RowNumber)
        Catch ex As IndexOutOfRangeException
        End Try
    End Sub

    Private Sub AlliedGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlliedGrid.MouseDown
        Try
            AlliedGrid.Select(AlliedGrid.CurrentCell.RowNumber)
        Catch ex As IndexOutOfRangeException
        End Try
    End Sub
   ''' <summary>
   ''' The five kick entries differ only in the fixed reason text passed to Kick; each reason starts
   ''' with a space, just as the custom entry adds one before the typed text.
   ''' </summary>
   Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Kick(" for Team killing")
    End Sub

   Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Kick(" for Base Camping")
    End Sub

   Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Kick(" for using foul language")
    End Sub

   Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Kick(" for having High Ping")
    End Sub

   Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Kick(" to make room for Clan Member")

    End Sub

   Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim reason As String
        ' If the box is cancelled, InputBox returns an empty string, and nobody is kicked.
        reason = InputBox("Enter Custom reason:", "Battlefiled 2 RCON")
        If reason = "" Then Exit Sub
        Kick(" " & reason)
    End Sub

   ''' <summary>
   ''' The ban-by-IP entries follow the kick pattern, passing fixed reason text with a leading space
   ''' to BanIP.
   ''' </summary>
   Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        BanIP(" for Team killing")
    End Sub

   Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        BanIP(" for Base Camping")
    End Sub

   Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        BanIP(" for using bad language")
    End Sub

   Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        BanIP(" for having a High Ping")
    End Sub

   Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim reason As String
        ' If the box is cancelled, the reason is empty, and nobody is banned.
        reason = InputBox("Enter Custom reason:", "Battlefiled 2 RCON")
        If reason = "" Then Exit Sub
        BanIP(" " & reason)
    End Sub

   ''' <summary>
   ''' The ban-by-key entries follow the same pattern with BanKey.
   ''' </summary>
   Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        BanKey(" for Team killing")
    End Sub

   Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        BanKey(" for Base Camping")
    End Sub

   Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        BanKey(" for using bad language")
    End Sub

   Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        BanKey(" for having a High Ping")
    End Sub

   Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim reason As String
        ' If the box is cancelled, the reason is empty, and nobody is banned.
        reason = InputBox("Enter Custom reason:", "Battlefiled 2 RCON")
        If reason = "" Then Exit Sub
        BanKey(" " & reason)
    End Sub

    ''' <summary>
    ''' Selects the whole current map row on click; btnRemoveMap_Click reads that row through
    ''' CurrentRowIndex.
    ''' </summary>
    Private Sub MapGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MapGrid.MouseDown
        Try
            MapGrid.Select(MapGrid.CurrentCell.RowNumber)
        Catch ex As IndexOutOfRangeException
        End Try
    End Sub

   ''' <summary>
   ''' Writes NumMaps first, then one "mapList.append" string per map built from MapInfo columns 2
   ''' and 3; btnLoadMaplist_Click reads the count first and then that many strings, so the order
   ''' must match.
   ''' </summary>
   Private Sub btnSaveMapList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveMapList.Click
      On Error GoTo saveerror
      ' File number 2 is also used by btnSaveSetup_Click; the two cannot run together because both
      ' run on the UI thread and close the file before returning.
      FileSystem.FileOpen(2, GetCurrentDirectory() & "\settings\maplist.con", OpenMode.Output, OpenAccess.Write)
      Write(2, NumMaps)
      Dim i As Short
      For i = 1 To NumMaps
         ' Write quotes each string, so the spaces inside an entry survive when FileSystem.Input
         ' reads it back as one value.
         Write(2, "mapList.append " & MapInfo(i, 2) & " " & MapInfo(i, 3))
        Next i
        FileClose(2)
      MsgBox("Current Map List saved to maplist.con", MsgBoxStyle.Information, "Battlefield 2 RCON")
        Exit Sub
' Any failure while opening or writing lands here and only reports that the save failed.
saveerror:
      MsgBox("Unable to save Map List", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")

    End Sub

    ''' <summary>
    ''' Acts only when the socket is connected and a map row is selected; the prompt shows column 2
    ''' of the row, but the remove command sends column 1, and the grid is then refreshed from the
    ''' server.
    ''' </summary>
    Private Sub btnRemoveMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveMap.Click
        If Winsock.Connected = True And MapSelected = True Then
            If MsgBox("Are you sure you wish to remove " & (MapGrid(MapGrid.CurrentRowIndex, 2)) & " from the rotation?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Battlefield 2 RCON") = MsgBoxResult.Yes Then
                CommandResult = Send("exec maplist.remove " & MapGrid(MapGrid.CurrentRowIndex, 1))
                ShowMapList()
            End If
        Else
            MsgBox("Please Select a map to remove", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")

        End If


    End Sub

    ''' <summary>
    ''' Replaces the server's rotation with the saved one: it clears the server list, then replays
    ''' each saved string as an exec command. A file saved with a count of 2 gives one clear and two
    ''' exec sends.
    ''' </summary>
    Private Sub btnLoadMaplist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadMaplist.Click
        Dim value As String
        Dim MapCount As Short
        Dim i As Short

        ' When not connected, nothing happens and no message is shown.
        If Winsock.Connected = True Then
            If MsgBox("Are you sure you wish to Upload the saved Map List to the Server? this will replace the current Map List.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Battlefield 2 RCON") = MsgBoxResult.Yes Then
                If File.Exists(GetCurrentDirectory() & "\settings\maplist.con") Then
                    FileSystem.FileOpen(8, GetCurrentDirectory() & "\settings\maplist.con", OpenMode.Input, OpenAccess.Read)

                    lblConnState.Text = "Uploading Maps"
                    EnableDisable(1)
                    CommandResult = Send("exec maplist.clear")
                    ' The first field is the map count; the loop reads exactly that many further
                    ' fields, so a file whose count is larger than its entries fails on Input.
                    FileSystem.Input(8, MapCount)
                    For i = 1 To MapCount
                        FileSystem.Input(8, value)
                        ' Each saved value already holds the full "mapList.append" command, so
                        ' only "exec " is added in front.
                        CommandResult = Send("exec " & value)
                    Next i
                    FileClose(8)

                    ShowMapList()

                Else
                    MsgBox("No saved Map List was found! unable to load Map List.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
                End If
            End If
        End If

    End Sub

    Private Sub btnAddMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddMap.Click
        Dim AddMapFrm As New frmAddMap
        Dim Location As Point


        Location = Me.Location
        Location.X = Location.X + ((Me.Width - AddMapFrm.Width) / 2)
        Location.Y = Location.Y + ((Me.Height - AddMapFrm.Height) / 2)
        AddMapFrm.Location = Location
        AddMapFrm.Show()

    End Sub

   ''' <summary>
   ''' Pushes every setup control to the server as a separate exec command. Checkboxes become 1 or 0
   ''' and text boxes are sent exactly as typed, with no checking.
   ''' </summary>
   Private Sub btnApplySetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplySetup.Click
        lblConnState.Text = "Updating Setup"
        EnableDisable(1)
        ' Each Send overwrites CommandResult, so only the reply to the last command is kept, and
        ' the success message appears whatever the replies were.
        CommandResult = Send("exec sv.welcomeMessage " & txtWelcomeMessage.Text)
        If chkBattleRecorder.Checked = True Then
            CommandResult = Send("exec sv.autoRecord 1")
        Else
            CommandResult = Send("exec sv.autoRecord 0")
        End If

        If chkNoseCam.Checked = True Then
            CommandResult = Send("exec sv.allowNoseCam 1")
        Else
            CommandResult = Send("exec sv.allowNoseCam 0")
        End If

        If chkFreeView.Checked = True Then
            CommandResult = Send("exec sv.allowFreecam 1")
        Else
            CommandResult = Send("exec sv.allowFreecam 0")
        End If

        If chkExternalViews.Checked = True Then
            CommandResult = Send("exec sv.allowExternalviews 1")
        Else
            CommandResult = Send("exec sv.allowExternalviews 0")
        End If

        If chkHitIndicator.Checked = True Then
            CommandResult = Send("exec sv.hitIndicator 1")
        Else
            CommandResult = Send("exec sv.hitIndicator 0")
        End If

        CommandResult = Send("exec sv.startDelay " & txtStartDelay.Text)
        CommandResult = Send("exec sv.endDelay " & txtEndDelay.Text)
        CommandResult = Send("exec sv.spawnTime " & txtSpawnTime.Text)
        CommandResult = Send("exec sv.manDownTime " & txtManDownTime.Text)
        CommandResult = Send("exec sv.ticketRatio " & txtTicketRatio.Text)
        CommandResult = Send("exec sv.roundsPerMap " & txtNumRounds.Text)
        CommandResult = Send("exec sv.timeLimit " & txtTimeLimit.Text)
        CommandResult = Send("exec sv.scoreLimit " & txtScoreLimit.Text)

        If chkEnableTKPunish.Checked = True Then
            CommandResult = Send("exec sv.tkPunishEnabled 1")
        Else
            CommandResult = Send("exec sv.tkPunishEnabled 0")
        End If

        If chkDefaultPunish.Checked = True Then
            CommandResult = Send("exec sv.tkPunishByDefault 1")
        Else
            CommandResult = Send("exec sv.tkPunishByDefault 0")
        End If

        CommandResult = Send("exec sv.tkNumPunishToKick " & txtNumTKtoKick.Text)
        CommandResult = Send("exec sv.soldierFriendlyFire " & txtSoldierFF.Text)
        CommandResult = Send("exec sv.vehicleFriendlyFire " & txtVehicleFF.Text)
        CommandResult = Send("exec sv.soldierSplashFriendlyFire " & txtSoldierSFF.Text)
        CommandResult = Send("exec sv.vehicleSplashFriendlyFire " & txtVehicleSFF.Text)

        EnableDisable(2)
        lblConnState.Text = "Connected"

        MsgBox("Setup Uploaded to Server Successfully", MsgBoxStyle.Information, "Battlefield 2 RCON")

    End Sub

   ''' <summary>
   ''' Saves 21 values in a fixed order: the welcome text, five checkboxes, eight numeric text
   ''' fields, two punish checkboxes and four friendly-fire fields. Anything that reads this file
   ''' must use the same order.
   ''' </summary>
   Private Sub btnSaveSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSetup.Click
      On Error GoTo saveerror
      FileSystem.FileOpen(2, GetCurrentDirectory() & "\settings\serversetup.con", OpenMode.Output, OpenAccess.Write)
      Write(2, txtWelcomeMessage.Text)
      ' Write stores Boolean values as #TRUE# or #FALSE#, which Input can read back directly into
      ' a Boolean.
      Write(2, chkBattleRecorder.Checked)
      Write(2, chkNoseCam.Checked)
      Write(2, chkFreeView.Checked)
      Write(2, chkExternalViews.Checked)
      Write(2, chkHitIndicator.Checked)
      Write(2, txtStartDelay.Text)
        Write(2, txtEndDelay.Text)
        Write(2, txtSpawnTime.Text)
        Write(2, txtManDownTime.Text)
        Write(2, txtTicketRatio.Text)
        Write(2, txtNumRounds.Text)
        Write(2, txtTimeLimit.Text)
      Write(2, txtScoreLimit.Text)
      Write(2, chkEnableTKPunish.Checked)
      Write(2, chkDefaultPunish.Checked)
      Write(2, txtNumTKtoKick.Text)
      Write(2, txtSoldierFF.Text)
      Write(2, txtVehicleFF.Text)
      Write(2, txtSoldierSFF.Text)
      Write(2, txtVehicleSFF.Text)
        FileClose(2)
      MsgBox("Server Setup written to serversetup.con", MsgBoxStyle.Information, "Battlefield 2 RCON")
        Exit Sub
' Any open or write failure ends here with only an error message.
saveerror:
      MsgBox("Unable to save Server Setup", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")

    End Sub


    ''' <summary>
    ''' For each checked row (column 0 True) in both grids, sends a switchplayer command for every
    ''' PlayerInfo entry whose name matches column 1, then waits for tmrRemovePlayer and reloads the
    ''' player list.
    ''' </summary>
    Private Sub btnMovePlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePlayer.Click
      If PlayerSelected = True Then
         EnableDisable(1)
         Dim i As Short
         Dim j As Short
         For i = 0 To (AxisDT.Rows.Count - 1)
            If AxisGrid.Item(i, 0) = True Then
               For j = 1 To NumPlayers
                  ' Matching is by name, so two players with the same name are both switched when
                  ' either row is checked.
                  If PlayerInfo(j, 1) = AxisGrid(i, 1) Then
                     CommandResult = Send("bf2cc switchplayer " & PlayerInfo(j, 0) & " 1")
                     ConsoleMsg("Switched player (ID:" & PlayerInfo(j, 0) & ") " & PlayerInfo(j, 1))
                  End If
               Next j
            End If
         Next i
         For i = 0 To (AlliedDT.Rows.Count - 1)
            If AlliedGrid.Item(i, 0) = True Then
               For j = 1 To NumPlayers
                  If PlayerInfo(j, 1) = AlliedGrid(i, 1) Then
                     CommandResult = Send("bf2cc switchplayer " & PlayerInfo(j, 0) & " 1")
                     ConsoleMsg("Switched player (ID:" & PlayerInfo(j, 0) & ") " & PlayerInfo(j, 1))
                  End If
               Next j
            End If
         Next i

         ' Enabling the timer and then pumping messages with DoEvents waits until something sets
         ' tmrRemovePlayer.Enabled back to False, while the form keeps repainting and handling
         ' events.
         tmrRemovePlayer.Enabled = True
         Do While tmrRemovePlayer.Enabled = True
            Application.DoEvents()
         Loop
         ' The list is reloaded and the selection cleared only after the wait, so the refreshed
         ' grids no longer carry the old checks.
         ShowPlayerList()
         PlayerSelected = False
         EnableDisable(2)
         MsgBox("The selected player(s) will be switched to the other team when they next die", MsgBoxStyle.Information, "Battlefield 2 RCON")


        Else
         MsgBox("Please Select a Player.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")

      End If
    End Sub

   ''' <summary>
   ''' Runs the same switch, wait and refresh sequence as btnMovePlayer_Click, so a change to one
   ''' should also be made to the other.
   ''' </summary>
   Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
      If PlayerSelected = True Then
         EnableDisable(1)
         Dim i As Short
         Dim j As Short
         For i = 0 To (AxisDT.Rows.Count - 1)
            If AxisGrid.Item(i, 0) = True Then
               For j = 1 To NumPlayers
                  If PlayerInfo(j, 1) = AxisGrid(i, 1) Then
                     CommandResult = Send("bf2cc switchplayer " & PlayerInfo(j, 0) & " 1")
                     ConsoleMsg("Switched player (ID:" & PlayerInfo(j, 0) & ") " & PlayerInfo(j, 1))
                  End If
               Next j
            End If
         Next i
         For i = 0 To (AlliedDT.Rows.Count - 1)
            If AlliedGrid.Item(i, 0) = True Then
               For j = 1 To NumPlayers
                  If PlayerInfo(j, 1) = AlliedGrid(i, 1) Then
                     CommandResult = Send("bf2cc switchplayer " & PlayerInfo(j, 0) & " 1")
                     ConsoleMsg("Switched player (ID:" & PlayerInfo(j, 0) & ") " & PlayerInfo(j, 1))
                  End If
               Next j
            End If
         Next i

         ' The same busy wait on tmrRemovePlayer as in btnMovePlayer_Click, with DoEvents keeping
         ' the UI responsive until the timer is disabled again.
         tmrRemovePlayer.Enabled = True
         Do While tmrRemovePlayer.Enabled = True
            Application.DoEvents()
         Loop
         ShowPlayerList()
         PlayerSelected = False
         EnableDisable(2)
         MsgBox("The selected player(s) will be switched to the other team when they next die", MsgBoxStyle.Information, "Battlefield 2 RCON")


        Else
         MsgBox("Please Select a Player.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")

      End If
    End Sub

End Class
