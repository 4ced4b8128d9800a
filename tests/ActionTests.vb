' What a match runs, seen from outside the monitor.
Public Class ActionTests
    Private Shared Function Running(ByVal pid As String) As Boolean
        Dim stat = "/proc/" & pid & "/stat"
        Return File.Exists(stat) AndAlso Not File.ReadAllText(stat).Split(" "c)(2) = "Z"
    End Function

    ' How many copies wrote their pid to log.
    Private Shared Function Launches(ByVal log As String) As Integer
        Return If(File.Exists(log), File.ReadAllLines(log).Length, 0)
    End Function

    ''' <summary>
    ''' The script logs its pid and then replaces itself with a sixty-second sleep. Each opened copy
    ''' therefore keeps its logged pid and stays alive until something ends it. The test expects
    ''' each new match to close the copy that the previous match opened.
    ''' </summary>
    <Fact>
    Public Sub OpenFileClosesTheCopyTheLastMatchOpened()
        Dim log = TempFile("opened.log")
        Dim script = TempFile("open.sh", "#!/bin/sh" & vbLf & "echo $$ >> '" & log & "'" & vbLf & "exec sleep 60" & vbLf)
        ' A copy that has already ended is opened again on the next match.
        Dim quickLog = log & ".quick"
        ' This script exits right after logging. A second launch shows that a copy which has
        ' already ended is simply opened again.
        Dim quick = TempFile("quick.sh", "#!/bin/sh" & vbLf & "echo $$ >> '" & quickLog & "'" & vbLf)
        Process.Start("chmod", "+x " & script & " " & quick).WaitForExit()
        Dim pids As String() = {}
        UI.Run(Sub()
                   Using server As New PageServer("sold out")
                       ' The action "0,0,script" leaves the first two action fields unset and
                       ' names a file to open. With stop flag 0 and a 1-second interval, both
                       ' monitors match again every second.
                       Dim m As New URLMonitor.URLMonitor(server.Url, 1, "3,2,sold out", "0,0," & script, 0)
                       Dim ended As New URLMonitor.URLMonitor(server.Url, 1, "3,2,sold out", "0,0," & quick, 0)
                       m.start()
                       ended.start()
                       Pump(Function() Launches(log) >= 2 AndAlso Launches(quickLog) >= 2)
                       m.pause()
                       ended.pause()
                       ' The pause comes first, and the wait lets any launch already in flight
                       ' finish logging before the pids are read.
                       Wait(0.5)
                       pids = File.ReadAllLines(log)
                   End Using
               End Sub)
        ' This runs after the UI thread has ended. Logged copies that are still sleeping are found
        ' and killed, so none outlives the test.
        Dim alive = pids.Where(AddressOf Running).ToArray()
        For Each pid In alive
            Process.GetProcessById(CInt(pid)).Kill()
        Next
        Assert.True(pids.Length >= 2)
        Assert.True(Launches(quickLog) >= 2)
        ' Only the last logged copy may still be running. Every earlier one must have been closed
        ' by the following match.
        Assert.Equal({pids.Last()}, alive)
    End Sub

    <Fact>
    Public Sub StopFlagEndsPollingAfterAMatchAndPauseEndsIt()
        UI.Run(Sub()
                   Using server As New PageServer("sold out")
                       ' The first field of each action is an alert text, so the Alerts tell the
                       ' two monitors apart. The path suffix keeps their hit counts separate. Only
                       ' "once" has stop flag 1.
                       Dim once As New URLMonitor.URLMonitor(server.Url & "once", 1, "3,2,sold out", "once,0,0", 1)
                       Dim again As New URLMonitor.URLMonitor(server.Url & "again", 1, "3,2,sold out", "again,0,0", 0)
                       once.start()
                       again.start()
                       Pump(Function() server.Hits("/again") >= 3)
                       Assert.Equal(1, server.Hits("/once"))
                       Assert.Equal(1, Alerts.Where(Function(a) a = "once").Count())
                       Assert.True(Alerts.Where(Function(a) a = "again").Count() >= 3)
                       again.pause()
                       ' The short wait absorbs a fetch that was in flight at the pause. With a
                       ' 1-second interval, 2.5 more seconds would add about two hits if the timer
                       ' were still running.
                       Wait(0.3)
                       Dim seen = server.Hits("/again")
                       Wait(2.5)
                       Assert.Equal(seen, server.Hits("/again"))
                   End Using
               End Sub)
    End Sub
End Class
