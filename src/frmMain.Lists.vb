' Fills the form's map, player and ban grids by parsing text replies to remote admin commands sent
' through Send, plus a query reply from SendQuery. InitTables must run first: it gives the shared
' DataTables their columns and binds each grid to a DataView. The Show methods then clear and
' refill those tables, staging parsed fields in the MapInfo, PlayerInfo, IPBanInfo and KeyBanInfo
' arrays first. Parsing scans for marker substrings or splits on separators and reads fixed
' offsets, with positions often held in Short, so a reply longer than 32767 characters overflows
' into the error handler. ShowStatus sets NumPlayers and the player-count label prefixes that
' BF2CCShowPlayerList depends on, so it has to run before that method.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Threading
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clear removes rows but not columns, so calling this a second time would add columns whose
    ''' names already exist, which DataTable rejects; it runs once before any Show method fills the
    ''' tables.
    ''' </summary>
    Private Sub InitTables()
        Dim dFilterMapView As DataView
        Dim dAxisView As DataView
        Dim dAlliedView As DataView
        Dim dIPBanView As DataView
        Dim dKeyBanView As DataView
        'Inits all the tables needed to hold player, ban, and map info
        'System Map List Table
        MapDT.Clear()
        ' Column order matters because ShowMapList writes rows by position: 0 marker, 1 index, 2
        ' name, 3 mode.
        MapDT.Columns.Add(New DataColumn("MapSetCol", GetType(String)))
        MapDT.Columns.Add(New DataColumn("MapIDCol", GetType(String)))
        MapDT.Columns.Add(New DataColumn("MapNameCol", GetType(String)))
        MapDT.Columns.Add(New DataColumn("MapModeCol", GetType(String)))
        'Add maps to current map table and place in datagrid
        dFilterMapView = New DataView(MapDT)
        MapGrid.DataSource = dFilterMapView
        'System Axis Player List Table
        AxisDT.Clear()
        AxisDT.Columns.Add(New DataColumn("AxisName", GetType(String)))
        ' Score and ping are Integer so the DESC sort below is numeric; ShowPlayerList fills
        ' unknown values with 999 so every value copied in converts.
        AxisDT.Columns.Add(New DataColumn("AxisScore", GetType(Integer)))
        AxisDT.Columns.Add(New DataColumn("AxisPing", GetType(Integer)))
        AxisDT.Columns.Add(New DataColumn("AxisSelect", GetType(Boolean)))
        ' Rows added without a value for the select column take this default instead of DBNull.
        AxisDT.Columns(3).DefaultValue = 0
        dAxisView = New DataView(AxisDT)
        ' The sort lives on the view, so rows added to AxisDT later still show in score order
        ' without re-sorting the table.
        dAxisView.Sort = "AxisScore DESC"
        AxisGrid.DataSource = dAxisView
        'System Allied Player List Table
        AlliedDT.Clear()
        AlliedDT.Columns.Add(New DataColumn("AlliedName", GetType(String)))
        AlliedDT.Columns.Add(New DataColumn("AlliedScore", GetType(Integer)))
        AlliedDT.Columns.Add(New DataColumn("AlliedPing", GetType(Integer)))
        AlliedDT.Columns.Add(New DataColumn("AlliedSelect", GetType(Boolean)))
        AlliedDT.Columns(3).DefaultValue = 0
        dAlliedView = New DataView(AlliedDT)
        dAlliedView.Sort = "AlliedScore DESC"
        AlliedGrid.DataSource = dAlliedView
        'System IP Ban List Table
        IPBanDT.Clear()
        IPBanDT.Columns.Add(New DataColumn("IPBanCol", GetType(String)))
        IPBanDT.Columns.Add(New DataColumn("TimeBanCol", GetType(String)))
        dIPBanView = New DataView(IPBanDT)
        IPBanGrid.DataSource = dIPBanView
        'System Key Ban List Table
        KeyBanDT.Clear()
        KeyBanDT.Columns.Add(New DataColumn("KeyBanCol", GetType(String)))
        KeyBanDT.Columns.Add(New DataColumn("TimeKeyBanCol", GetType(String)))
        dKeyBanView = New DataView(KeyBanDT)
        KeyBanGrid.DataSource = dKeyBanView
    End Sub
    ''' <summary>
    ''' Rebuilds the map table from three commands: maplist.list gives every map, while
    ''' maplist.currentmap and admin.nextlevel give the entries to mark. Results are staged in
    ''' MapInfo rows 1 to NumMaps (column 0 marker, 1 zero-based index, 2 name, 3 mode) and then
    ''' copied into MapDT.
    ''' </summary>
    Public Sub ShowMapList()
        On Error GoTo errcatch
        Dim StartPos As Short
        Dim EndPos As Short
        Dim StartPosGPM As Short
        Dim QuotePos As Short
        Dim GPMPos As Short
        Dim CountPos As Short
        Dim i As Short
        Dim Row As DataRow
        Dim dFilterMapView As DataView
        Dim NextMapName As String
        Dim ctr As Short
        Dim CurrMapName As String
        StartPos = 0
        StartPosGPM = 0
        QuotePos = 1
        GPMPos = 1
        ctr = 1

        MapDT.Clear()
        Array.Clear(MapInfo, 0, MapInfo.Length)
        EnableDisable(1)
        lblConnState.Text = "Getting Map List"
        'Get Map List
        CommandResult = Send("exec maplist.list")
        ' Comparing a String to "" with = is also true when Send returns Nothing, so both an empty
        ' and a missing reply abort here.
        If CommandResult = "" Then 'Call Failed
            EnableDisable(2)
            lblConnState.Text = "Connected"
            Exit Sub
        End If

        Timedout = False
        ' Switching the timer off and on restarts its interval, so the parse loop below gets a
        ' full period from this point.
        tmrTimeout.Enabled = False
        tmrTimeout.Enabled = True
        ' Each pass takes the next quoted name and the next text starting with "gpm", using two
        ' separate start positions, and stops when either runs out. If a closing quote or line
        ' feed is missing, the start position does not move and the same match repeats, so only
        ' the timeout ends the loop.
        Do Until (QuotePos = -1 Or GPMPos = -1)
            ' DoEvents lets pending window messages, including timer ticks, be handled between
            ' passes.
            Application.DoEvents()
            If Timedout = True Then
                ConsoleMsg("Corrupt Map Data")
                EnableDisable(2)
                Exit Sub
            End If
            QuotePos = CommandResult.IndexOf(ControlChars.Quote, StartPos)
            GPMPos = CommandResult.IndexOf("gpm", StartPosGPM)
            If (QuotePos <> -1 And GPMPos <> -1) Then
                NumMaps = ctr
                ' Column 1 holds the map's zero-based position in the list: entry 1 gets 0, entry
                ' 2 gets 1, and so on.
                MapInfo(ctr, 1) = ctr - 1
                '--Get Map Name--
                QuotePos = QuotePos + 1
                EndPos = CommandResult.IndexOf(ControlChars.Quote, QuotePos)
                If EndPos > QuotePos Then
                    MapInfo(ctr, 2) = CommandResult.Substring(QuotePos, EndPos - QuotePos)
                    StartPos = EndPos + 1
                End If

                '--Get Game Mode--
                EndPos = CommandResult.IndexOf(ControlChars.Lf, GPMPos)
                ' The mode starts at the "gpm" match itself, so it keeps that prefix, and ends
                ' just before the next line feed.
                If EndPos > GPMPos Then
                    MapInfo(ctr, 3) = CommandResult.Substring(GPMPos, (EndPos - GPMPos))
                    StartPosGPM = EndPos + 1
                End If
                ' After the loop, ctr is one past the last map, so three maps leave ctr at 4.
                ctr = ctr + 1
            End If
        Loop

        'Get Current Map
        CommandResult = Send("exec maplist.currentmap")
        ' InStr is 1-based, so CountPos - 1 is the length of the reply's first line; a reply with
        ' no line feed gives 0, and Substring(0, -1) throws into errcatch.
        CountPos = InStr(CommandResult, ControlChars.Lf)
        CurrMapName = CommandResult.Substring(0, CountPos - 1)
        'Marks the current map on the datagrid.
        For i = 1 To ctr
            If MapInfo(i, 1) = CurrMapName Then
                MapInfo(i, 0) = "Current"
            End If
        Next
        'Get Next Map
        CommandResult = Send("exec admin.nextlevel")
        'Marks the next map on the datagrid.
        If CommandResult <> "" Then
            CountPos = InStr(CommandResult, ControlChars.Lf)
            NextMapName = CommandResult.Substring(0, CountPos - 1)
            For i = 1 To ctr
                ' A map that is both current and next ends up marked Next, because this pass runs
                ' second.
                If MapInfo(i, 1) = NextMapName Then
                    MapInfo(i, 0) = "Next"
                End If
            Next
        End If
        'Create current map table and place in datagrid
        dFilterMapView = New DataView(MapDT)
        ' Only rows 1 to ctr - 1 hold maps; the extra slot checked above is not copied.
        For i = 1 To (ctr - 1)
            Row = MapDT.NewRow
            Row(1) = MapInfo(i, 1)
            Row(2) = MapInfo(i, 2)
            Row(3) = MapInfo(i, 3)
            ' Unmarked entries leave column 0 of the row as DBNull.
            If MapInfo(i, 0) <> "" Then
                Row(0) = MapInfo(i, 0)
            End If
            MapDT.Rows.Add(Row)
        Next
        MapGrid.DataSource = dFilterMapView
        lblConnState.Text = "Connected"
        EnableDisable(2)
        Exit Sub

errcatch:
        lblConnState.Text = "Connected"
        EnableDisable(2)
        ConsoleMsg("Unable to Get Map List, Unknown Error")
    End Sub
    ''' <summary>
    ''' Builds PlayerInfo rows 1 to NumPlayers from admin.listplayers (0 ID, 1 name, 2 IP, 3 hash)
    ''' and adds score, kills, deaths, ping and team (4 to 8) from the query reply. It then fills
    ''' gaps with defaults and splits players into the Axis and Allied tables by team 1 or 2.
    ''' </summary>
    Public Sub ShowPlayerList()
        On Error GoTo errcatch
        Dim StartPos As Short
        Dim EndPos As Short
        Dim StartPosRemote As Short
        Dim EndPosRemote As Short
        Dim StartPosIP As Short
        Dim EndPosIP As Short
        Dim StartPosHash As Short
        Dim EndPosHash As Short
        Dim EndPosField As Short
        Dim StartPosPings As Short
        Dim StartPosKills As Short
        Dim StartPosDeaths As Short
        Dim StartPosScores As Short
        Dim StartPosTeam As Short
        Dim StartPosNames As Short
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim AxisRow As DataRow
        Dim AlliedRow As DataRow
        Dim dAxisView As DataView
        Dim dAlliedView As DataView
        Dim countr As Short
        Dim QueryReply As String
        Dim AxisTeam As String
        Dim AlliedTeam As String
        countr = 1

        EndPos = 0
        EndPosRemote = 0
        EndPosIP = 0
        EndPosHash = 0
        EndPosField = 0

        EnableDisable(1)
        lblConnState.Text = "Getting Player List"
        Array.Clear(PlayerInfo, 0, PlayerInfo.Length)
        NumPlayers = 0
        CommandResult = Send("exec admin.listplayers")
        If CommandResult IsNot Nothing Then
            Timedout = False
            tmrTimeout.Enabled = False
            tmrTimeout.Enabled = True
            ' Four scans each keep their own start position. The loop ends when "Id:", " - " or
            ' "ip:" is no longer found; a missing "hash:" does not end it.
            Do Until (EndPos = -1 Or EndPosRemote = -1 Or EndPosIP = -1)
                Application.DoEvents()
                If Timedout = True Then
                    ConsoleMsg("Corrupt Player Data")
                    lblConnState.Text = "Connected"
                    EnableDisable(2)
                    Exit Sub
                End If
                EndPos = CommandResult.IndexOf("Id:", StartPos)
                EndPosRemote = CommandResult.IndexOf(" - ", StartPosRemote)
                EndPosIP = CommandResult.IndexOf("ip:", StartPosIP)
                EndPosHash = CommandResult.IndexOf("hash:", StartPosHash)

                If (EndPos <> -1 And EndPosRemote <> -1 And EndPosIP <> -1) Then
                    NumPlayers = countr
                    '--Get ID--
                    StartPos = EndPos + 3
                    ' The ID is the 4 characters after "Id:", trimmed, so any longer ID is cut.
                    PlayerInfo(countr, 0) = Trim(CommandResult.Substring(StartPos, 4))

                    '--Get Player Name--
                    StartPosRemote = EndPosRemote + 2
                    EndPosField = CommandResult.IndexOf("is remote", StartPosRemote)
                    EndPosField = EndPosField - 1
                    If EndPosField > StartPosRemote Then
                        PlayerInfo(countr, 1) = Trim(CommandResult.Substring(StartPosRemote, (EndPosField - StartPosRemote)))
                    End If

                    '--Get IP Address--
                    StartPosIP = EndPosIP + 3
                    EndPosField = CommandResult.IndexOf("->", StartPosIP)
                    EndPosField = EndPosField - 1
                    If EndPosField > StartPosIP Then
                        PlayerInfo(countr, 2) = Trim(CommandResult.Substring(StartPosIP, (EndPosField - StartPosIP)))
                    End If

                    '--Get Hash Code--
                    StartPosHash = EndPosHash + 6
                    PlayerInfo(countr, 3) = Trim(CommandResult.Substring(StartPosHash, 32))

                    countr = countr + 1
                End If
            Loop

            'Gets playerinfo from gamespy query
            QueryReply = SendQuery()
            If QueryReply.StartsWith("FAILED") Then
                ConsoleMsg("Could not get Gamespy Query")
            Else
                ' The query reply alternates keys and values between slashes, so each value is
                ' found by its key's array position.
                QueryResult = Split(QueryReply, "/")
                ' Array.IndexOf returns -1 for a missing key, so i + 1 then reads element 0
                ' instead of failing.
                i = Array.IndexOf(QueryResult, "hostname")
                Me.Text = "Battlefield 2 Remote Server Manager - " & QueryResult(i + 1)
                ' Team codes are read two and three elements after the " team_t" key, whose match
                ' includes the leading space.
                i = Array.IndexOf(QueryResult, " team_t")
                AxisTeam = QueryResult(i + 2)
                AlliedTeam = QueryResult(i + 3)
                ' Each per-player list starts two elements after its key. These six pointers then
                ' advance together, one step per matched player.
                StartPosNames = Array.IndexOf(QueryResult, " player_")
                StartPosNames = StartPosNames + 2
                StartPosScores = Array.IndexOf(QueryResult, "score_")
                StartPosScores = StartPosScores + 2
                ' Kills come from the list keyed "skill_".
                StartPosKills = Array.IndexOf(QueryResult, "skill_")
                StartPosKills = StartPosKills + 2
                StartPosDeaths = Array.IndexOf(QueryResult, "deaths_")
                StartPosDeaths = StartPosDeaths + 2
                StartPosPings = Array.IndexOf(QueryResult, "ping_")
                StartPosPings = StartPosPings + 2
                StartPosTeam = Array.IndexOf(QueryResult, "team_")
                StartPosTeam = StartPosTeam + 2
                j = 0
                Timedout = False
                tmrTimeout.Enabled = False
                tmrTimeout.Enabled = True
                ' Query entries are consumed in query order. Each For pass compares the current
                ' query name with every listplayers name and, on a match, copies that player's
                ' fields and moves on to the next query name. A query name with no match stops all
                ' progress until the timeout; Exit Do then keeps whatever was matched and goes on
                ' to the defaults.
                Do Until j = NumPlayers
                    Application.DoEvents()
                    If Timedout = True Then
                        ConsoleMsg("Corrupt Player Query Info")
                        Exit Do
                    End If
                    For i = 1 To NumPlayers
                        'Compares Gameserver issued names with Query results until match, when match is found populates player info table.
                        If PlayerInfo(i, 1) = Trim(QueryResult(StartPosNames)) Then
                            PlayerInfo(i, 4) = QueryResult(StartPosScores) 'Players Score
                            PlayerInfo(i, 5) = QueryResult(StartPosKills) 'Kill Score
                            PlayerInfo(i, 6) = QueryResult(StartPosDeaths) 'Death Score
                            PlayerInfo(i, 7) = QueryResult(StartPosPings) 'Player Ping
                            PlayerInfo(i, 8) = QueryResult(StartPosTeam) 'Team Number
                            'incriments
                            StartPosNames = StartPosNames + 1
                            StartPosScores = StartPosScores + 1
                            StartPosKills = StartPosKills + 1
                            StartPosDeaths = StartPosDeaths + 1
                            StartPosPings = StartPosPings + 1
                            StartPosTeam = StartPosTeam + 1
                            j = j + 1
                            'checks to make sure the name being sampled is not the header and if it is it advances past header
                            If QueryResult(StartPosNames) = " player_" Then
                                StartPosNames = StartPosNames + 1
                            End If
                            If QueryResult(StartPosScores) = " score_" Then
                                StartPosScores = StartPosScores + 1
                            End If
                            If QueryResult(StartPosKills) = " skill_" Then
                                StartPosKills = StartPosKills + 1
                            End If
                            If QueryResult(StartPosDeaths) = " deaths_" Then
                                StartPosDeaths = StartPosDeaths + 1
                            End If
                            If QueryResult(StartPosPings) = " ping_" Then
                                StartPosPings = StartPosPings + 1
                            End If
                            If QueryResult(StartPosTeam) = " team_" Then
                                StartPosTeam = StartPosTeam + 1
                            End If
                        End If
                    Next
                Loop
            End If
            j = 0
            'Populates Unknown values in each column as alternates then correct ones when found
            For i = 1 To NumPlayers     'All Rows of the database (1-Max No. of Players)
                For k = 4 To 8          'All columns to be checked (4-8)
                    ' Any empty value, or one whose first character is neither a digit nor '-',
                    ' becomes 999, which later converts into the Integer score and ping columns.
                    ' An unknown team is assigned by count instead. With 4 players all missing a
                    ' team, j runs 0, 1, 2 against 4 / 2 = 2 and gives team 1, then j = 3 gives
                    ' team 2, so three Axis and one Allied.
                    If PlayerInfo(i, k) = "" Then
                        PlayerInfo(i, k) = 999
                        If k = 8 Then
                            If j <= (NumPlayers / 2) Then
                                PlayerInfo(i, k) = 1
                            Else
                                PlayerInfo(i, k) = 2
                            End If
                            j = j + 1
                        End If
                    ElseIf Not (PlayerInfo(i, k).Chars(0) > "/"c And PlayerInfo(i, k).Chars(0) < ":"c Or PlayerInfo(i, k).Chars(0) = "-"c) Then
                        PlayerInfo(i, k) = 999
                        If k = 8 Then
                            If j <= (NumPlayers / 2) Then
                                PlayerInfo(i, k) = 1
                            Else
                                PlayerInfo(i, k) = 2
                            End If
                            j = j + 1
                        End If
                    End If
                Next
            Next
            dAxisView = New DataView(AxisDT)
            dAlliedView = New DataView(AlliedDT)
            ' The views are built on these tables and reflect the cleared and refilled rows; they
            ' are put on the grids afterwards with their sort.
            AxisDT.Clear()
            AlliedDT.Clear()
            k = 0
            j = 0
            For i = 1 To NumPlayers 'Each Player Check
                ' Players whose team is neither 1 nor 2 appear in neither grid and are not
                ' counted; k counts Axis and j counts Allied.
                If PlayerInfo(i, 8) = 1 Then
                    'Create and populate a new row with Axis team players.
                    k = k + 1
                    AxisRow = AxisDT.NewRow
                    AxisRow(0) = PlayerInfo(i, 1)
                    AxisRow(1) = PlayerInfo(i, 4)
                    AxisRow(2) = PlayerInfo(i, 7)
                    AxisDT.Rows.Add(AxisRow)

                ElseIf PlayerInfo(i, 8) = 2 Then
                    'Create and populate a new row with Allied team players.
                    j = j + 1
                    AlliedRow = AlliedDT.NewRow
                    AlliedRow(0) = PlayerInfo(i, 1)
                    AlliedRow(1) = PlayerInfo(i, 4)
                    AlliedRow(2) = PlayerInfo(i, 7)
                    AlliedDT.Rows.Add(AlliedRow)
                End If
            Next
            ' Only these two codes get long names. Any other code, or Nothing after a failed
            ' query, goes into the label as is.
            If AxisTeam = "CH" Then
                AxisTeam = "Chinese"
            End If
            If AlliedTeam = "US" Then
                AlliedTeam = "US Marine"
            End If
            lblAlliedPlayers.Text = "Number of " & AlliedTeam & " players: " & j
            lblAxisPlayers.Text = "Number of " & AxisTeam & " players: " & k
            dAxisView.Sort = "AxisScore DESC"
            dAlliedView.Sort = "AlliedScore DESC"
            AxisGrid.DataSource = dAxisView
            AlliedGrid.DataSource = dAlliedView
            lblConnState.Text = "Connected"
            EnableDisable(2)
            Exit Sub
        End If
