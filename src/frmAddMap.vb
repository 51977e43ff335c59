''' <summary>
''' Lets the user pick a map, game mode and player count and appends that entry to the server map
''' list. Load fills the three lists, map names coming from the main form's map table; Add sends one
''' command through the main form, refreshes its map list and closes.
''' </summary>
Public Class frmAddMap

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub


    Private Sub frmAddMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        ' Map rows are read from 1 to NumMaps, taking column 2 of each; with NumMaps zero the map
        ' list stays empty.
        For i = 1 To frmMain.GlobalForm.NumMaps
            cboMaps.Items.Add(frmMain.GlobalForm.MapInfo(i, 2))
        Next
        cboMode.Items.Add("gpm_cq")
        cboPlayers.Items.Add("16")
        cboPlayers.Items.Add("32")
        cboPlayers.Items.Add("64")
    End Sub

    Private Sub btnAddMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddMap.Click
        If (cboMaps.Text <> "") And (cboMode.Text <> "") And (cboPlayers.Text <> "") Then
            ' Fields are joined by single spaces, so choosing mode gpm_cq and 32 players makes the
            ' command end in "gpm_cq 32".
            frmMain.GlobalForm.Send("exec maplist.append " & cboMaps.Text & " " & cboMode.Text & " " & cboPlayers.Text)
            frmMain.GlobalForm.ShowMapList()
            Me.Close()
        Else
            MsgBox("Invalid map infomation to add to Map List.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Battlefield 2 RCON")
        End If

    End Sub

End Class
