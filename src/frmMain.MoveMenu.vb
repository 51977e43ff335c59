' Two menu handlers send a team-switch command over the remote console for every player ticked in
' the Axis or Allied grid. Each one matches a ticked row to a PlayerInfo entry by name, then sends
' that entry's ID in a "bf2cc switchplayer" command. After sending, each handler waits on
' tmrRemovePlayer and then redraws the player list. Calls to EnableDisable with 1 before the work
' and 2 after it wrap each run.
Option Explicit On
Imports System.Net.Sockets
Imports System.Data

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Does nothing but show a warning unless PlayerSelected is set, so a click with no selection
    ''' sends no commands.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        If PlayerSelected = True Then
            EnableDisable(1)
            Dim RowCount As Int16

            For RowCount = 0 To AxisDT.Rows.Count - 1
                Dim AxisCount As Int16

                ' Column 0 of a grid row is its tick box and column 1 is the name used for
                ' matching.
                If AxisGrid(RowCount, 0) = True Then
                    For AxisCount = 1 To NumPlayers
                        ' This matches on the name alone, so every PlayerInfo entry from 1 to
                        ' NumPlayers with an equal name gets its own switch command.
                        If PlayerInfo(AxisCount, 1) = AxisGrid(RowCount, 1) Then
                            ' Each send overwrites CommandResult, so only the last reply is kept.
                            CommandResult = Send("bf2cc switchplayer " & PlayerInfo(AxisCount, 0) & " " & "3")
                            ConsoleMsg("Switched player (ID:" & PlayerInfo(AxisCount, 0) & ") " & PlayerInfo(AxisCount, 1))
                        End If
                    Next
                End If
            Next

            ' The Allied grid gets the same treatment, so ticked players on both teams are
            ' switched in one click.
            For RowCount = 0 To AlliedDT.Rows.Count - 1
                Dim AlliedCount As Int16

                If AlliedGrid(RowCount, 0) = True Then
                    For AlliedCount = 1 To NumPlayers
                        If PlayerInfo(AlliedCount, 1) = AlliedGrid(RowCount, 1) Then
                            CommandResult = Send("bf2cc switchplayer " & PlayerInfo(AlliedCount, 0) & " " & "3")
                            ConsoleMsg("Switched player (ID:" & PlayerInfo(AlliedCount, 0) & ") " & PlayerInfo(AlliedCount, 1))
                        End If
                    Next
                End If
            Next
            ' The loop pumps window messages until something else turns the timer off, which holds
            ' up the list refresh below without freezing the form.
            tmrRemovePlayer.Enabled = True
            Do While tmrRemovePlayer.Enabled = True
                Application.DoEvents()
            Loop
            ShowPlayerList()
            ' Clearing the flag means the next click needs a new selection.
            PlayerSelected = False
            EnableDisable(2)
            MsgBox("The selected player(s) will be switched to the other team immediately", MsgBoxStyle.Information, "Battlefield 2 RCON")
        Else
            MsgBox("Please Select a Player.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
        End If
    End Sub

    ''' <summary>
    ''' Works like MenuItem21_Click, except that it sends 2 as the last argument and shows a
    ''' different confirmation.
    ''' </summary>
    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        If PlayerSelected = True Then
            EnableDisable(1)
            Dim RowCount As Int16

            For RowCount = 0 To AxisDT.Rows.Count - 1
                Dim AxisCount As Int16

                If AxisGrid(RowCount, 0) = True Then
                    For AxisCount = 1 To NumPlayers
                        If PlayerInfo(AxisCount, 1) = AxisGrid(RowCount, 1) Then
                            CommandResult = Send("bf2cc switchplayer " & PlayerInfo(AxisCount, 0) & " " & "2")
                            ConsoleMsg("Switched player (ID:" & PlayerInfo(AxisCount, 0) & ") " & PlayerInfo(AxisCount, 1))
                        End If
                    Next
                End If
            Next

            For RowCount = 0 To AlliedDT.Rows.Count - 1
                Dim AlliedCount As Int16

                If AlliedGrid(RowCount, 0) = True Then
                    For AlliedCount = 1 To NumPlayers
                        If PlayerInfo(AlliedCount, 1) = AlliedGrid(RowCount, 1) Then
                            CommandResult = Send("bf2cc switchplayer " & PlayerInfo(AlliedCount, 0) & " " & "2")
                            ConsoleMsg("Switched player (ID:" & PlayerInfo(AlliedCount, 0) & ") " & PlayerInfo(AlliedCount, 1))
                        End If
                    Next
                End If
            Next
            ' This is the same timer wait as above, run before the refresh.
            tmrRemovePlayer.Enabled = True
            Do While tmrRemovePlayer.Enabled = True
                Application.DoEvents()
            Loop
            ShowPlayerList()
            PlayerSelected = False
            EnableDisable(2)
            MsgBox("The selected player(s) will be switched to the other team immediately and moved to nearest friendly CP", MsgBoxStyle.Information, "Battlefield 2 RCON")
        Else
            MsgBox("Please Select a Player.", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
        End If
    End Sub

End Class
