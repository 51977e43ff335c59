''' <summary>
''' Sends a timed announcement, built from a start delay, interval and message, through the main
''' form, then calls ShowMsgs and closes.
''' </summary>
Public Class frmAddMsg
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If txtEnterAnnouncement.Text <> Nothing Then
            ' Fields are joined with single spaces in order, so delay 10, interval 60 and text Hi
            ' give "announcer addTimed 10 60 Hi".
            frmMain.GlobalForm.Send("announcer addTimed " & Me.txtStartDelay.Text & " " & txtInterval.Text & " " & txtEnterAnnouncement.Text)
            frmMain.GlobalForm.ShowMsgs()
            Me.Close()
        Else
            MsgBox("Please enter a message for the announcment to be made", MsgBoxStyle.Information, "Battlefield 2 RCON")
        End If
    End Sub
End Class
