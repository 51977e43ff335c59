''' <summary>
''' Options dialog that copies ban-mode, command-interface and refresh choices into fields of
''' frmMain.GlobalForm, saves them to settings\settings.con, and saves or loads ban lists through
''' settings\banlist.con. The Load handler and btnClose_Click read and write settings.con as one
''' ordered sequence of fields, so both must keep the same order. Loading a ban list sends each
''' entry to the server through frmMain's Send and then calls ShowBanList. The shared GlobalForm
''' property hands out one instance and builds a new one once the old one has been disposed.
''' </summary>
Public Class frmOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Backing field for GlobalForm; it is replaced the next time GlobalForm is read after the form
    ''' has been disposed.
    ''' </summary>
    Private Shared m_GlobalForm As frmOptions
    Public Shared Property GlobalForm() As frmOptions
        Get
            ' Closing a form shown modelessly disposes it, so without this check callers would get
            ' an unusable form after the dialog has been closed once.
            If (m_GlobalForm Is Nothing) OrElse (m_GlobalForm.IsDisposed = True) Then
                m_GlobalForm = New frmOptions()
            End If
            Return frmOptions.m_GlobalForm
        End Get
        Set(ByVal Value As frmOptions)
            frmOptions.m_GlobalForm = Value
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The main form's fields are updated before the file is written, so the file and frmMain
        ' hold the same values.
        frmMain.GlobalForm.banPerm = radbanPerm.Checked
        frmMain.GlobalForm.BanRound = radBanRound.Checked
        frmMain.GlobalForm.BanTime = radTimeBan.Checked
        frmMain.GlobalForm.BanTimeVal = txtBanTime.Text
        If radBF2CC.Checked = True Then
            frmMain.GlobalForm.UseBF2CC = True
        Else
            frmMain.GlobalForm.UseBF2CC = False
        End If

        ' The fields go out in this order: LastServer, the three ban flags, the ban time text,
        ' ExpertMode, AutoRefresh, UseBF2CC. frmOptions_Load reads them back by position, so a new
        ' field must be added at the same place in both methods.
        FileOpen(1, System.IO.Directory.GetCurrentDirectory & "\settings\settings.con", OpenMode.Output)
        Write(1, frmMain.GlobalForm.LastServer)
        Write(1, radbanPerm.Checked())
        Write(1, radBanRound.Checked())
        Write(1, radTimeBan.Checked())
        Write(1, txtBanTime.Text)
        ' ExpertMode and AutoRefresh come from frmMain because their buttons change those fields
        ' as soon as they are clicked.
        Write(1, frmMain.GlobalForm.ExpertMode)
        Write(1, frmMain.GlobalForm.AutoRefresh)
        Write(1, frmMain.GlobalForm.UseBF2CC)
        FileClose(1)

        Me.Close()
    End Sub

    Private Sub btnExpertMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpertMode.Click
        ' The toggle takes effect in frmMain at once but reaches settings.con only when Close is
        ' clicked.
        If frmMain.GlobalForm.ExpertMode = False Then
            frmMain.GlobalForm.ExpertMode = True
        Else
            frmMain.GlobalForm.ExpertMode = False
        End If
    End Sub

    Private Sub btnLogFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogFile.Click
        Shell("C:\windows\notepad.exe " & System.IO.Directory.GetCurrentDirectory & "\settings\rcon.log", AppWinStyle.NormalFocus)
    End Sub

    Private Sub btnSaveBans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBans.Click
        Dim I As Int16
        On Error GoTo SaveError

        ' The layout is the IP ban count followed by address and reason pairs for rows 1 to N
        ' (column 0 holds the address, column 1 the reason), then the same layout for key bans.
        FileOpen(1, System.IO.Directory.GetCurrentDirectory & "\settings\banlist.con", OpenMode.Output)
        Write(1, frmMain.GlobalForm.NumIPBans)
        For I = 1 To frmMain.GlobalForm.NumIPBans
            Write(1, frmMain.GlobalForm.IPBanInfo(I, 0))
            Write(1, frmMain.GlobalForm.IPBanInfo(I, 1))
        Next I
        Write(1, frmMain.GlobalForm.NumKeyBans)
        For I = 1 To frmMain.GlobalForm.NumKeyBans
            Write(1, frmMain.GlobalForm.KeyBanInfo(I, 0))
            Write(1, frmMain.GlobalForm.KeyBanInfo(I, 1))
        Next I
        FileClose(1)

        MsgBox("Ban List saved to banlist.con", MsgBoxStyle.Information, "Battlefield 2 RCON")
        Exit Sub

