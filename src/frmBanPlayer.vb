''' <summary>
''' Bans a player picked on frmMain by sending console commands through frmMain.Send. The caller
''' fills the public fields before showing the dialog. Load puts the player's name in the title and
''' enables the ModManager option only when frmMain.UseBF2CC is true. Confirm may announce the ban,
''' deletes the player's row from the team grid chosen by frmMain.AxisorAllied, waits for frmMain's
''' removal timer, then sends a command for each checked ban type. Cancel and Confirm both restore
''' the grids' selection colours.
''' </summary>
Public Class frmBanPlayer

    Public PlayerToBeBanned As String
    Public BannedPlayerID As Short
    Public BanMessage As String
    ''' <summary>
    ''' Passed to DataView.Delete as the row index, so it has to convert to an integer.
    ''' </summary>
    Public RowToRemove As String

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        With frmMain
            .AlliedGrid.SelectionBackColor = Color.White
            .AlliedGrid.SelectionForeColor = Color.MediumBlue

            .AxisGrid.SelectionBackColor = Color.White
            .AxisGrid.SelectionForeColor = Color.Crimson
        End With
        Me.Close()
    End Sub

    Private Sub radMM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMM.CheckedChanged
        'I did this because i want the textbox to be visible 
        'enabled AND filled with my admin name.
        If radMM.Checked Then
            txtBannedBy.Visible = True
            lblBannedby.Visible = True
            ' Refilled each time the option is checked, so any earlier edit to the box is lost.
            txtBannedBy.Text = My.Settings.AdminName
        Else
            txtBannedBy.Visible = False
            lblBannedby.Visible = False
        End If
    End Sub

    Private Sub btnConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirm.Click
        Dim TimeOfBan As String = Nothing
        If radMM.Checked = True Then
            ' The banby command separates its arguments with spaces, so a name with a space would
            ' shift the duration and message into the wrong positions.
            If txtBannedBy.Text.Contains(" ") = True Then
                MessageBox.Show("You cannot have spaces in your admin name.", "Battlefield 2 RCON", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        With frmMain

            ' Under BF2CC no announcement is made, because the message goes into the ban command
            ' itself instead.
            If Not BanMessage = "" And .UseBF2CC = False Then
                .Send("exec game.sayall """ & "Banning player " & PlayerToBeBanned & " " & BanMessage & """")

            End If
            If .AxisorAllied = True Then
                CType(.AxisGrid.DataSource, DataView).Delete(RowToRemove)
            Else
                CType(.AlliedGrid.DataSource, DataView).Delete(RowToRemove)
            End If
            Me.Visible = False
            .tmrRemovePlayer.Enabled = True
            ' Pumps window messages so frmMain's timer can tick, and blocks until tmrRemovePlayer
            ' is switched off; the form is hidden first so it is not seen during the wait.
            While .tmrRemovePlayer.Enabled = True
                Application.DoEvents()
            End While
            ' The first true flag wins in the order perm, round, time; if none is set, TimeOfBan
            ' stays Nothing and adds nothing to the command.
            Select Case True
                Case .banPerm
                    TimeOfBan = "perm"
                Case .BanRound
                    TimeOfBan = "round"

                Case .BanTime
                    TimeOfBan = .BanTimeVal
            End Select
            If radIP.Checked Then
                If .UseBF2CC = True Then
                    .Send("exec admin.banplayer " & BannedPlayerID & " " & TimeOfBan & " " & BanMessage)
                Else
                    .Send("exec admin.banplayer " & BannedPlayerID & " " & TimeOfBan)
                End If
                .ConsoleMsg("Banned I.P of player (ID:" & BannedPlayerID & ") " & PlayerToBeBanned, 0)
            End If
            If radCD.Checked = True Then
                If .UseBF2CC = True Then
                    .Send("exec admin.banplayerkey " & BannedPlayerID & " " & TimeOfBan & " " & BanMessage)
                Else
                    .Send("exec admin.banplayerkey " & BannedPlayerID & " " & TimeOfBan)
                End If

                .ConsoleMsg("Banned CD Key of player (ID:" & BannedPlayerID & ") " & PlayerToBeBanned, 0)
            End If
            If radPB.Checked = True Then
                .Send("exec PB_SV_Ban " & PlayerToBeBanned & " " & BanMessage)
                .ConsoleMsg("PunkBuster Banned player (ID:" & BannedPlayerID & ") " & PlayerToBeBanned, 0)

            End If
            If radMM.Checked = True Then
                ' The message is quoted so its spaces stay one argument, for example: banby 5
                ' Admin perm "cheating".
                .Send("banby " & BannedPlayerID & " " & txtBannedBy.Text & " " & TimeOfBan & " " & """" & BanMessage & """")
                .ConsoleMsg("Added Detailed ban to ModManager Banlist for player (ID:" & BannedPlayerID & ") " & PlayerToBeBanned, 0)

            End If

            Me.Close()
            .PlayerSelected = False
            .EnableDisable(2)
            .AlliedGrid.SelectionBackColor = Color.White
            .AlliedGrid.SelectionForeColor = Color.MediumBlue

            .AxisGrid.SelectionBackColor = Color.White
            .AxisGrid.SelectionForeColor = Color.Crimson
        End With
    End Sub

    Private Sub frmBanPlayer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = " Ban Player " & PlayerToBeBanned & "?"
        If frmMain.UseBF2CC = True Then
            radMM.Enabled = True
        End If

    End Sub
End Class
