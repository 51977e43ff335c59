''' <summary>
''' Exercises frmChat, opened from frmMain's Say All button, against servers from Ui.StartServer
''' whose chat buffer holds entries of name, channel, time and message. OpenChat and Lines are
''' shared by the tests: one presses the button and picks the single open frmChat, the other splits
''' the chat box into non-empty lines, so an empty box gives an empty array. Each test starts its
''' own server and connects before opening the chat.
''' </summary>
Public Class ChatTests
    Private ReadOnly f As frmMain = Ui.Main()

    Private Function OpenChat() As frmChat
        Dim chat As frmChat = Nothing
        Ui.Run(Sub()
                   Ui.Press(f.btnSayAll)
                   chat = Application.OpenForms.OfType(Of frmChat)().Single()
               End Sub)
        Return chat
    End Function

    Private Function Lines(ByVal chat As frmChat) As String()
        Dim result As String() = Nothing
        Ui.Run(Sub() result = chat.txtChat.Text.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries))
        Return result
    End Function

    <Fact>
    Public Sub ChatShowsTheBufferAndSaysAll()
        Dim server As Server = Ui.StartServer()
        Ui.Connect(server)
        Dim chat As frmChat = OpenChat()
        ' The seeded entries share one time, read from the third field of the first entry.
        Dim time As String = server.Chat(0)(2)
        ' Each entry shows as "time (CHANNEL) NAME:  message", with channel and name upper-cased
        ' and two spaces after the colon.
        Assert.Equal({time & " (GLOBAL) IRON:  gg all", time & " (TEAM) HAWK:  need a medic at the bridge", time & " (SQUAD) LOTUS:  on my way"}, Lines(chat))

        Ui.Run(Sub()
                   chat.txtChatSend.Text = "hello ""all"""
                   Ui.Press(chat, "Say All")
               End Sub)
        ' Say All sends the text with double quotes turned into single quotes and prefixed "ADMIN:
        ' ", so it comes back as a global message from ADMIN.
        Assert.EndsWith("(GLOBAL) ADMIN:  ADMIN: hello 'all'", Lines(chat).Last())

        SyncLock server
            server.Execute("exec game.sayall ""restart soon""")
        End SyncLock
        Ui.Run(Sub() Ui.Press(chat, "Refresh"))
        Assert.EndsWith("ADMIN:  restart soon", Lines(chat).Last())
        SyncLock server
            server.Execute("exec game.sayall ""last round""")
        End SyncLock
        ' Shortening the update timer lets the new message arrive without pressing Refresh.
        Ui.Run(Sub() chat.tmrChatUpdate.Interval = 300)
        Ui.WaitFor(Function() chat.txtChat.Text.Contains("last round"))

        ' Both ways of closing, the Close button and Form.Close, must re-enable frmMain's player
        ' timer when AutoRefresh is on; auto refresh and the timer are then switched off so they
        ' do not keep running.
        For Each close As Action In {Sub() Ui.Press(chat, "Close"), Sub() chat.Close()}
            If chat.IsDisposed Then chat = OpenChat()
            Ui.Run(Sub()
                       f.AutoRefresh = True
                       close()
                       Assert.True(f.tmrPlayerUpdate.Enabled)
                       f.AutoRefresh = False
                       f.tmrPlayerUpdate.Enabled = False
                   End Sub)
        Next
    End Sub

    <Fact>
    Public Sub AnEmptyBufferShowsNothingAndALongOneItsFirstFiftyMessages()
        Dim server As Server = Ui.StartServer()
        server.Chat.Clear()
        Ui.Connect(server)
        Dim chat As frmChat = OpenChat()
        Assert.Empty(Lines(chat))
        SyncLock server
            For i As Integer = 1 To 55
                server.Chat.Add({"Iron", "Global", "12:00:00", "message " & i})
            Next
        End SyncLock
        Ui.Run(Sub() Ui.Press(chat, "Refresh"))
        ' With 55 messages buffered, only 50 lines show and the last is message 50, so the first
        ' fifty are kept rather than the latest.
        Assert.Equal(50, Lines(chat).Length)
        Assert.Equal("12:00:00 (GLOBAL) IRON:  message 50", Lines(chat).Last())
        Ui.Run(Sub() Ui.Press(chat, "Close"))
    End Sub

    <Fact>
    Public Sub WhenTheServerGoesDownTheChatKeepsWhatItShowed()
        Dim server As Server = Ui.StartServer()
        Ui.Connect(server)
        Dim chat As frmChat = OpenChat()
        server.Stop()
        ' Short waits make the failed refresh report quickly; the Finally turns them off even if
        ' the assertion fails.
        Ui.ShortWaits(True)
        Try
            Assert.StartsWith("Unable to establish a connection", Ui.Answer(Sub() Ui.Press(chat, "Refresh")).Single())
        Finally
            Ui.ShortWaits(False)
        End Try
        ' The three lines shown before the server stopped are still there.
        Assert.Equal(3, Lines(chat).Length)
        Ui.Run(Sub() Ui.Press(chat, "Close"))
    End Sub

    <Fact>
    Public Sub WithoutModManagerTheChatSaysItCannotBeShown()
        Ui.Connect(Ui.StartServer(modManager:=False))
        Dim chat As frmChat = OpenChat()
        Assert.Equal({"Cannot Show InGame Chat as ModManager is not installed on this server!"}, Lines(chat))
        Ui.Run(Sub() Ui.Press(chat, "Close"))
    End Sub
End Class
