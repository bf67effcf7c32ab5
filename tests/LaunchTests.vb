''' <summary>
''' Drives the launcher form through its private members by name, using the helpers in Launcher.
''' Each test starts a fresh launcher, runs a handler or the status timer's tick, and then checks
''' files, captured message boxes, console output or private fields. Any call that can open a
''' message box goes inside Answering's Action, so the helper's timer is already running when the
''' modal box appears. The exit test alone runs its own message loop, because closing the main form
''' ends Application.Run.
''' </summary>
Public Class LaunchTests

    <Fact>
    Public Sub StartProgramRunsAnExistingProgramWithItsArguments()
        Dim Dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Dir)
        Dim Script As String = Path.Combine(Dir, "tool.sh")
        ' The script writes its arguments, joined by spaces, into out.txt in the same folder, and
        ' chmod makes it executable so it can be started directly.
        File.WriteAllText(Script, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & Dir & "/out.txt""" & vbLf)
        Process.Start("chmod", "+x " & Script).WaitForExit()
        Using L As TestLauncher = Launcher.Start()
            ' An empty list means no message box opened, so the program was found and started.
            Dim Messages As List(Of String) = Launcher.Answering(DialogResult.OK, Sub() L.Invoke("StartProgram", Script, "one two", True, False))
            Assert.Empty(Messages)
            Dim Waited As Integer = 0
            ' The program runs on its own, so the file is polled for up to 50 × 100 ms = 5 s
            ' before it is read.
            While Not File.Exists(Path.Combine(Dir, "out.txt")) And Waited < 50
                Threading.Thread.Sleep(100)
                Waited += 1
            End While
            Assert.Equal("one two", File.ReadAllText(Path.Combine(Dir, "out.txt")).Trim)
        End Using
    End Sub

    <Fact>
    Public Sub StartProgramRefusesAMissingFileAndDialsAContact()
        Using L As TestLauncher = Launcher.Start(), Output As New StringWriter
            Dim Messages As List(Of String) = Launcher.Answering(DialogResult.OK, Sub() L.Invoke("StartProgram", "/no/such/tool", "", True, False))
            Assert.Equal({"/no/such/tool - " & Config.Message_StartProgramError}, Messages)

            Dim Before As TextWriter = Console.Out
            Console.SetOut(Output)
            ' With the last flag set, the target is not taken as a file; the number only has to
            ' appear on the console, so standard output is redirected around the call and restored
            ' before the check.
            L.Invoke("StartProgram", "5550123", "", True, True)
            Console.SetOut(Before)
            Assert.Contains("5550123", Output.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAnsweredYesEndsTheProgramEvenWithARepaintPending()
        ' Run as Main runs it; a repaint is queued while it closes, as other windows cause.
        Dim L As TestLauncher = Launcher.Start()
        Dim Repainted As Boolean = False
        ' Invalidates once while closing; the flag stops the handler from queuing a new repaint
        ' each time it runs.
        AddHandler L.Closing, Sub()
                                  If Repainted Then Exit Sub
                                  Repainted = True
                                  L.Invalidate()
                              End Sub
        Dim Messages As New List(Of String)
        Using Watchdog As New Timer, Go As New Timer
            Watchdog.Interval = 10000
            AddHandler Watchdog.Tick, Sub()
                                          Watchdog.Stop()
                                          ' Throwing from the tick fails the test instead of
                                          ' leaving Application.Run blocked.
                                          Throw New TimeoutException("The program still runs 10 s after Exit.")
                                      End Sub
            Go.Interval = 100
            AddHandler Go.Tick, Sub()
                                    Go.Stop()
                                    ' The first exit is answered No and must leave the form
                                    ' running; only the Yes answer closes it, and both prompts
                                    ' must show the same confirmation text.
                                    Messages.AddRange(Launcher.Answering(DialogResult.No, Sub() L.Invoke("miExit_Click", L, EventArgs.Empty)))
                                    Messages.AddRange(Launcher.Answering(DialogResult.Yes, Sub() L.Invoke("miExit_Click", L, EventArgs.Empty)))
                                End Sub
            Watchdog.Start()
            Go.Start()
            Application.Run(L)
        End Using
        Assert.Equal({Config.Message_CloseiFonz, Config.Message_CloseiFonz}, Messages)
        Assert.True(L.IsDisposed)
    End Sub

    <Fact>
    Public Sub StatusTickCountsTheBadgesFromTheDevice()
        Using L As TestLauncher = Launcher.Start()
            Launcher.SetState("PhoneMissedCalls", 3)
            Launcher.SetState("MessagingSmsUnread", 2)
            Launcher.SetState("MessagingTotalEmailUnread", 4)
            L.Tick()
            Assert.Equal(3, L.Field("NumCalls"))
            ' Messages count SMS plus e-mail: 2 + 4 = 6.
            Assert.Equal(6, L.Field("NumMess"))
            Assert.Equal(2, L.Field("NumSMS"))
        End Using
    End Sub

    <Fact>
    Public Sub StatusTickReloadsAfterTheSettingsProgramSaved()
        Using L As TestLauncher = Launcher.Start("NPages", "2")
            L.Press(Keys.Right)
            SetMyReg("NumIcoP", "3")
            SetMyReg("NameIco0", "Dialer", "BottomBar")
            L.Tick()
            ' Without the SettingsSaved flag, a tick ignores the registry: NumIcoP keeps its
            ' default of 4 and page 2 stays in view.
            Assert.Equal(4, Config.NumIcoP)
            Assert.Equal(2, L.Field("ViewPage"))

            SetMyReg("SettingsSaved", "True")
            L.Tick()
            ' A tick that sees the flag resets it to False, reloads and returns to page 1; with
            ' three icons per row, icons 0 and 2 share a row and icon 3 starts the next.
            Assert.Equal("False", GetMyReg("SettingsSaved"))
            Assert.Equal(3, Config.NumIcoP)
            Assert.Equal(1, L.Field("ViewPage"))
            Assert.Equal(L.Icons(0).Y, L.Icons(2).Y)
            Assert.True(L.Icons(3).Y > L.Icons(0).Y)
            Assert.Equal("Dialer", L.DockIcons(0).Name)
        End Using
    End Sub

End Class
