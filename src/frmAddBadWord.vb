''' <summary>
''' Takes one word and sends a kicker command through the main form that adds it to the kick list
''' or, failing that, the ban list, then shows the moderator manager and closes.
''' </summary>
Public Class frmAddBadWord
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub btnAddWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddWord.Click
        If txtBadWord.Text <> Nothing Then
            If radKickWord.Checked = True Then
                frmMain.GlobalForm.Send("kicker addKickWord " & txtBadWord.Text)

                frmMain.GlobalForm.ShowModManager()
                Me.Close()
            Else
                frmMain.GlobalForm.Send("kicker addBanWord " & txtBadWord.Text)

                frmMain.GlobalForm.ShowModManager()
                Me.Close()
            End If
        Else
            ' An empty entry sends nothing, and the form still closes after the warning.
            MsgBox("Please enter a word to add to the list", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
            Me.Close()
        End If
    End Sub
End Class
