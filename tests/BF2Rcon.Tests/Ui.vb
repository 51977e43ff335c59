Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once for the whole run, as its startup object does, on a thread of its own
''' in a folder of its own, and lets each test act on its windows from that thread, as a user.
''' </summary>
Public Module Ui
    Public Const Password As String = "secret"
    Private program As frmMain
    Public Folder As String

    Public Function Main() As frmMain
        If program Is Nothing Then
            If Folder Is Nothing Then Folder = Path.Combine(Path.GetTempPath(), "bf2rcon-tests-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Folder)
            Directory.SetCurrentDirectory(Folder)
            Dim t As New Thread(Sub() BF2_Rcon.My.MyApplication.Main(New String() {}))
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            Do Until Application.OpenForms.Count > 0 AndAlso Application.OpenForms(0).IsHandleCreated
                Thread.Sleep(50)
            Loop
            program = CType(Application.OpenForms(0), frmMain)
            ' Load is over when its last step has bound the key ban grid.
            Do Until program.KeyBanGrid.DataSource IsNot Nothing
                Thread.Sleep(50)
            Loop
        End If
        Return program
    End Function

    ''' <summary>Runs the action on the program's thread and waits for it.</summary>
    Public Sub Run(ByVal action As Action)
        Dim failure As Exception = Nothing
        Main().Invoke(New MethodInvoker(Sub()
                                            Try
                                                action()
                                            Catch ex As Exception
                                                failure = ex
                                            End Try
                                        End Sub))
        If failure IsNot Nothing Then Throw New Exception("on the program's thread: " & failure.ToString(), failure)
    End Sub

    ''' <summary>Runs the action as Run does, and answers each message box that opens meanwhile
    ''' with the next answer given (then OK); an answer "=TEXT" types TEXT into an input box and
    ''' presses OK, "Cancel" cancels it. Returns the text of each message box, in order.</summary>
    Public Function Answer(ByVal action As Action, ByVal ParamArray answers As String()) As List(Of String)
        Dim shown As New List(Of String)
        Dim left As New Queue(Of String)(answers)
        Run(Sub()
                Dim timer As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub() AnswerOpenBox(shown, left)
                timer.Start()
                Try
                    action()
                Finally
                    timer.Dispose()
                End Try
            End Sub)
        Return shown
    End Function

    Private Sub AnswerOpenBox(ByVal shown As List(Of String), ByVal left As Queue(Of String))
        For Each f As Form In Application.OpenForms
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim input As TextBox = f.Controls.OfType(Of TextBox)().FirstOrDefault()
            If text IsNot Nothing Then
                shown.Add(CStr(text.GetValue(f)))
                Press(f, If(left.Count > 0, left.Dequeue(), "OK"))
                Exit For
            ElseIf f.Modal AndAlso input IsNot Nothing AndAlso left.Count > 0 AndAlso left.Peek().StartsWith("=") Then
                input.Text = left.Dequeue().Substring(1)
                Press(f, "OK")
                Exit For
            ElseIf f.Modal AndAlso input IsNot Nothing AndAlso left.Count > 0 AndAlso left.Peek() = "Cancel" Then
                Press(f, left.Dequeue())
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Presses the button with this caption on the form, as a user.</summary>
    Public Sub Press(ByVal form As Form, ByVal caption As String)
        Dim found As Button = Nothing
        Find(form, caption, found)
        found.PerformClick()
    End Sub

    Private Sub Find(ByVal parent As Control, ByVal caption As String, ByRef found As Button)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = caption Then found = CType(c, Button)
            Find(c, caption, found)
        Next
    End Sub

    ''' <summary>Shows the tab that holds the control.</summary>
    Public Sub ShowTab(ByVal control As Control)
        Do Until control Is Nothing
            If TypeOf control Is TabPage Then Main().Tabs.SelectedTab = CType(control, TabPage)
            control = control.Parent
        Loop
    End Sub

    ''' <summary>Shows the tab that holds the button, then presses it.</summary>
    Public Sub Press(ByVal button As Button)
        ShowTab(button)
        button.PerformClick()
    End Sub

    ''' <summary>Clicks a cell of a grid: the current cell moves there, then the mouse is released.</summary>
    Public Sub ClickRow(ByVal grid As DataGrid, ByVal row As Integer, Optional ByVal column As Integer = 1)
        ShowTab(grid)
        grid.CurrentCell = New DataGridCell(row, column)
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>The grid's rows as shown, column by column.</summary>
    Public Function Rows(ByVal grid As DataGrid) As List(Of String())
        Dim result As New List(Of String())
        Dim count As Integer = grid.TableStyles(0).GridColumnStyles.Count
        For r As Integer = 0 To CType(grid.DataSource, DataView).Count - 1
            Dim row As Integer = r
            result.Add(Enumerable.Range(0, count).Select(Function(c) Convert.ToString(grid(row, c))).ToArray())
        Next
        Return result
    End Function

    ''' <summary>The grid's rows as shown, read on the program's thread.</summary>
    Public Function Shown(ByVal grid As DataGrid) As List(Of String())
        Dim result As List(Of String()) = Nothing
        Run(Sub() result = Rows(grid))
        Return result
    End Function

    ''' <summary>One column of the grid as shown, read on the program's thread.</summary>
    Public Function Column(ByVal grid As DataGrid, ByVal index As Integer) As String()
        Return Shown(grid).Select(Function(r) r(index)).ToArray()
    End Function

    ''' <summary>The row of the grid that shows this player.</summary>
    Public Function RowOf(ByVal grid As DataGrid, ByVal name As String) As Integer
        Return Rows(grid).FindIndex(Function(r) r(1) = name)
    End Function

    ''' <summary>A game server stand-in on free loopback ports, with the sample data.</summary>
    Public Function StartServer(Optional ByVal modManager As Boolean = True) As Server
        Dim server As New Server With {.Port = 0, .QueryPort = 0, .Password = Password, .ModManager = modManager}
        server.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.txt"))
        server.Start()
        Return server
    End Function

    ''' <summary>Fills the Connect tab with the server's details and presses Connect, after a
    ''' Disconnect when a link is open. The query method is ModManager, as Options sets it, and
    ''' auto refresh is off unless asked for. Returns the messages shown.</summary>
    Public Function Connect(ByVal server As Server, Optional ByVal pass As String = Password, Optional ByVal autoRefresh As Boolean = False) As List(Of String)
        Dim f As frmMain = Main()
        Return Answer(Sub()
                          If f.btnConnect.Text = "Disconnect" Then Press(f.btnConnect)
                          f.AutoRefresh = autoRefresh
                          f.UseBF2CC = True
                          f.cboServers.Text = "Local"
                          f.txtIPAddress.Text = "127.0.0.1"
                          f.txtPort.Text = CStr(server.Port)
                          f.txtGSQuery.Text = CStr(server.QueryPort)
                          f.txtPassword.Text = pass
                          Press(f.btnConnect)
                      End Sub)
    End Function

    ''' <summary>Opens Options from the main window, makes the changes and closes it.</summary>
    Public Sub SetOptions(ByVal change As Action(Of frmOptions))
        Run(Sub()
                Press(Main().btnOptions)
                Dim options As frmOptions = Application.OpenForms.OfType(Of frmOptions)().Single()
                change(options)
                Press(options, "Close")
            End Sub)
    End Sub

    ''' <summary>Runs the program in a process of its own, in the folder, through Driver; returns
    ''' what it printed. The exit code is not read: Mono's Windows Forms may fail in a finalizer
    ''' while the process ends.</summary>
    Public Function StartProcess(ByVal folder As String, ByVal ParamArray args As String()) As String
        Dim info As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BF2Rcon.Tests.exe") & """ """ & folder & """ " & String.Join(" ", args))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using child As Diagnostics.Process = Diagnostics.Process.Start(info)
            Dim output As String = child.StandardOutput.ReadToEnd()
            Assert.True(child.WaitForExit(60000))
            Return output
        End Using
    End Function

    ''' <summary>Cuts the reply timeout to a second and the wait before a reconnect to 0.3 s, or
    ''' puts both back to 5 s.</summary>
    Public Sub ShortWaits(ByVal cut As Boolean)
        Run(Sub()
                Main().tmrTimeout.Interval = If(cut, 1000, 5000)
                Main().tmrReconnect.Interval = If(cut, 300, 5000)
            End Sub)
    End Sub

    ''' <summary>Waits on the program's thread, letting its timers run, until the test holds.</summary>
    Public Sub WaitFor(ByVal test As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim limit As Date = Now.AddSeconds(seconds)
        Dim done As Boolean = False
        Do Until done OrElse Now > limit
            Thread.Sleep(100)
            Run(Sub() done = test())
        Loop
        Assert.True(done, "timed out waiting")
    End Sub
End Module
