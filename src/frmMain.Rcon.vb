' Connects to a game server's remote console over TCP, logs in with an MD5 digest of a seed the
' server sends plus the typed password, and then exchanges commands whose replies end at a Chr(4)
' byte. A separate UDP request on the query port reads a text block of server and player data.
' Every wait loop calls Application.DoEvents and polls the shared Timedout flag, and each wait
' restarts tmrTimeout first. The methods share the Buffer, Winsock and CommandResult fields.
' Authenticate must succeed before Send is useful; on success it calls Init to fill the form's
' lists. ConsoleMsg appends each event to a log file.
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Entry point: runs the form's message loop on a single-threaded apartment thread.
    ''' </summary>
    <STAThreadAttribute()> Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub
#End Region

#Region "Rcon/Gamespy Code"
    ''' <summary>
    ''' Hashes seed followed by password as ASCII, so any non-ASCII character becomes '?', and
    ''' returns the 16 MD5 bytes as 32 lowercase hex characters. A byte of 10 gives "0a". digestHex
    ''' starts as Nothing, which &amp; treats as an empty string.
    ''' </summary>
    Private Function Digest(ByVal seed As String, ByVal password As String)
        ' The FB2 Server needs a MD5 Digested password to encrypt the password
        'send by the client on login
        Dim digestText As String = seed + password
        Dim digestHex As String
        Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(digestText)
        Dim hashBytes As Byte() = New MD5CryptoServiceProvider().ComputeHash(bytes)
        For Each Bte As Byte In hashBytes
            digestHex = digestHex & String.Format("{0:x2}", Bte)
        Next
        Return digestHex
    End Function
    ''' <summary>
    ''' The loop ends only when something clears tmrReconnect.Enabled. Until then, DoEvents keeps
    ''' the form responsive while the map changes.
    ''' </summary>
    Private Sub Reconnect()
        ConsoleMsg("Disconnected, Retrying Connection...")
        Me.lblConnState.Text = "Map Changing, Reconnecting"
        Me.btnConnect.Text = "Connect"
        EnableDisable(1)
        tmrReconnect.Enabled = True
        Do While tmrReconnect.Enabled = True
            Application.DoEvents()
        Loop
        ' Runs only after the wait above ends. Authenticate then opens a new socket rather than
        ' reusing the closed one.
        ConnectionDisabled = False
        Call Authenticate()
    End Sub
    Private Sub Authenticate()
        Dim reply As String
        ' IPAddress.Parse accepts only a numeric address and does not resolve host names.
        Dim RemoteHost As New IPEndPoint(IPAddress.Parse(Trim(txtIPAddress.Text)), CInt(Trim(txtPort.Text)))
        Dim password As String
        Dim SeedStart As Short
        Dim DigestSeed As String
        Dim iRet As Integer
        Winsock = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        reply = Nothing
        ' Gives 256 bytes, matching the count passed to Receive below. The array is needed because
        ' Send replaces Buffer with one sized to its command.
        ReDim Buffer(255)
        Me.lblConnState.Text = "Connecting"
        Cursor.Current = Cursors.WaitCursor
        Try
            Winsock.Connect(RemoteHost)
        Catch ex As Exception
            Cursor.Current = Cursors.WaitCursor
            ConsoleMsg("Unable to establish a connection to the server: " + ex.Message)
            MsgBox("Unable to establish a connection to the server. The Server or RCON is down, Restart the server to get it back", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Battlefield 2 RCON")
            Me.lblConnState.Text = "Disconnected"
            Exit Sub
        End Try

        Cursor.Current = Cursors.WaitCursor
        Me.lblConnState.Text = "Authenticating"
        Timedout = False
        tmrTimeout.Enabled = False
        ' Turning the timer off and then on restarts its interval from zero for this wait.
        tmrTimeout.Enabled = True
        Do Until Winsock.Available <> 0
            Application.DoEvents()
            If Timedout = True Then
                ConsoleMsg("Authentication timed out")
                MsgBox("Could not get Welcome Message", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Battlefield 2 RCON")
                Me.lblConnState.Text = "Disconnected"
                Winsock.Shutdown(SocketShutdown.Both)
                Winsock.Close()
                Exit Sub
            End If
        Loop
        Timedout = False
        tmrTimeout.Enabled = False
        tmrTimeout.Enabled = True
        ' The welcome text ends at a blank line (two LF). Anything after that point in the same
        ' chunk is dropped.
        Do
            Application.DoEvents()
            If Timedout = True Then
                ConsoleMsg("Unable to read Welcome Message")
                MsgBox("Unable to read Welcome Message.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Battlefield 2 RCON")
                Me.lblConnState.Text = "Disconnected"
                Winsock.Shutdown(SocketShutdown.Both)
                Winsock.Close()
                Exit Sub
            End If
            Array.Clear(Buffer, 0, Buffer.Length)
            Try
                iRet = Winsock.Receive(Buffer, 256, 0)
            Catch ex As Exception
                MsgBox("Connection Read Error: " + ex.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Battlefield 2 RCON")
                Winsock.Close()
                Exit Sub
            End Try
            ' A read of 0 bytes yields an empty string, so the loop keeps going until the timeout.
            Dim data As String = System.Text.Encoding.ASCII.GetString(Buffer, 0, iRet)
            Dim endline As Integer = data.IndexOf(ControlChars.Lf & ControlChars.Lf)
            If endline <> -1 Then
                reply = reply + data.Substring(0, endline)
                Exit Do
            Else
                reply = reply + data
            End If
        Loop
        ' Appends the literal four characters backslash, n, backslash, n, not newlines. These act
        ' as the end marker that the seed search below looks for.
        reply = reply & "\n\n"
        ' Here we get the client or server digest seed used to create the digest
        ' And send the login command to the server or client
        Dim SeedMarker As String = "### Digest seed: "
        ' InStr positions start at 1, so adding the 17-character marker moves SeedStart onto the
        ' first seed character. A marker at 1 puts the seed at 18; a missing marker gives 0.
        SeedStart = InStr(reply, SeedMarker)
        If SeedStart <> 0 Then
            SeedStart = SeedStart + Len(SeedMarker)
            ' For reply "### Digest seed: abc" plus the marker, SeedStart is 18 and SeedEnd is 21,
            ' so Mid takes the 3 characters "abc".
            Dim SeedEnd As Short = InStr(SeedStart, reply, "\n\n")
            DigestSeed = Mid(reply, SeedStart, SeedEnd - SeedStart)
        End If
        ' With no seed marker, DigestSeed stays Nothing and only the password is hashed.
        password = Digest(DigestSeed, Trim(txtPassword.Text))
        CommandResult = "" 'clear commandresult first
        CommandResult = Send("login " + password)
        ' No reply: Send or Receive has already dealt with that (a silent server is reconnected).
        If CommandResult Is Nothing Then Exit Sub
        ' Login counts as successful only when the reply begins with this exact text. Any other
        ' reply closes the socket.
        If CommandResult.StartsWith("Authentication success") Then
            ConsoleMsg(CommandResult)
            Me.btnConnect.Text = "Disconnect"
            Me.lblConnState.Text = "Connected"
            Init()
        Else
            MsgBox("Invalid Password!", MsgBoxStyle.Information, "Battlefield 2 RCON")
            ConsoleMsg(CommandResult)
            Winsock.Shutdown(SocketShutdown.Both)
            Winsock.Close()
            ConsoleMsg("Disconnected")
        End If
    End Sub

    ' Handles Sending of data to the server
    Public Function Send(ByVal cmd As String)
        Dim message As String
        Array.Clear(Buffer, 0, Buffer.Length)
        CommandResult = ""
        ' Each command is framed as Chr(2), then the text, then Environment.NewLine. Buffer
        ' becomes exactly that length, which is why Receive re-sizes it.
        Buffer = System.Text.Encoding.ASCII.GetBytes(Chr(2) + cmd + Environment.NewLine)
        Try
            Winsock.Send(Buffer)
        Catch ex As Exception
            Me.lblConnState.Text = "Disconnected"
            ' Returns Nothing without reading, which Authenticate treats as no reply.
            Exit Function
        End Try
        message = Receive()
        Return message
    End Function

    Private Function Receive()
        Dim message As String = Nothing
        ReDim Buffer(255)
        If Winsock.Connected Then
            Timedout = False
            tmrTimeout.Enabled = False
            tmrTimeout.Enabled = True

            ' Runs at most once, since the inner read always ends in Return or Exit Function.
            Do
                While Winsock.Available = 0
                    Application.DoEvents()
                    If Timedout = True Then
                        ConsoleMsg("Unable to recieve data, Server closed connection")
                        Winsock.Shutdown(SocketShutdown.Both)
                        Winsock.Close()
                        ' Reconnect blocks until the reconnect timer is cleared and then logs in
                        ' again. This call still returns Nothing to its caller.
                        Reconnect()
                        Exit Function
                    End If
                End While

                Timedout = False
                tmrTimeout.Enabled = False
                tmrTimeout.Enabled = True
                Do
                    Application.DoEvents()
                    If Timedout = True Then
                        ConsoleMsg("Unable to Find End of Packet")
                        ' Returns Nothing and drops the partial reply, leaving the socket open.
                        Exit Function
                    End If


                    Array.Clear(Buffer, 0, Buffer.Length)

                    ' Timedout is checked only between reads, so a read that blocks is not cut
                    ' short by the timer.
                    Dim iRet As Integer = Winsock.Receive(Buffer, 256, 0)
                    Dim data As String = System.Text.Encoding.ASCII.GetString(Buffer, 0, iRet)
                    ' A reply ends at the first Chr(4). Text after it in the same chunk is
                    ' discarded.
                    Dim endline As Integer = data.IndexOf(Chr(4))

                    If endline <> -1 Then
                        message = message + data.Substring(0, endline)
                        Exit Do
                    Else
                        message = message + data
                    End If
                Loop
                Return message
            Loop
        Else
            ConsoleMsg("Not Connected")
        End If
    End Function

    ''' <summary>
    ''' Returns the collected text, or the string "FAILED" when connecting, sending, waiting or
    ''' reading fails.
    ''' </summary>
    Private Function SendQuery()
        Dim count As Short
        Dim i As Short
        Dim ScorePos As Short
        Dim RemoteHost As New IPEndPoint(IPAddress.Parse(Trim(txtIPAddress.Text)), CInt(Trim(txtGSQuery.Text)))
        Gamespy = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
        Dim ToSplit As String = Nothing
        Dim Splitted() As String = Nothing
        Try
            Gamespy.Connect(RemoteHost)
        Catch ex As Exception
            ConsoleMsg("Could not connect to Query Port")
            MsgBox("Unable to connect to Server's Query Port. Incorrect Port Number", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Battlefield 2 RCON")
            Return "FAILED"
        End Try
        ' Gives an 11-byte array. The request bytes set below are sent as they stand.
        ReDim Buffer(10)
        Buffer.Initialize()
        Buffer(0) = &HFE
        Buffer(1) = &HFD
        Buffer(2) = 0
        Buffer(3) = 1
        Buffer(4) = 2
        Buffer(5) = 3
        Buffer(6) = 4
        Buffer(7) = 0
        Buffer(8) = 0
        Buffer(9) = 0
        Buffer(10) = 1
        Try
            Gamespy.Send(Buffer)
        Catch ex As SocketException
            ConsoleMsg("Gamespy Query Send Error:" + ex.Message)
            Return "FAILED"
        End Try
        Timedout = False
        tmrTimeout.Enabled = False
        tmrTimeout.Enabled = True
        While Gamespy.Available = 0
            Application.DoEvents()
            If Timedout = True Then
                Gamespy.Close()
                Return "FAILED"
            End If
        End While
        ToSplit = ""
        Timedout = False
        tmrTimeout.Enabled = False
        tmrTimeout.Enabled = True
        Do
            Application.DoEvents()
            If Timedout = True Then
                ConsoleMsg("Unable to Get Whole Query Packet")
                Gamespy.Close()
                Return "FAILED"
            End If
            ReDim Buffer(Gamespy.Available)
            ' This second ReDim replaces the first, so each read uses a 1401-byte buffer whatever
            ' Available reported.
            ReDim Buffer(1400)
            Buffer.Initialize()
            Try
                Gamespy.Receive(Buffer)
            Catch ex As SocketException
                Return "FAILED"
            End Try
            ' Skips the first 15 bytes of each datagram. Zero bytes become '/' and bytes 1 to 29
            ' become spaces, so "a", 0, "b" reads "a/b". The whole buffer is scanned, including
            ' trailing zeros.
            For count = 15 To Buffer.Length - 1
                If Buffer(count) = 0 Then Buffer(count) = &H2F
                If Buffer(count) > 0 And Buffer(count) < 30 Then Buffer(count) = &H20
                ToSplit = ToSplit + Chr(Buffer(count))

            Next
            ScorePos = ToSplit.IndexOf("score_t")
            If ScorePos <> -1 Then
                GoTo Endcap
            End If
            ' Without "score_t", the text is cut back by its last three '/'-separated fields and
            ' kept for the next datagram. "a/b/c/d/e/" splits into six items and keeps "a/b/c/".
            Splitted = Split(ToSplit, "/", , CompareMethod.Binary)
            ToSplit = ""
            For i = 0 To Splitted.Length - 4
                ToSplit = ToSplit + Splitted(i) + "/"
            Next
        Loop
Endcap:
        ScorePos = ScorePos + 14 ' Get the length of the string containing \score_t\
        ' When "score_t" starts at index 100, the cut keeps 114 characters: the name plus the 7
        ' characters after it.
        ToSplit = ToSplit.Substring(0, ScorePos)
        Gamespy.Shutdown(SocketShutdown.Both)
        Gamespy.Close()
        Return ToSplit
    End Function
    ''' <summary>
    ''' Appends "(time) message" to settings\rcon.log under the current directory, using file number
    ''' 2. Write encloses the text in double quotes.
    ''' </summary>
    Public Sub ConsoleMsg(ByVal Message As String, Optional ByVal Mode As Short = 0)
        Dim CurTime As Date = Now()
        On Error GoTo ErrHndlr
        FileOpen(2, Directory.GetCurrentDirectory & "\settings\rcon.log", OpenMode.Append)
        Write(2, "(" & CurTime & ") " & Message & ControlChars.CrLf)
        FileClose(2)
        Exit Sub
' If writing the message fails, a generic line is logged in its place, so the message text is
' lost. If that fails too (no settings folder, say), nothing is logged.
ErrHndlr:
        ' GoTo -1 clears the pending error so that the Resume Next handler can take over. Failures
        ' in the fallback write are then ignored.
        On Error GoTo -1
        On Error Resume Next
        FileOpen(2, Directory.GetCurrentDirectory & "\settings\rcon.log", OpenMode.Append)
        Write(2, "(" & CurTime & ") " & "Unknown Error Occured!" + ControlChars.CrLf)
        FileClose(2)
    End Sub
    ''' <summary>
    ''' Lists load in this order: status (only when UseBF2CC is True), maps, players, bans, then
    ''' setup. The refresh timer is set last.
    ''' </summary>
    Private Sub Init()
        If UseBF2CC = True Then
            ShowStatus()
        End If
        ShowMapList()
        If UseBF2CC = True Then
            BF2CCShowPlayerList()
        Else
            ShowPlayerList()
        End If
        ShowBanList()
        ShowSetup()
        If AutoRefresh = True Then
            Me.tmrPlayerUpdate.Enabled = True
        Else
            Me.tmrPlayerUpdate.Enabled = False
        End If
        ' The notice is shown only once: the flag is cleared after the profiles are saved and the
        ' message box closes.
        If BF2CCMsg = True Then
            SaveProfiles()
            MsgBox("ModManager is not installed on this server. Query Mode has been changed to Gamespy from now on.", MsgBoxStyle.Information, "Battlefield 2 RCON")
            BF2CCMsg = False
        End If
    End Sub
#End Region

End Class
