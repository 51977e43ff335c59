Partial Public Class frmChat

    Dim Result As String
    ''' <summary>
    ''' Only rows 0-49 are ever filled.
    ''' </summary>
    Dim ChatInfo(60, 5) As String
    Dim ChatBuffer As Byte()
    Dim chatdata() As String


    Private Sub UpdateChat()
        Result = frmMain.GlobalForm.Send("bf2cc serverchatbuffer")
        If Result Is Nothing Then Exit Sub

        ChatBuffer = System.Text.Encoding.ASCII.GetBytes(Result)

        ' Tabs and carriage returns become "/" so the Split below also cuts on them. The last two
        ' bytes are left as they are.
        For i As Integer = 0 To ChatBuffer.Length - 3
            If ChatBuffer(i) = &H9 Then
                ChatBuffer(i) = &H2F
            End If
            If ChatBuffer(i) = &HD Then
                ChatBuffer(i) = &H2F
            End If

        Next

        Result = System.Text.Encoding.ASCII.GetChars(ChatBuffer)
        Result = Result.Replace("HUD_TEXT_CHAT_TEAM", "")
        Result = Result.Replace("HUD_CHAT_DEADPREFIX", "")
        Result = Result.Replace("*'1DEAD'0*", "")
        Result = Result.Replace("*'1MORT'0*", "")
        Result = Result.Replace("HUD_TEXT_CHAT_COMMANDER", " (Commander)  ")
        Result = Result.Replace("HUD_TEXT_CHAT_SQUAD", "")
        Result = Result.Replace("HUD_TEXT_CHAT_TEAMHUD_CHAT_DEADPREFIX", "")

        ' Each message takes seven fields. Fields 0-5 are kept and the seventh is skipped, so the
        ' second message starts at index 7.
        chatdata = Result.Split("/")
        Dim z As Short
        Dim y As Short


        y = 0
        For z = 0 To 49
            ' One empty field ahead of a message is skipped.
            If chatdata(y) = "" Then y = y + 1
            ' Stops before a message whose six fields are not all there. y is then the last filled
            ' row, -1 when there is none.
            If (y + 5) > (chatdata.Length - 1) Then
                y = z - 1
                Exit For
            End If
            ChatInfo(z, 0) = chatdata(y)
            ChatInfo(z, 1) = chatdata(y + 1)
            ChatInfo(z, 2) = chatdata(y + 2)
            ChatInfo(z, 3) = chatdata(y + 3)
            ChatInfo(z, 4) = chatdata(y + 4)
            ChatInfo(z, 5) = chatdata(y + 5)

            y = y + 7
            ' Stops once fewer than seven fields remain from y, or after row 49. y is then reused
            ' as the last filled row index for the display loop below.
            If (y + 6) > (chatdata.Length - 1) Or z = 49 Then
                y = z
                Exit For
            End If
        Next


        txtChat.Text = ""

        For x As Short = 0 To y
            txtChat.Text = txtChat.Text & ChatInfo(x, 4) & " (" & ChatInfo(x, 3).ToUpper & ") " & ChatInfo(x, 1).ToUpper & ":  " & ChatInfo(x, 5) & vbNewLine

            'CHAT WINDOWS TEXT SCROLL TO CURRENT
            txtChat.SelectionStart = txtChat.TextLength
            txtChat.ScrollToCaret()
        Next


    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnChatSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChatSend.Click
        ' Double quotes become single quotes so the text cannot end the quoted sayall argument
        ' early.
        Result = frmMain.GlobalForm.Send("exec game.sayall ""ADMIN: " & txtChatSend.Text.Replace("""", "'") & """")

        If frmMain.GlobalForm.UseBF2CC = True Then
            UpdateChat()
        End If

    End Sub

    Private Sub frmChat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Player updates pause while this window is open. Closing it resumes them only when
        ' AutoRefresh is on.
        frmMain.GlobalForm.tmrPlayerUpdate.Enabled = False
        If frmMain.GlobalForm.UseBF2CC = True Then
            Me.tmrChatUpdate.Enabled = True
            UpdateChat()
        Else
            txtChat.Text = "Cannot Show InGame Chat as ModManager is not installed on this server!"
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.tmrChatUpdate.Enabled = False
        If frmMain.GlobalForm.AutoRefresh = True Then
            frmMain.GlobalForm.tmrPlayerUpdate.Enabled = True
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closing the window by its title bar resumes player updates as btnClose does.
    ''' </summary>
    Private Sub frmChat_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.tmrChatUpdate.Enabled = False
        If frmMain.GlobalForm.AutoRefresh = True Then
            frmMain.GlobalForm.tmrPlayerUpdate.Enabled = True
        End If
    End Sub

    Private Sub tmrChatUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrChatUpdate.Tick
        UpdateChat()

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If frmMain.GlobalForm.UseBF2CC = True Then
            UpdateChat()
        End If


    End Sub

End Class