' A failed admin.listplayers (no reply) skips the If block and falls through to here, so it
' reports the same message as a runtime error.
errcatch:
        lblConnState.Text = "Connected"
        EnableDisable(2)
        ConsoleMsg("Unable to Get Player List, Unknown Error")
    End Sub
    ''' <summary>
    ''' Reads player details from one tab-separated "bf2cc pl" reply. It reads NumPlayers records
    ''' without counting them itself, so NumPlayers has to match the reply, as ShowStatus sets it; a
    ''' shorter reply runs past the end of ParsedList and lands in errcatch.
    ''' </summary>
    Public Sub BF2CCShowPlayerList()
        On Error GoTo errcatch
        Dim alliedRow As DataRow
        Dim axisRow As DataRow
        Dim dAxisView As DataView
        Dim dAlliedView As DataView

        lblConnState.Text = "Getting Player List"
        EnableDisable(1)
        CommandResult = Send("bf2cc pl") 'Queries BF2CC for player list
        ' Carriage returns become tabs, so the break after each record is one more separator in
        ' the split.
        CommandResult = CommandResult.Replace(ControlChars.Cr, ControlChars.Tab)
        Dim ParsedList() As String = (CommandResult.Split(ControlChars.Tab))
        Dim BF2CCpointer As Short = 0

        'Parses data out of CommandResults string and puts into PlayerInfo
        For i As Short = 1 To NumPlayers
            ' Each record spans 42 split fields starting at BF2CCpointer. The offsets pick ID 0,
            ' name 1, team 2, ping 3, hash 10, IP 18, kills 31, deaths 36 and score 37, so the
            ' second player's name is field 43.
            PlayerInfo(i, 0) = ParsedList(BF2CCpointer)
            PlayerInfo(i, 1) = ParsedList(BF2CCpointer + 1)
            PlayerInfo(i, 8) = ParsedList(BF2CCpointer + 2)
            PlayerInfo(i, 7) = ParsedList(BF2CCpointer + 3)
            PlayerInfo(i, 3) = ParsedList(BF2CCpointer + 10)
            PlayerInfo(i, 2) = ParsedList(BF2CCpointer + 18)
            PlayerInfo(i, 5) = ParsedList(BF2CCpointer + 31)
            PlayerInfo(i, 6) = ParsedList(BF2CCpointer + 36)
            PlayerInfo(i, 4) = ParsedList(BF2CCpointer + 37)
            BF2CCpointer = BF2CCpointer + 42
        Next


        dAxisView = New DataView(AxisDT)
        dAlliedView = New DataView(AlliedDT)
        AxisDT.Clear()
        AlliedDT.Clear()
        Dim j As Short = 0
        Dim k As Short = 0
        For i As Short = 1 To NumPlayers
            ' Here j counts Axis and k counts Allied, the reverse of ShowPlayerList.
            If PlayerInfo(i, 8) = 1 Then 'Axis
                j += 1
                axisRow = AxisDT.NewRow
                axisRow(0) = PlayerInfo(i, 1)
                axisRow(1) = PlayerInfo(i, 4)
                axisRow(2) = PlayerInfo(i, 7)
                AxisDT.Rows.Add(axisRow)
            ElseIf PlayerInfo(i, 8) = 2 Then 'Allied
                k += 1
                alliedRow = AlliedDT.NewRow
                alliedRow(0) = PlayerInfo(i, 1)
                alliedRow(1) = PlayerInfo(i, 4)
                alliedRow(2) = PlayerInfo(i, 7)
                AlliedDT.Rows.Add(alliedRow)
            End If
        Next
        ' Counts are appended to the current label text, which ShowStatus sets to a prefix ending
        ' in ": ". Without that reset, each call adds another number.
        lblAlliedPlayers.Text = lblAlliedPlayers.Text & k
        lblAxisPlayers.Text = lblAxisPlayers.Text & j

        dAxisView.Sort = "AxisScore DESC"
        dAlliedView.Sort = "AlliedScore DESC"
        AxisGrid.DataSource = dAxisView
        AlliedGrid.DataSource = dAlliedView
        lblConnState.Text = "Connected"
        EnableDisable(2)
        Exit Sub

errcatch:
        lblConnState.Text = "Connected"
        EnableDisable(2)
        ConsoleMsg("Error in BF2CCShowplayerlist() function")

    End Sub
    ''' <summary>
    ''' Refills both ban tables from admin.listbannedaddresses and admin.listbannedkeys. Each ban is
    ''' staged in IPBanInfo or KeyBanInfo from row 1 as a value and its time left, and NumIPBans and
    ''' NumKeyBans are set to the counts found.
    ''' </summary>
    Public Sub ShowBanList()
        Dim StartPos As Short
        Dim EndPos As Short
        Dim CountPosIP As Short
        Dim CountPosIPOver As Short
        Dim CountPosKey As Short
        Dim i As Short
        Dim IPBanCtr As Short
        Dim IPBanRow As DataRow
        Dim dIPBanView As DataView
        Dim KeyBanCtr As Short
        Dim KeyBanRow As DataRow
        Dim dKeyBanView As DataView
        IPBanCtr = 1
        KeyBanCtr = 1
        On Error GoTo errcatch

        Array.Clear(IPBanInfo, 0, IPBanInfo.Length)
        Array.Clear(KeyBanInfo, 0, KeyBanInfo.Length)
        IPBanDT.Clear()
        KeyBanDT.Clear()
        EnableDisable(1)
        lblConnState.Text = "Getting Ban List"
        'Gets IP Bans
        CommandResult = Send("exec admin.listbannedaddresses")
        ' Only Nothing aborts here; an empty reply goes on, and the loop below finds no "IP:" on
        ' its first pass.
        If CommandResult Is Nothing Then 'Call Failed
            EnableDisable(2)
            lblConnState.Text = "Connected"
            Exit Sub
        End If
        Timedout = False
        tmrTimeout.Enabled = False
        tmrTimeout.Enabled = True

        ' CountPosIP and CountPosIPOver start at 0, so the loop body runs at least once.
        Do Until (CountPosIP = -1 Or CountPosIPOver = -1)
            Application.DoEvents()
            If Timedout = True Then
                ConsoleMsg("Corrupt BanList Data")
                EnableDisable(2)
                Exit Sub
            End If
            'Get IP Address
            CountPosIP = CommandResult.IndexOf("IP:", StartPos)
            If CountPosIP <> -1 Then
                ' The search for the space that ends the address starts 6 past "IP:", beyond the
                ' label and the separator after it. With "IP:" at 10, the search starts at 16 and
                ' the address starts at 14.
                CountPosIPOver = CommandResult.IndexOf(" "c, (CountPosIP + 6))
            End If

            If (CountPosIP <> -1 And CountPosIPOver <> -1) Then
                NumIPBans = IPBanCtr
                CountPosIP = CountPosIP + 4
                IPBanInfo(IPBanCtr, 0) = Trim(CommandResult.Substring(CountPosIP, (CountPosIPOver - CountPosIP)))
                ' StartPos moves just past this "IP:" so the next pass finds the following ban.
                StartPos = CountPosIP
                EndPos = CommandResult.IndexOf(ControlChars.Lf, CountPosIPOver)
                'Get Time left on ban.
                If EndPos > CountPosIPOver Then
                    IPBanInfo(IPBanCtr, 1) = Trim(CommandResult.Substring(CountPosIPOver, (EndPos - CountPosIPOver)))
                Else
                    IPBanInfo(IPBanCtr, 1) = Trim(CommandResult.Substring(CountPosIPOver, Len(CommandResult) - CountPosIPOver))
                End If
                IPBanCtr = IPBanCtr + 1
            End If
        Loop

        'Gets Key Bans
        StartPos = 0
        ' The key loop reuses CountPosIPOver, which can still hold -1 from the IP loop; resetting
        ' it stops the key loop's exit test from firing before its first pass.
        CountPosIPOver = 0
        CountPosIP = 0
        ' This loop has no timeout check, and a Nothing reply makes IndexOf throw into errcatch.
        CommandResult = Send("exec admin.listbannedkeys")
        Do Until (CountPosKey = -1 Or CountPosIPOver = -1)
            'Get key
            CountPosKey = CommandResult.IndexOf("Key:", StartPos)
            If CountPosKey <> -1 Then
                CountPosIPOver = CommandResult.IndexOf(" "c, (CountPosKey + 6))
            End If
            If (CountPosKey <> -1 And CountPosIPOver <> -1) Then
                NumKeyBans = KeyBanCtr
                CountPosKey = CountPosKey + 5
                ' Keys are read as exactly 32 characters starting 5 past "Key:", and the time left
                ' is taken the same way as for IP bans.
                KeyBanInfo(KeyBanCtr, 0) = Trim(CommandResult.Substring(CountPosKey, 32))
                StartPos = CountPosKey
                EndPos = CommandResult.IndexOf(ControlChars.Lf, CountPosIPOver)
                'Get time left on ban
                If EndPos > CountPosIPOver Then
                    KeyBanInfo(KeyBanCtr, 1) = Trim(CommandResult.Substring(CountPosIPOver, (EndPos - CountPosIPOver)))
                Else
                    KeyBanInfo(KeyBanCtr, 1) = Trim(CommandResult.Substring(CountPosIPOver, Len(CommandResult) - CountPosIPOver))
                End If
                KeyBanCtr = KeyBanCtr + 1
            End If
        Loop

        'Populates IP Bans
        dIPBanView = New DataView(IPBanDT)
        ' IPBanCtr is one past the last ban found. An empty list leaves it at 1 and adds no rows.
        For i = 1 To IPBanCtr - 1
            IPBanRow = IPBanDT.NewRow
            IPBanRow(0) = IPBanInfo(i, 0)
            IPBanRow(1) = IPBanInfo(i, 1)
            IPBanDT.Rows.Add(IPBanRow)
        Next
        IPBanGrid.DataSource = dIPBanView

        'Populates Key Bans
        dKeyBanView = New DataView(KeyBanDT)
        For i = 1 To KeyBanCtr - 1
            KeyBanRow = KeyBanDT.NewRow
            KeyBanRow(0) = KeyBanInfo(i, 0)
            KeyBanRow(1) = KeyBanInfo(i, 1)
            KeyBanDT.Rows.Add(KeyBanRow)
        Next
        KeyBanGrid.DataSource = dKeyBanView
        lblConnState.Text = "Connected"
        EnableDisable(2)
        Exit Sub
