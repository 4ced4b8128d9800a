''' <summary>
''' Polls one web address on a Windows Forms timer and raises the configured alerts when the
''' downloaded page meets a rule. The constructor stores the address, interval, rule string and
''' comma-separated action list, and wires the tick handler; start and pause control the timer. Each
''' tick downloads the page, parses the rules and calls found once for each rule that matches. found
''' shows a message, loops a sound and relaunches a program, as the actions direct. The fields
''' alerting, stoptime and procid carry state between ticks and between matches.
''' </summary>
Public Class URLMonitor
    Private url As String = ""
    Private options As String = ""
    ''' <summary>
    ''' Message text, sound file and file to launch, in that order; found reads indexes 0 to 2, and
    ''' "0" or an empty entry turns that action off.
    ''' </summary>
    Private actions() As String = {}
    Private timer1 As New System.Windows.Forms.Timer
    ''' <summary>
    ''' When 1, the first match stops the timer; other values leave it running.
    ''' </summary>
    Private stoptime As Integer = -1
    ''' <summary>
    ''' Id of the process that found launched last, or -1 before any launch; found kills that
    ''' process before starting the next copy.
    ''' </summary>
    Private procid As Integer = -1
    Private alerting As Boolean = False

    Public Sub New(ByVal monitorurl As String, ByVal refreshint As Integer, _
                    ByVal monitoroptions As String, _
                    ByVal actiondata As String, Optional ByVal stopthetime As Integer = 0)
        url = monitorurl
        ' refreshint is in seconds, so 30 gives 30000 ms; a Windows Forms timer rejects an
        ' interval below 1, so refreshint must be at least 1.
        timer1.Interval = refreshint * 1000
        options = monitoroptions
        ' actiondata needs at least three comma-separated fields, such as "Changed,alarm.wav,0",
        ' because found indexes up to 2; a message with a comma in it would shift the later
        ' fields.
        actions = actiondata.Split(",")
        stoptime = stopthetime
        ' The timer is only created and hooked up here; nothing is checked until start is called.
        AddHandler timer1.Tick, AddressOf timer1_tick
    End Sub

    Public Function showvars(ByVal index As Integer)
        ' The interval is reported in milliseconds, and options(index) takes the single character
        ' at that index of the rule string.
        Return url & "," & timer1.Interval & "," & options(index) & "," & actions(0) & "," & actions(1) & "," & actions(2)
    End Function

    Public Function start()
        timer1.Start()
    End Function

    Public Function pause()
        ' Stopping keeps every setting, so start resumes with the same rules and the same tracked
        ' process.
        timer1.Stop()
    End Function

    ''' <summary>
    ''' Starts the file through ProcessStartInfo and returns the new process id; any failure is
    ''' swallowed, and the function then returns 0, the Integer default.
    ''' </summary>
    Public Function openfile(ByVal file As String, ByVal windowstyle As ProcessWindowStyle) As Integer

        Try
            Dim prc As New Process
            Dim si As New ProcessStartInfo
            si.FileName = file
            si.WindowStyle = windowstyle
            prc.StartInfo = si
            prc.Start()
            Return prc.Id
        Catch ex As Exception

        End Try
    End Function

    Private Function found()
        ' This stops later ticks only; the tick that called found still runs its remaining rules,
        ' so several matches in one multi-rule tick can each trigger the actions.
        If stoptime = 1 Then
            timer1.Stop()
        End If

        If Not actions(0) = "0" And Not actions(0) = "" Then
            ' The timer keeps ticking while the box is open, so timer1_tick skips its checks until
            ' the box closes.
            alerting = True
            ' MsgBox is modal, so the sound and launch actions wait until the user closes it.
            MsgBox(actions(0))
            alerting = False
        End If

        If Not actions(1) = "0" And Not actions(1) = "" Then
            ' BackgroundLoop repeats the sound until stopped, and this is the class's only call to
            ' Stop, so the alarm keeps looping after a match until the next match restarts it.
            My.Computer.Audio.Stop()
            My.Computer.Audio.Play(actions(1), AudioPlayMode.BackgroundLoop)
        End If

        If Not actions(2) = "0" And Not actions(2) = "" Then
            Try
                ' Keeps at most one launched copy. The copy started by the previous match is
                ' killed, if it still runs, before a new one starts.
                If procid = -1 Then
                    procid = openfile(actions(2), ProcessWindowStyle.Normal)
                Else
                    Try
                        ' GetProcessById throws when the process has already exited, and Kill can
                        ' throw as well; either error is ignored so the relaunch still happens.
                        Process.GetProcessById(procid).Kill()
                    Catch ex As Exception
                    End Try
                    procid = openfile(actions(2), ProcessWindowStyle.Normal)
                End If
            Catch ex As Exception
            End Try
        End If
    End Function

    Private Function geturl(ByVal fromtext As String, ByVal partialurltoget As String) As String
        Dim urlresult As String = ""
        Try
            ' If the text is missing, urlstartpos is -1, Substring throws and the result is
            ' empty.
            Dim urlstartpos As Integer = fromtext.IndexOf(partialurltoget)
            ' Every delimiter position is measured from urlstartpos, so the winning position can
            ' be passed straight to Substring as a length.
            Dim doublequotepos As Integer = fromtext.Substring(urlstartpos).IndexOf(ControlChars.Quote)
            Dim singlequotepos As Integer = fromtext.Substring(urlstartpos).IndexOf("'")
            Dim spacepos As Integer = fromtext.Substring(urlstartpos).IndexOf(" ")
            Dim ltpos As Integer = fromtext.Substring(urlstartpos).IndexOf("<")
            Dim gtpos As Integer = fromtext.Substring(urlstartpos).IndexOf(">")

            ' A missing delimiter is set to Length + 1 so it loses every comparison below. If all
            ' are missing, it stays that large, Substring throws and the result is empty.
            If (doublequotepos = -1) Then
                doublequotepos = fromtext.Length + 1
            End If

            If (singlequotepos = -1) Then
                singlequotepos = fromtext.Length + 1
            End If

            If (spacepos = -1) Then
                spacepos = fromtext.Length + 1
            End If

            If (ltpos = -1) Then
                ltpos = fromtext.Length + 1
            End If

            If (gtpos = -1) Then
                gtpos = fromtext.Length + 1
            End If

            ' Only a strictly smallest position wins, and every branch leaves the chosen end in
            ' doublequotepos, which the Substring below uses as the length.
            If (doublequotepos <> -1) AndAlso (doublequotepos < singlequotepos) AndAlso (doublequotepos < spacepos) AndAlso (doublequotepos < ltpos) AndAlso (doublequotepos < gtpos) Then
                doublequotepos = fromtext.Substring(urlstartpos).IndexOf(ControlChars.Quote)
            ElseIf (singlequotepos <> -1) AndAlso (singlequotepos < doublequotepos) AndAlso (singlequotepos < spacepos) AndAlso (singlequotepos < ltpos) AndAlso (singlequotepos < gtpos) Then
                doublequotepos = singlequotepos
            ElseIf (spacepos <> -1) AndAlso (spacepos < doublequotepos) AndAlso (spacepos < singlequotepos) AndAlso (spacepos < ltpos) AndAlso (spacepos < gtpos) Then
                doublequotepos = spacepos
            ElseIf (ltpos <> -1) AndAlso (ltpos < doublequotepos) AndAlso (ltpos < singlequotepos) AndAlso (ltpos < spacepos) AndAlso (ltpos < gtpos) Then
                doublequotepos = ltpos
            ElseIf (gtpos <> -1) AndAlso (gtpos < doublequotepos) AndAlso (gtpos < singlequotepos) AndAlso (gtpos < spacepos) AndAlso (gtpos < ltpos) Then
                doublequotepos = gtpos
            End If

            ' "&amp;" is replaced before "&amp", so the second call only catches entities written
            ' without the semicolon and leaves no stray ";".
            urlresult = fromtext.Substring(urlstartpos, doublequotepos).Replace("&amp;", "&").Replace("&amp", "&")
        Catch ex As Exception
            urlresult = ""
        End Try
        Return urlresult
    End Function

    Private Sub timer1_tick(ByVal sender As Object, ByVal e As EventArgs)
        If alerting Then
            Exit Sub
        End If
        Dim response As System.Net.HttpWebResponse = Nothing
        Dim dataStream As System.IO.Stream = Nothing
        ' The body is decoded as UTF-8; the charset in the response headers is not consulted.
        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
        Dim reader As System.IO.StreamReader = Nothing

        Dim responseStr As String = ""
        ' A URL that is not valid, an error status or a network that is down skips this check,
        ' and the next tick tries again.
        Try
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(url)
            response = request.GetResponse()
            dataStream = response.GetResponseStream()
            reader = New System.IO.StreamReader(dataStream, encode)
            responseStr = reader.ReadToEnd()
        Catch ex As Exception
            ' Exit Sub still runs the Finally block, so any objects already opened are closed
            ' before leaving.
            Exit Sub
        Finally
            If response IsNot Nothing Then response.Close()
            If dataStream IsNot Nothing Then dataStream.Close()
            If reader IsNot Nothing Then reader.Close()
        End Try

        Dim multi As Integer = -1

        Dim simpleoptions() As String = {}
        Dim multioptions() As String = {}

        ' Any "|" switches to multi-rule mode, so a single rule's text can never contain "|".
        If options.Contains("|") Then
            multi = 1
            multioptions = options.Split("|")
        Else
            multi = 0
            ' A rule is mode,source,text. Mode 1 means equals, 2 not equals, 3 contains, 4 does
            ' not contain, and 5 means the extracted token contains the text. Source 1 means the
            ' text is a file path whose contents are compared, and 2 means the text is used as
            ' written. Example: "3,2,Sold out" calls found when the page contains Sold out.
            simpleoptions = options.Split(",")
        End If

        If (multi = 0) Then

            ' Only fields 0 to 2 are read, so literal text is cut at its first comma; a mode
            ' outside 1 to 5, or a source other than 1 or 2, matches nothing.
            If (simpleoptions(0) = "1" And simpleoptions(1) = "1") Then

                ' The file is reread on every tick, so edits to it take effect at the next check;
                ' file errors are not caught here.
                If (responseStr = System.IO.File.ReadAllText(simpleoptions(2))) Then
                    found()
                End If

            ElseIf (simpleoptions(0) = "2" And simpleoptions(1) = "1") Then

                If (Not responseStr = System.IO.File.ReadAllText(simpleoptions(2))) Then
                    found()
                End If

            ElseIf (simpleoptions(0) = "3" And simpleoptions(1) = "1") Then

                If (responseStr.Contains(System.IO.File.ReadAllText(simpleoptions(2)))) Then
                    found()
                End If

            ElseIf (simpleoptions(0) = "4" And simpleoptions(1) = "1") Then

                If (Not responseStr.Contains(System.IO.File.ReadAllText(simpleoptions(2)))) Then
                    found()
                End If

            ElseIf (simpleoptions(0) = "5" And simpleoptions(1) = "1") Then

                ' Mode 5 matches when the text appears and a delimiter follows it; if the text
                ' itself holds a space, quote or angle bracket, the cut stops inside it and
                ' Contains fails.
                If (geturl(responseStr, System.IO.File.ReadAllText(simpleoptions(2))).Contains(System.IO.File.ReadAllText(simpleoptions(2)))) Then
                    found()
                End If

            End If

            ' This chain is separate from the file chain above, but field 1 holds only one value,
            ' so at most one of the two chains calls found.
            If (simpleoptions(0) = "1" And simpleoptions(1) = "2") Then

                If (responseStr = simpleoptions(2)) Then
                    found()
                End If

            ElseIf (simpleoptions(0) = "2" And simpleoptions(1) = "2") Then

                If (Not responseStr = simpleoptions(2)) Then
                    found()
                End If

            ElseIf (simpleoptions(0) = "3" And simpleoptions(1) = "2") Then

                If (responseStr.Contains(simpleoptions(2))) Then
                    found()
                End If

            ElseIf (simpleoptions(0) = "4" And simpleoptions(1) = "2") Then

                If (Not responseStr.Contains(simpleoptions(2))) Then
                    found()
                End If

            ElseIf (simpleoptions(0) = "5" And simpleoptions(1) = "2") Then

                If (geturl(responseStr, simpleoptions(2)).Contains(simpleoptions(2))) Then
                    found()
                End If

            End If
        ElseIf (multi = 1) Then

            Dim q As Integer
            ' Each rule is tested on its own, so found can run once for every matching rule in a
            ' single tick, showing one message box after another.
            For q = 0 To multioptions.Length - 1
                ' Each rule has the same mode,source,text layout as single-rule mode, and the rule
                ' is split again for every field read.
                If (multioptions(q).Split(",")(0) = "1" And multioptions(q).Split(",")(1) = "1") Then

                    If (responseStr = System.IO.File.ReadAllText(multioptions(q).Split(",")(2))) Then
                        found()
                    End If

                ElseIf (multioptions(q).Split(",")(0) = "2" And multioptions(q).Split(",")(1) = "1") Then

                    If (Not responseStr = System.IO.File.ReadAllText(multioptions(q).Split(",")(2))) Then
                        found()
                    End If

                ElseIf (multioptions(q).Split(",")(0) = "3" And multioptions(q).Split(",")(1) = "1") Then

                    If (responseStr.Contains(System.IO.File.ReadAllText(multioptions(q).Split(",")(2)))) Then
                        found()
                    End If

                ElseIf (multioptions(q).Split(",")(0) = "4" And multioptions(q).Split(",")(1) = "1") Then

                    If (Not responseStr.Contains(System.IO.File.ReadAllText(multioptions(q).Split(",")(2)))) Then
                        found()
                    End If

                ElseIf (multioptions(q).Split(",")(0) = "5" And multioptions(q).Split(",")(1) = "1") Then

                    If (geturl(responseStr, System.IO.File.ReadAllText(multioptions(q).Split(",")(2))).Contains(System.IO.File.ReadAllText(multioptions(q).Split(",")(2)))) Then
                        found()
                    End If

                End If

                If (multioptions(q).Split(",")(0) = "1" And multioptions(q).Split(",")(1) = "2") Then

                    If (responseStr = multioptions(q).Split(",")(2)) Then
                        found()
                    End If

                ElseIf (multioptions(q).Split(",")(0) = "2" And multioptions(q).Split(",")(1) = "2") Then

                    If (Not responseStr = multioptions(q).Split(",")(2)) Then
                        found()
                    End If

                ElseIf (multioptions(q).Split(",")(0) = "3" And multioptions(q).Split(",")(1) = "2") Then

                    If (responseStr.Contains(multioptions(q).Split(",")(2))) Then
                        found()
                    End If

                ElseIf (multioptions(q).Split(",")(0) = "4" And multioptions(q).Split(",")(1) = "2") Then

                    If (Not responseStr.Contains(multioptions(q).Split(",")(2))) Then
                        found()
                    End If

                ElseIf (multioptions(q).Split(",")(0) = "5" And multioptions(q).Split(",")(1) = "2") Then

                    If (geturl(responseStr, multioptions(q).Split(",")(2)).Contains(multioptions(q).Split(",")(2))) Then
                        found()
                    End If

                End If
            Next q

        End If

    End Sub

End Class
