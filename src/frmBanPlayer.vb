Public Class frmBanPlayer

    Public PlayerToBeBanned As String
    Public BannedPlayerID As Short
    Public BanMessage As String
    Public RowToRemove As String

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        With frmMain
            .AlliedGrid.DefaultCellStyle.SelectionBackColor = Color.White
            .AlliedGrid.DefaultCellStyle.SelectionForeColor = Color.MediumBlue

            .AxisGrid.DefaultCellStyle.SelectionBackColor = Color.White
            .AxisGrid.DefaultCellStyle.SelectionForeColor = Color.Crimson
        End With
        Me.Close()
    End Sub

    Private Sub radMM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMM.CheckedChanged
        'I did this because i want the textbox to be visible 
        'enabled AND filled with my admin name.
        If radMM.Checked Then
            txtBannedBy.Visible = True
            lblBannedby.Visible = True
            ' Replaces the designer default "ADMIN" every time radMM is checked.
            txtBannedBy.Text = My.Settings.AdminName
        Else
            txtBannedBy.Visible = False
            lblBannedby.Visible = False
        End If
    End Sub

    Private Sub btnConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirm.Click
        Dim TimeOfBan As String = Nothing
        Dim SendValue As String
        If radMM.Checked = True Then
            ' banby passes the admin name unquoted, so a space would split it into separate
            ' command arguments.
            If txtBannedBy.Text.Contains(" ") = True Then
                MessageBox.Show("You cannot have spaces in your admin name.", "Battlefield 2 RCON", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        With frmMain

            ' Only announced without ModManager; with it, BanMessage is passed to the ban command
            ' instead.
            If Not BanMessage = "" And My.Settings.UseModManager = False Then
                SendValue = .Send("game.sayall """ & "Banning player " & PlayerToBeBanned & " " & BanMessage & """")

            End If
            If .AxisorAllied = True Then
                ' RowToRemove is a String converted implicitly to the row index, so it must hold
                ' digits.
                .AxisGrid.Rows.RemoveAt(RowToRemove)
            Else
                .AlliedGrid.Rows.RemoveAt(RowToRemove)
            End If
            ' Hidden before the wait so the dialog can't be clicked again while the loop pumps
            ' messages.
            Me.Visible = False
            .tmrRemovePlayer.Enabled = True
            ' Waits here, pumping messages, until frmMain's tmrRemovePlayer sets its own Enabled
            ' to False; the ban commands are sent only after that, and the loop never ends if it
            ' doesn't.
            While .tmrRemovePlayer.Enabled = True
                Application.DoEvents()
            End While
            ' Any other mode leaves TimeOfBan as Nothing, which concatenates as an empty field.
            Select Case My.Settings.BanLengthMode
                Case 1
                    TimeOfBan = "perm"
                Case 2
                    TimeOfBan = "round"

                Case 3
                    TimeOfBan = My.Settings.BanTimeLength
            End Select
            ' The radio buttons share one group box, so only one of these blocks runs.
            If radIP.Checked Then
                If My.Settings.UseModManager = True Then
                    SendValue = .Send("exec admin.banplayer " & BannedPlayerID & " " & TimeOfBan & " " & BanMessage)
                Else
                    SendValue = .Send("exec admin.banplayer " & BannedPlayerID & " " & TimeOfBan)
                End If
                .ConsoleMsg("Banned I.P of player (ID:" & BannedPlayerID & ") " & PlayerToBeBanned, 0)
            End If
            If radCD.Checked = True Then
                If My.Settings.UseModManager = True Then
                    SendValue = .Send("exec admin.banplayerkey " & BannedPlayerID & " " & TimeOfBan & " " & BanMessage)
                Else
                    SendValue = .Send("exec admin.banplayerkey " & BannedPlayerID & " " & TimeOfBan)
                End If

                .ConsoleMsg("Banned CD Key of player (ID:" & BannedPlayerID & ") " & PlayerToBeBanned, 0)
            End If
            If radPB.Checked = True Then
                SendValue = .Send("exec PB_SV_Ban " & PlayerToBeBanned & " " & BanMessage)
                .ConsoleMsg("PunkBuster Banned player (ID:" & BannedPlayerID & ") " & PlayerToBeBanned, 0)

            End If
            If radMM.Checked = True Then
                SendValue = .Send("banby " & BannedPlayerID & " " & txtBannedBy.Text & " " & TimeOfBan & " " & """" & BanMessage & """")
                .ConsoleMsg("Added Detailed ban to ModManager Banlist for player (ID:" & BannedPlayerID & ") " & PlayerToBeBanned, 0)

            End If

            Me.Close()
            .PlayerSelected = False
            .EnableDisable(2)
            .AlliedGrid.DefaultCellStyle.SelectionBackColor = Color.White
            .AlliedGrid.DefaultCellStyle.SelectionForeColor = Color.MediumBlue

            .AxisGrid.DefaultCellStyle.SelectionBackColor = Color.White
            .AxisGrid.DefaultCellStyle.SelectionForeColor = Color.Crimson
        End With
    End Sub

    Private Sub frmBanPlayer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = " Ban Player " & PlayerToBeBanned & "?"
        If My.Settings.UseModManager = True Then
            ' radMM starts disabled in the designer and is enabled only when the ModManager
            ' setting is on.
            radMM.Enabled = True
        End If

    End Sub
End Class