errcatch:
        lblConnState.Text = "Connected"
        EnableDisable(2)
        ConsoleMsg("Could not display Ban List")
    End Sub
    ''' <summary>
    ''' Reads server status from the tab-separated "bf2cc si" reply. An "unknown command:" reply
    ''' sets UseBF2CC to False and BF2CCMsg to True and changes nothing else here. Otherwise it sets
    ''' NumPlayers, the form title, the ticket labels and the player-count label prefixes that
    ''' BF2CCShowPlayerList appends its counts to.
    ''' </summary>
    Public Sub ShowStatus()
        On Error GoTo errcatch
        Dim ParsedList() As String
        lblConnState.Text = "Getting Status"
        EnableDisable(1)
        CommandResult = Send("bf2cc si") 'Queries BF2CC for server info
        ' A Nothing reply makes StartsWith throw, which errcatch handles.
        If CommandResult.StartsWith("unknown command:") Then
            UseBF2CC = False
            BF2CCMsg = True
        Else
            ' Tabs become slashes and line feeds become spaces, so the whole reply splits on one
            ' character and no field ends in a line break. The fixed indices below hold only while
            ' no field itself contains a slash.
            CommandResult = CommandResult.Replace(ControlChars.Tab, "/"c)

            CommandResult = CommandResult.Replace(ControlChars.Lf, " "c)
            ParsedList = (CommandResult.Split("/"c))

            ' Field 3 is the player count that BF2CCShowPlayerList uses to decide how many records
            ' to read.
            NumPlayers = ParsedList(3) 'Total number of players on server

            Me.Text = "Battlefield 2 Remote Server Manager - " & Trim(ParsedList(7)) 'Title of form is servername
            ' Only these codes get long names; any other code is shown as sent.
            If ParsedList(8) = "CH" Then
                lblAxisPlayers.Text = "Number of Chinese players: "
            ElseIf ParsedList(8) = "MEC" Then
                lblAxisPlayers.Text = "Number of MEC players: "
            Else
                lblAxisPlayers.Text = "Number of " & ParsedList(8) & " players: "
            End If

            ' Team 1's code is field 8 and its tickets field 11; team 2's code is field 13 and its
            ' tickets field 16.
            lblAxisTickets.Text = "T: " & ParsedList(11)
            If ParsedList(13) = "US" Then
                lblAlliedPlayers.Text = "Number of US Army players: "
            Else
                lblAlliedPlayers.Text = "Number of " & ParsedList(13) & " players: "
            End If
            lblAlliedTickets.Text = "T: " & ParsedList(16)
            EnableDisable(2)
            lblConnState.Text = "Connected"

        End If
        Exit Sub
errcatch:
        EnableDisable(2)
        lblConnState.Text = "Connected"
        ConsoleMsg("Error gettting status")

    End Sub
    ''' <summary>
    ''' Both lists go through ShowInConsole, so a failed first request does not stop the second.
    ''' </summary>
    Public Sub ShowModManager()
        'Shows ModManager's kick words and ban words in the console
        ShowInConsole("Kick Words:", "kicker listKickWords")
        ShowInConsole("Ban Words:", "kicker listBanWords")
    End Sub
    Public Sub ShowMsgs()
        'Shows ModManager's timed messages in the console
        ShowInConsole("Timed Messages:", "announcer listTimed")
    End Sub
    ''' <summary>
    ''' Appends a title line and the reply to txtConsole, turning line feeds into CR LF so the
    ''' TextBox shows each line break. A Nothing reply adds nothing, not even the title.
    ''' </summary>
    Private Sub ShowInConsole(ByVal Title As String, ByVal cmd As String)
        CommandResult = Send(cmd)
        If CommandResult Is Nothing Then Exit Sub
        txtConsole.Text = txtConsole.Text & Title & vbCrLf & CommandResult.Replace(vbLf, vbCrLf) & vbCrLf
    End Sub

End Class
