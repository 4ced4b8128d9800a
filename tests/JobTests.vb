' One test a job of ../shared/JOBS.md, through the program's own forms.
Imports URL_Monitor

Public Class JobTests
    <Fact>
    Public Sub StartMakesForm1TheMainFormAndRunsAutomon()
        ' OnCreateMainForm and MainForm are non-public members of WindowsFormsApplicationBase, so
        ' they are reached by reflection. This checks that the generated application object picks
        ' Form1 as its main form without running the message loop.
        Dim app As New URL_Monitor.My.MyApplication()
        Dim framework = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase)
        Const Hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        framework.GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        Dim mainForm = framework.GetProperty("MainForm", Hidden).GetValue(app)
        Assert.IsType(Of Form1)(mainForm)
        DirectCast(mainForm, Form).Dispose()

        ' automon.txt is written beside the program's executable. Each line uses the saved-list
        ' record format with stop flag 0. A real process is then started under Mono, and the test
        ' passes once both URLs have been fetched with no user action, which shows that the file
        ' is loaded and started at launch.
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Dim automon = Path.Combine(folder, "automon.txt")
        Using server As New PageServer("sold out")
            File.WriteAllText(automon, server.Url & "a,1,3,2,sold out,0,0,0,0" & vbCrLf & server.Url & "b,1,3,2,sold out,0,0,0,0")
            Dim start As New ProcessStartInfo("mono", """" & Path.Combine(folder, "URL_Monitor.exe") & """") With {.UseShellExecute = False}
            ' MONO_IOMAP is set to "all" to control how Mono maps file paths when the program
            ' reads its files.
            start.EnvironmentVariables("MONO_IOMAP") = "all"
            Dim program = Process.Start(start)
            Try
                ' Up to 30 seconds are allowed, since this covers the startup of a separate
                ' process.
                Assert.True(Pump(Function() server.Hits("/a") > 0 AndAlso server.Hits("/b") > 0, 30))
            Finally
                ' The kill and delete sit in Finally, so a failed assertion neither leaves the
                ' program polling nor leaves automon.txt to start monitors in later runs.
                program.Kill()
                File.Delete(automon)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NextAddsTheMonitorToTheListAndClearsTheForm()
        UI.Run(Sub()
                   Dim f = Main()
                   ' The list entry shows the index, the quoted URL, the interval in seconds, the
                   ' Option data, the three action fields and the stop flag. Next must also clear
                   ' the URL box and untick the condition, its text button and the action.
                   AddMonitor(f, "http://127.0.0.1:1/page.html")
                   Assert.Equal("0 | Check: ""http://127.0.0.1:1/page.html"" every: 1 seconds | Option data: 3,2,sold out | Action data: Found it,0,0 | Stop the timer? 0", Listed()(0))
                   Assert.Equal("", f.TextBox1.Text)
                   Assert.False(f.CheckBox3.Checked OrElse f.Text3.Checked OrElse f.Action1.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub MonitorSelectedAndMonitorAllStartTheTimers()
        UI.Run(Sub()
                   Using server As New PageServer("sold out")
                       Dim f = Main()
                       ' Monitor all on an empty list alerts instead of starting anything. This
                       ' test expects that alert to stay the only one apart from "Found it".
                       List().Button2.PerformClick()
                       Assert.Equal({"No URL monitors found."}, Alerts)
                       AddMonitor(f, server.Url & "a")
                       AddMonitor(f, server.Url & "b")
                       ' A page that cannot be reached and a URL that is not valid are skipped.
                       AddMonitor(f, "http://127.0.0.1:1/down")
                       AddMonitor(f, "127.0.0.1:1/typo")
                       ' Index 1 is the "/b" monitor, so Monitor Selected must leave "/a"
                       ' unfetched until Monitor All is pressed.
                       List().ListBox1.SelectedIndex = 1
                       List().Button1.PerformClick()
                       Assert.True(Pump(Function() Alerts.Contains("Found it")))
                       Assert.Equal(0, server.Hits("/a"))
                       List().Button2.PerformClick()
                       Assert.True(Pump(Function() server.Hits("/a") >= 2))
                       ' The unreachable page and the URL with no scheme are started by Monitor
                       ' All but must raise no alert of their own.
                       Assert.Equal({"No URL monitors found."}, Alerts.Distinct().Where(Function(a) a <> "Found it"))
                       ' The timers are stopped before the server is disposed, so no fetch runs
                       ' against a closed listener.
                       f.stopmon()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub StopSelectedAndStopAllPauseTheTimers()
        UI.Run(Sub()
                   Using server As New PageServer("sold out")
                       Dim f = Main()
                       AddMonitor(f, server.Url & "a")
                       AddMonitor(f, server.Url & "b")
                       List().Button2.PerformClick()
                       Pump(Function() server.Hits("/a") > 0 AndAlso server.Hits("/b") > 0)
                       ' Button6 stops only the selected "/a" monitor, and "/b" must keep being
                       ' fetched. Button5 then stops the rest. Each check waits 0.3 seconds for a
                       ' fetch in flight and then 2.5 seconds, which is over two intervals.
                       List().ListBox1.SelectedIndex = 0
                       List().Button6.PerformClick()
                       Wait(0.3)
                       Dim a = server.Hits("/a"), b = server.Hits("/b")
                       Wait(2.5)
                       Assert.Equal(a, server.Hits("/a"))
                       Assert.True(server.Hits("/b") > b)
                       List().Button5.PerformClick()
                       Wait(0.3)
                       b = server.Hits("/b")
                       Wait(2.5)
                       Assert.Equal(b, server.Hits("/b"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveListWritesOneRecordAMonitor()
        ' The first save writes to the answered path. The second one is cancelled by the Nothing
        ' answer, and the file must keep the first save's content. Each record reads: URL,
        ' interval, rules, alert, two file fields, stop flag.
        Dim saved = TempFile("list.txt")
        UI.Run(Sub()
                   Dim f = Main()
                   AddMonitor(f, "http://127.0.0.1:1/a")
                   AddMonitor(f, "http://127.0.0.1:1/b", True)
                   Answers.Enqueue(saved)
                   List().Button3.PerformClick()
                   Answers.Enqueue(Nothing)
                   List().Button3.PerformClick()
               End Sub)
        Assert.Equal({"http://127.0.0.1:1/a,1,3,2,sold out,Found it,0,0,0", "http://127.0.0.1:1/b,1,3,2,sold out,Found it,0,0,1"}, File.ReadAllLines(saved))
    End Sub

    <Fact>
    Public Sub LoadListOnEitherWindowReplacesTheMonitors()
        UI.Run(Sub()
                   Using server As New PageServer("sold out")
                       Dim f = Main()
                       ' Button4 on the list window and Button2 on the main window both load a
                       ' file, and each load replaces the whole list. After the second load,
                       ' Monitor All must fetch only "/c".
                       Answers.Enqueue(TempFile("two.txt", server.Url & "a,1,3,2,sold out,A,0,0,0" & vbCrLf & server.Url & "b,1,3,2,sold out,B,0,0,0"))
                       List().Button4.PerformClick()
                       Assert.Equal(2, Listed().Length)
                       Dim one = TempFile("one.txt", server.Url & "c,1,3,2,sold out,C,0,0,1")
                       Answers.Enqueue(one)
                       f.Button2.PerformClick()
                       Assert.Equal({"0 | Check: """ & server.Url & "c"" every: 1 seconds | Option data: 3,2,sold out | Action data: C,0,0 | Stop the timer? 1"}, Listed())
                       List().Button2.PerformClick()
                       Assert.True(Pump(Function() Alerts.Contains("C")))
                       Assert.Equal(0, server.Hits("/a") + server.Hits("/b"))
                       ' Cancel loads nothing, on either window.
                       File.WriteAllText(one, server.Url & "d,1,3,2,sold out,D,0,0,1")
                       Answers.Enqueue(Nothing)
                       List().Button4.PerformClick()
                       Answers.Enqueue(Nothing)
                       f.Button2.PerformClick()
                       Assert.Contains(server.Url & "c", Listed()(0))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowHideTogglesTheListWhichFollowsTheMainWindow()
        UI.Run(Sub()
                   Dim f = Main()
                   Assert.True(List().Visible)
                   f.Button1.PerformClick()
                   Assert.False(List().Visible)
                   f.Button1.PerformClick()
                   Assert.True(List().Visible)
                   f.Left = 40
                   f.Top = 60
                   Assert.Equal(f.Left + f.Width + 10, List().Left)
                   Assert.Equal(60, List().Top)
               End Sub)
    End Sub

    <Fact>
    Public Sub MinimizeHidesBothWindowsAndTheTrayBringsThemBack()
        UI.Run(Sub()
                   Dim f = Main()
                   f.MinimizeToTaskbarToolStripMenuItem.PerformClick()
                   Assert.False(f.Visible OrElse List().Visible)
                   Assert.True(f.MinimizeToTaskbarToolStripMenuItem1.Checked)
                   f.MinimizeToTaskbarToolStripMenuItem1.PerformClick()
                   Assert.True(f.Visible AndAlso List().Visible)
                   f.Button1.PerformClick()
                   f.MinimizeToTaskbarToolStripMenuItem1.PerformClick()
                   f.MinimizeToTaskbarToolStripMenuItem.PerformClick()
                   Assert.True(f.Visible AndAlso Not List().Visible)
                   Dim trayReleased = False
                   AddHandler f.NotifyIcon1.Disposed, Sub() trayReleased = True
                   f.ExitToolStripMenuItem1.PerformClick()
                   Assert.True(f.IsDisposed OrElse Not f.Visible)
                   Assert.True(trayReleased)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAboutBox()
        UI.Run(Sub()
                   Main().AboutToolStripMenuItem.PerformClick()
                   ' The answerer records each closed modal window once, by its message text or
                   ' else its type name, so the About box counts as exactly one alert.
                   Assert.Equal(1, Alerts.Count)
               End Sub)
    End Sub
End Class