SaveError:
        MsgBox("Unable to save Ban List", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
    End Sub

    Private Sub btnLoadBans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadBans.Click
        On Error GoTo LoadError

        If MsgBox("Are you sure you wish to load the saved Ban List?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Battlefield 2 RCON") = MsgBoxResult.Yes Then
            Dim I As Int16, IPBanIP As String, IPBanReason As String, KeyBanKey As String, KeyBanReason As String
            Dim NumBans As Int16
            FileOpen(1, System.IO.Directory.GetCurrentDirectory & "\settings\banlist.con", OpenMode.Input)
            Input(1, NumBans)
            For I = 1 To NumBans
                Input(1, IPBanIP)
                Input(1, IPBanReason)
                frmMain.GlobalForm.Send("exec admin.addAddressToBanList " & Trim(IPBanIP) & " " & IPBanReason)
            Next I
            ' NumBans is reused here to hold the count for the key section that follows the IP
            ' pairs.
            Input(1, NumBans)
            For I = 1 To NumBans
                Input(1, KeyBanKey)
                Input(1, KeyBanReason)
                frmMain.GlobalForm.Send("exec admin.addKeyToBanList " & Trim(KeyBanKey) & " " & KeyBanReason)
            Next I
            FileClose(1)
            frmMain.GlobalForm.ShowBanList()
        End If
        Exit Sub

LoadError:
        ' Closing here releases file 1 if the error happened after the file was opened.
        FileClose(1)
        MsgBox("Unable to load Ban List", MsgBoxStyle.Exclamation, "Battlefield 2 RCON")
    End Sub

    ''' <summary>
    ''' A checked button turns auto refresh off; frmOptions_Load sets the colour, the text and Checked
    ''' from AutoRefresh.
    ''' </summary>
    Private Sub chkAutoRefresh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoRefresh.CheckedChanged
        If chkAutoRefresh.Checked = True Then
            chkAutoRefresh.BackColor = Color.DarkRed
            chkAutoRefresh.Text = "Refresh Players"
            frmMain.GlobalForm.AutoRefresh = False
        Else
            chkAutoRefresh.BackColor = Color.Green
            chkAutoRefresh.Text = "Refreshing Players"
            frmMain.GlobalForm.AutoRefresh = True
        End If
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If System.IO.File.Exists(System.IO.Directory.GetCurrentDirectory & "\settings\settings.con") Then
            FileOpen(8, System.IO.Directory.GetCurrentDirectory & "\settings\settings.con", OpenMode.Input)
            If System.IO.File.Exists(System.IO.Directory.GetCurrentDirectory & "\settings\" & frmMain.GlobalForm.cboServers.Text & ".con") Then
                ' LastServer is kept only when a profile file named after the current server box
                ' text exists under settings.
                Input(8, frmMain.GlobalForm.LastServer)
            Else
                ' The stored value must still be read so the fields after it stay aligned; it is
                ' then overwritten.
                Input(8, frmMain.GlobalForm.LastServer)
                frmMain.GlobalForm.LastServer = "Enter Profile Name"
            End If
            ' These reads follow the order written in btnClose_Click.
            Input(8, frmMain.GlobalForm.banPerm)
            Input(8, frmMain.GlobalForm.BanRound)
            Input(8, frmMain.GlobalForm.BanTime)
            Input(8, frmMain.GlobalForm.BanTimeVal)
            Input(8, frmMain.GlobalForm.ExpertMode)
            Input(8, frmMain.GlobalForm.AutoRefresh)
            Input(8, frmMain.GlobalForm.UseBF2CC)
            FileClose(8)
        End If
        ' If settings.con is missing, the controls take whatever values frmMain currently holds.
        radbanPerm.Checked = frmMain.GlobalForm.banPerm
        radBanRound.Checked = frmMain.GlobalForm.BanRound
        radTimeBan.Checked = frmMain.GlobalForm.BanTime
        txtBanTime.Text = frmMain.GlobalForm.BanTimeVal
        If frmMain.GlobalForm.UseBF2CC = True Then
            radBF2CC.Checked = True
        Else
            radGS.Checked = True
        End If
        If frmMain.GlobalForm.AutoRefresh = True Then
            chkAutoRefresh.BackColor = Color.Green
            chkAutoRefresh.Text = "Refreshing Players"
        Else
            chkAutoRefresh.BackColor = Color.DarkRed
            chkAutoRefresh.Text = "Refresh Players"
        End If
        ' Checked is the inverse of AutoRefresh. When this changes Checked, CheckedChanged runs
        ' and sets AutoRefresh back to the same value, along with the same colour and text.
        chkAutoRefresh.Checked = Not frmMain.GlobalForm.AutoRefresh
    End Sub
End Class
