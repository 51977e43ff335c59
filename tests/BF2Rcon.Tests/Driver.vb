''' <summary>
''' The test program's own start, for the tests that need the program in a process of its own:
''' a start that reads what an earlier run saved, and Exit or closing the window, which end the
''' process. Arguments: FOLDER, then "show", or "exit" or "close" with the stand-in's RCON and
''' query ports (the profile is added and connected first).
''' </summary>
Module Driver
    Sub Main(ByVal args As String())
        Ui.Folder = args(0)
        Dim f As frmMain = Ui.Main()
        Select Case args(1)
            Case "show"
                Ui.Run(Sub() Console.WriteLine(String.Join("|", {f.cboServers.Text, f.txtIPAddress.Text, f.txtPort.Text, f.txtGSQuery.Text, f.txtPassword.Text,
                                                               f.banPerm, f.BanRound, f.BanTime, f.BanTimeVal, f.AutoRefresh, f.UseBF2CC})))
                ' Ends on the program's thread, as the program's own End does.
                Ui.Run(Sub() Environment.Exit(0))
            Case Else
                Ui.Connect(New Server With {.Port = CInt(args(2)), .QueryPort = CInt(args(3))})
                Ui.Answer(Sub() Ui.Press(f.btnAdd))
                Ui.Run(Sub() If args(1) = "exit" Then Ui.Press(f.btnExit) Else f.Close())
        End Select
    End Sub
End Module
