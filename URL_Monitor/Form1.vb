' Drives a window for building URL monitors. The user enters a URL and an interval, ticks
' condition boxes with a file or typed text for each, and ticks actions; Button3 then turns these
' into a URLMonitor, a line in Form2's list box and a comma-separated record in monitorlist.
' Conditions build up in finalentry as "N,source,text" parts joined by "|", actions come from the
' Tags of Action1 to Action3, and stoptime comes from Action4. loadlist rebuilds the monitors, the
' list box and monitorlist from a file in the record layout that savelist writes, and Form1_Load
' does this for automon.txt and starts every monitor. clearmode marks resets made by code, so the
' CheckedChanged handlers skip their undo work.
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Name of the condition CheckBox being filled in, such as "CheckBox3". entry reads it, and it
    ''' is set to "" when that box is unticked by hand.
    ''' </summary>
    Dim mode As String = ""
    Dim sourcename As String = ""
    ''' <summary>
    ''' Comma list of the condition numbers already passed through entry. It starts as "", so after
    ''' conditions 1 and 3 it reads ",1,3".
    ''' </summary>
    Dim prevmode As String = ""
    ''' <summary>
    ''' Conditions for the monitor being built, as "N,source,text" parts joined by "|". Button3
    ''' empties it after it creates a monitor.
    ''' </summary>
    Dim finalentry As String = ""
    ''' <summary>
    ''' 1 when Action4 is ticked, else 0. It becomes the last field of each record.
    ''' </summary>
    Dim stoptime As Integer = 0
    Dim monitors() As URLMonitor.URLMonitor
    ''' <summary>
    ''' Count of monitors and the index of the next one. -1 means none has been created or loaded
    ''' yet.
    ''' </summary>
    Dim current As Integer = -1
    ''' <summary>
    ''' Set to 1 only while clearoptions changes a control, so the CheckedChanged handlers can tell
    ''' a code reset from a user click.
    ''' </summary>
    Dim clearmode As Integer = -1
    ''' <summary>
    ''' One record string per monitor, "url,interval,options,actions,stop", kept in the same order
    ''' as monitors and the list box lines.
    ''' </summary>
    Dim monitorlist As New ArrayList
    ''' <summary>
    ''' Whether Form2 was showing when the window was sent to the tray: 1 showing, 0 hidden, -1
    ''' before the first minimize.
    ''' </summary>
    Dim form2vis As Integer = -1

    ''' <summary>
    ''' Returns the chosen path, or the dialog's FileName unchanged when it is cancelled.
    ''' </summary>
    Function fileentry()
        Dim openfile As New OpenFileDialog
        openfile.ShowDialog()
        Return openfile.FileName
    End Function

    ''' <summary>
    ''' With -1 it starts monitors 0 to current-1. Any other number is used as the index shown at
    ''' the front of each Form2 list line. When current is 0 the loop runs no times and no message
    ''' is shown.
    ''' </summary>
    Function urlstart(Optional ByVal number As Integer = -1)
        If number = -1 Then
            If Not current = -1 Then
                Dim i As Integer
                For i = 0 To current - 1
                    monitors(i).start()
                Next
            Else
                MsgBox("No URL monitors found.")
            End If
        Else
            monitors(number).start()
        End If
    End Function

    ''' <summary>
    ''' Each CR-separated line of the file is "url,interval,options,a1,a2,a3,stop". A file that is
    ''' missing or empty leaves every piece of state as it was.
    ''' </summary>
    Function loadlist(ByVal tofile As String)
        If File.Exists(tofile) Then
            If Not File.ReadAllText(tofile) = "" Then
                Form2.ListBox1.Items.Clear()
                monitorlist.Clear()
                current = 0
                Dim filetext As String = File.ReadAllText(tofile)
                ' savelist separates records with CRLF, so every piece after the first begins with
                ' the LF, which is trimmed below.
                Dim splitfile() As String = filetext.Split(ControlChars.Cr)
                Dim i As Integer = 0
                Form2.Show()
                ' One slot per record. current restarts at 0, so a load replaces the monitor array,
                ' the list box and the records that savelist writes rather than adding to them.
                ReDim monitors(splitfile.Length - 1)
                While i < splitfile.Length
                    Dim entry As String = splitfile(i)
                    entry = entry.TrimStart(ControlChars.Cr)
                    entry = entry.TrimStart(ControlChars.Lf)
                    Dim breakup() As String = entry.Split(",")
                    Dim optiontext As String
                    Dim actiontext As String
                    Dim x As Integer
                    ' Several conditions appear as "1,2,foo|3,1,bar". Split on commas, the "|"
                    ' falls inside a field: "foo|3". Example: "U,30,1,2,foo|3,1,bar,msg,0,0,1"
                    ' gives fields 2 to 6 as "1","2","foo|3","1","bar", so the first part is
                    ' "1,2,foo", the loop adds "|3,1,bar" and optiontext becomes
                    ' "1,2,foo|3,1,bar".
                    If breakup(4).Contains("|") Then
                        optiontext = breakup(2) & "," & breakup(3) & "," & breakup(4).Substring(0, breakup(4).IndexOf("|"))
                        For x = 0 To breakup.Length - 1
                            If breakup(x).Contains("|") Then
                                optiontext = optiontext & breakup(x).Substring(breakup(x).IndexOf("|")) & "," & breakup(x + 1)
                                If breakup(x + 2).Contains("|") Then
                                    optiontext = optiontext & "," & breakup(x + 2).Substring(0, breakup(x + 2).IndexOf("|"))
                                Else
                                    optiontext = optiontext & "," & breakup(x + 2)
                                End If
                            End If
                        Next
                    Else
                        optiontext = breakup(2) & "," & breakup(3) & "," & breakup(4)
                    End If
                    ' The options can hold any number of fields, so the three actions and the stop
                    ' flag are counted back from the end. In the example above they are "msg,0,0"
                    ' and 1.
                    actiontext = breakup(breakup.Length - 4) & "," & breakup(breakup.Length - 3) & "," & breakup(breakup.Length - 2)
                    monitors(current) = New URLMonitor.URLMonitor(breakup(0), CInt(breakup(1)), optiontext, actiontext, CInt(breakup(breakup.Length - 1)))
                    Form2.ListBox1.Items.Add(current & " | Check: """ & breakup(0) & """ every: " & breakup(1) & " seconds | Option data: " & optiontext & " | Action data: " & actiontext & " | Stop the timer? " & breakup(breakup.Length - 1))
                    monitorlist.Add(breakup(0) & "," & breakup(1) & "," & optiontext & "," & actiontext & "," & breakup(breakup.Length - 1))
                    current = current + 1
                    i = i + 1
                End While
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the records in monitorlist one per line, joined by CRLF. An existing file that is not
    ''' empty is added to, not replaced: each record is appended after a CRLF.
    ''' </summary>
    Function savelist(ByVal tofile As String)
        Dim append As Integer = 0
        Dim i As Integer
        For i = 0 To monitorlist.Count - 1
            If append = 0 Then
                If File.Exists(tofile) Then
                    If File.ReadAllText(tofile) = "" Then
                        File.WriteAllText(tofile, monitorlist.Item(i))
                        append = 1
                    Else
                        File.AppendAllText(tofile, ControlChars.CrLf & monitorlist.Item(i))
                        append = 1
                    End If
                Else
                    File.WriteAllText(tofile, monitorlist.Item(i))
                    append = 1
                End If
            ElseIf append = 1 Then
                If File.ReadAllText(tofile) = "" Then
                    File.WriteAllText(tofile, monitorlist.Item(i))
                Else
                    File.AppendAllText(tofile, ControlChars.CrLf & monitorlist.Item(i))
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' With a non-empty mode the label reads "IF page context " plus that text in lower case.
    ''' Otherwise alternatetext is used, and if both are empty the label keeps its last text. A
    ''' cancelled dialog returns "".
    ''' </summary>
    Function textentry(Optional ByVal mode As String = "", Optional ByVal alternatetext As String = "")
        If Not mode = "" Then
            Dialog1.Label1.Text = "IF page context " & mode.ToLower
        ElseIf Not alternatetext = "" Then
            Dialog1.Label1.Text = alternatetext
        End If

        Dialog1.ShowDialog()
        Dim returnstr As String = ""
        If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
            returnstr = Dialog1.TextBox1.Text
        End If
        ' Dialog1 is reused, so the box is emptied for the next prompt.
        Dialog1.TextBox1.Text = ""
        Return returnstr
    End Function

    ''' <summary>
    ''' Builds "N,source,text,flag" for the condition named in mode. N is the CheckBox number,
    ''' and source is 1 for a file path or 2 for typed text. Returns "" when nothing was chosen or
    ''' the condition box is no longer checked.
    ''' </summary>
    Function entry(ByVal source As Integer) As String
        Dim returnstr As String = ""
        Dim textout As String = ""
        Dim modewrite As String = mode.Replace("CheckBox", "")

        If mode.Contains("CheckBox") Then
            If source = 1 Then
                textout = fileentry()
            ElseIf source = 2 Then
                textout = textentry(Me.Controls.Find(mode, True)(0).Text)
            End If
        End If
        Dim conditionbox As CheckBox = Me.Controls.Find("Checkbox" & sourcename.Replace("File", "").Replace("Text", ""), True)(0)
        ' Nothing is built if the prompt was cancelled or the condition box was unticked in the
        ' meantime. The flag is 1 when this condition number has been entered before, and 0 the
        ' first time, which also adds the number to prevmode.
        If Not textout = "" And conditionbox.Checked Then
            Dim writetext As String = modewrite & "," & source & "," & textout
            Dim issame As Integer = 0
            Dim splitprevmode() As String = prevmode.Split(",")
            Dim i As Integer
            For i = 0 To splitprevmode.Length - 1
                If splitprevmode(i) = modewrite Then
                    issame = 1
                End If
            Next
            If issame = 1 Then
                writetext = writetext & "," & 1
            Else
                writetext = writetext & "," & 0
                prevmode = prevmode & "," & modewrite
            End If
            returnstr = writetext
        End If
        Return returnstr
    End Function

    ''' <summary>
    ''' Strips the trailing flag from entry's result and adds the rest to finalentry. For example,
    ''' "3,2,foo,0" joined to "1,1,path" gives "1,1,path|3,2,foo". An empty options leaves
    ''' finalentry as it was.
    ''' </summary>
    Function storeoption(ByVal rb As Integer, ByVal options As String)
        If Not options = "" Then
            Dim finalstr As String = options.Substring(0, options.LastIndexOf(","))
            If finalentry = "" Then
                finalentry = finalstr
            Else
                finalentry = finalentry & "|" & finalstr
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the three action fields in Action1 to Action3 order. Each is the box's Tag, such as
    ''' a message or a file path, or "0" when the box is not ticked.
    ''' </summary>
    Function getactions() As String
        Dim finalactions As String = ""
        Dim touse As String = ""
        Dim i As Integer
        For i = 0 To Me.Controls.Count - 1
            ' Action4 is the stop flag, kept in stoptime, so it gives no action field.
            If Me.Controls(i).Name.Contains("Action") And Not Me.Controls(i).Name = "Action4" Then
                If touse = "" Then
                    touse = Me.Controls(i).Name
                Else
                    touse = touse & "," & Me.Controls(i).Name
                End If
            End If
        Next
        Dim breakup() As String = touse.Split(",")
        ' Me.Controls lists the boxes in the designer's Add order, Action3 first. Reversing gives
        ' Action1 to Action3, the order the record is read back in.
        Array.Reverse(breakup)
        For i = 0 To breakup.Length - 1
            Dim actionbox As CheckBox = Me.Controls.Find(breakup(i), True)(0)
            ' Each box contributes its Tag or "0", so the result always has three fields, even
            ' when a cancelled prompt leaves a Tag empty.
            If actionbox.Checked Then
                If i = 0 Then
                    finalactions = actionbox.Tag
                Else
                    finalactions = finalactions & "," & actionbox.Tag
                End If
            Else
                If i = 0 Then
                    finalactions = "0"
                Else
                    finalactions = finalactions & ",0"
                End If
            End If
        Next
        Return finalactions
    End Function

    ''' <summary>
    ''' Unticks the ten File and Text source buttons and empties their Tags, after clearoptions has
    ''' reset them through their names.
    ''' </summary>
    Function tempclear()
        Text1.Checked = False
        Text2.Checked = False
        Text3.Checked = False
        Text4.Checked = False
        Text5.Checked = False
        File1.Checked = False
        File2.Checked = False
        File3.Checked = False
        File4.Checked = False
        File5.Checked = False
        Text1.Tag = ""
        Text2.Tag = ""
        Text3.Tag = ""
        Text4.Tag = ""
        Text5.Tag = ""
        File1.Tag = ""
        File2.Tag = ""
        File3.Tag = ""
        File4.Tag = ""
        File5.Tag = ""
    End Function

    ''' <summary>
    ''' Resets every control whose name contains controlname: CheckBoxes and RadioButtons are
    ''' unticked and have their Tag removed, and TextBoxes are emptied. "Text" also matches TextBox1
    ''' and TextBox2, so the URL and interval boxes are cleared as well.
    ''' </summary>
    Function clearoptions(ByVal controlname As String)
        Dim touse As String = ""
        Dim i As Integer
        For i = 0 To Me.Controls.Count - 1
            If Me.Controls(i).Name.Contains(controlname) Then
                If touse = "" Then
                    touse = Me.Controls(i).Name
                Else
                    touse = touse & "," & Me.Controls(i).Name
                End If
            End If
        Next
        Dim breakup() As String = touse.Split(",")
        Array.Reverse(breakup)
        For i = 0 To breakup.Length - 1
            ' When no name matches, touse is "" and Find("") returns an empty array, so (0)
            ' throws. The Catch swallows that error and any other one for this control.
            Try
                If TypeOf Me.Controls.Find(breakup(i), True)(0) Is CheckBox Then
                    Dim box As CheckBox = Me.Controls.Find(breakup(i), True)(0)
                    ' Changing Checked raises CheckedChanged. With clearmode at 1 the handlers
                    ' leave mode, finalentry and Tags alone.
                    clearmode = 1
                    box.Checked = False
                    box.Tag = Nothing
                    clearmode = 0
                ElseIf TypeOf Me.Controls.Find(breakup(i), True)(0) Is RadioButton Then
                    Dim box As RadioButton = Me.Controls.Find(breakup(i), True)(0)
                    clearmode = 1
                    box.Checked = False
                    box.Tag = Nothing
                    clearmode = 0
                ElseIf TypeOf Me.Controls.Find(breakup(i), True)(0) Is TextBox Then
                    Dim box As TextBox = Me.Controls.Find(breakup(i), True)(0)
                    clearmode = 1
                    box.Text = ""
                    clearmode = 0
                End If
            Catch ex As Exception

            End Try
        Next
    End Function

    ''' <summary>
    ''' Each button is paired by its number with CheckBoxN. Its caption decides whether entry asks
    ''' for a file (1) or for typed text (2).
    ''' </summary>
    Private Sub RadioButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File1.Click, File2.Click, Text1.Click, Text2.Click, File3.Click, File4.Click, File5.Click, Text3.Click, Text4.Click, Text5.Click
        Dim clicked As RadioButton = CType(sender, RadioButton)
        Dim conditionbox As CheckBox = Me.Controls.Find("Checkbox" & clicked.Name.Replace("File", "").Replace("Text", ""), True)(0)
        ' A source may only be picked once there is a URL and its condition box is ticked.
        ' Otherwise the button is unticked again, and the warning is shown only when the URL is
        ' missing.
        If TextBox1.Text = "" Or Not conditionbox.Checked Then
            If clicked.Checked Then
                clicked.Checked = False
                If TextBox1.Text = "" Then
                    MsgBox("Please enter a valid URL.")
                End If
            End If
        Else
            Dim source As Integer
            ' source stays 0 if the button ended up unchecked. entry then returns "", so nothing is
            ' stored.
            If clicked.Checked Then
                ' entry reads the condition from mode, so it names this button's box and not the
                ' box checked last.
                mode = conditionbox.Name
                sourcename = clicked.Name
                If clicked.Text.Contains("File") Then
                    source = 1
                ElseIf clicked.Text.Contains("Text") Then
                    source = 2
                End If
            End If
            ' The number taken from the name, such as "3" from "Text3", is converted to the
            ' Integer rb.
            storeoption(clicked.Name.Replace("File", "").Replace("Text", ""), entry(source))
        End If
    End Sub

    ''' <summary>
    ''' Ticking a condition needs a URL first. Setting Checked back to False raises this handler
    ''' again, and that second call finds the box unticked and does nothing.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged, CheckBox4.CheckedChanged, CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox5.CheckedChanged
        If TextBox1.Text = "" Then
            Dim clicked As CheckBox = CType(sender, CheckBox)
            If clicked.Checked Then
                clicked.Checked = False
                MsgBox("Please enter a valid URL.")
            End If
        Else
            Dim clicked As CheckBox = CType(sender, CheckBox)
            If clicked.Checked Then
                mode = clicked.Name
            Else
                ' Unticking by hand removes this condition's part from finalentry. For example,
                ' "1,1,p|3,2,foo" with CheckBox3 unticked keeps only "1,1,p". If several parts
                ' start with the number, only the last one is dropped; if none does, deleted stays
                ' -1 and all are kept.
                If Not clearmode = 1 Then
                    mode = ""
                    Dim deleted As Integer
                    Dim fileoption As RadioButton = Me.Controls.Find("File" & clicked.Name.Replace("CheckBox", ""), True)(0)
                    Dim textoption As RadioButton = Me.Controls.Find("Text" & clicked.Name.Replace("CheckBox", ""), True)(0)
                    fileoption.Checked = False
                    textoption.Checked = False
                    Dim breakup() As String = finalentry.Split("|")
                    Dim i As Integer
                    Dim j As Integer
                    deleted = -1
                    For i = 0 To breakup.Length - 1
                        If breakup(i).Length > 0 AndAlso breakup(i).Substring(0, 1) = clicked.Name.Replace("CheckBox", "") Then
                            deleted = i
                        End If
                    Next
                    finalentry = ""
                    For j = 0 To breakup.Length - 1
                        If Not j = deleted Then
                            If finalentry = "" Then
                                finalentry = breakup(j)
                            Else
                                finalentry = finalentry & "|" & breakup(j)
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs at least one condition in finalentry and at least one action field that is not "0".
    ''' The new monitor is only created here; it is not started.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim actiontext As String = getactions()
        Dim breakup() As String = actiontext.Split(",")
        Dim i As Integer = 0
        Dim noaction As Boolean = True
        While i < breakup.Length
            If Not breakup(i) = "0" Then
                noaction = False
            End If
            i = i + 1
        End While
        If finalentry = "" Or noaction Then
            MsgBox("Please select atleast 1 condition and action to perform.")
        Else
            If current = -1 Then
                current = 0
            End If
            ' Grows the array to current+1 slots and keeps the earlier monitors. The first monitor
            ' sets current from -1 to 0 above.
            ReDim Preserve monitors(current)
            ' CInt requires TextBox2 to hold a whole number of seconds.
            monitors(current) = New URLMonitor.URLMonitor(TextBox1.Text, CInt(TextBox2.Text), finalentry, actiontext, stoptime)
            Form2.Show()
            Form2.ListBox1.Items.Add(current & " | Check: """ & TextBox1.Text & """ every: " & TextBox2.Text & " seconds | Option data: " & finalentry & " | Action data: " & actiontext & " | Stop the timer? " & stoptime)
            monitorlist.Add(TextBox1.Text & "," & TextBox2.Text & "," & finalentry & "," & actiontext & "," & stoptime)
            finalentry = ""
            ' Resets in this order: actions, condition boxes, source buttons, then text boxes.
            ' This clears the form for the next monitor while clearmode keeps the handlers from
            ' changing finalentry or the Tags.
            clearoptions("Action")
            clearoptions("CheckBox")
            clearoptions("File")
            clearoptions("Text")
            stoptime = 0
            tempclear()
            current = current + 1
        End If
    End Sub

    ''' <summary>
    ''' A ticked action stores its argument in Tag for getactions: Action1 prompts for a message,
    ''' and Action2 and Action3 ask for a file path. A cancelled prompt leaves an empty Tag.
    ''' </summary>
    Private Sub Action_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Action1.CheckedChanged, Action2.CheckedChanged, Action3.CheckedChanged
        Dim clicked As CheckBox = CType(sender, CheckBox)
        Dim ctrlname As String = clicked.Name.Replace("Action", "")
        If clicked.Checked Then
            If ctrlname = "1" Then
                clicked.Tag = textentry("", "Text to display upon notification event:")
            ElseIf ctrlname = "2" Then
                clicked.Tag = fileentry()
            ElseIf ctrlname = "3" Then
                clicked.Tag = fileentry()
            End If
        Else
            If Not clearmode = 1 Then
                clicked.Tag = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Action4 gives no Tag. Its state goes to stoptime, the record's last field.
    ''' </summary>
    Private Sub Action4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Action4.CheckedChanged
        If Action4.Checked Then
            stoptime = 1
        Else
            stoptime = 0
        End If
    End Sub

    ''' <summary>
    ''' Toggles Form2: shown if hidden, hidden if shown.
    ''' </summary>
    Function form2show()
        If Form2.Visible = False Then
            Form2.Show()
        ElseIf Form2.Visible = True Then
            Form2.Hide()
        End If
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        form2show()
    End Sub

    ''' <summary>
    ''' form2show toggles Form2 first. loadlist then shows Form2 whenever it reads a file that is
    ''' not empty.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        form2show()
        Form2.OpenFileDialog1.InitialDirectory = Application.StartupPath
        ' A cancelled dialog keeps the last or preset FileName, so only OK loads a list.
        If Form2.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            loadlist(Form2.OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Shows Form2 at startup. If automon.txt exists in the startup folder, its monitors are loaded
    ''' and all of them are started. An empty file leaves current at -1, so urlstart shows "No URL
    ''' monitors found."
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        form2show()
        If File.Exists(Application.StartupPath & "\automon.txt") Then
            loadlist(Application.StartupPath & "\automon.txt")
            urlstart(-1)
        End If
    End Sub

    ''' <summary>
    ''' Keeps Form2 docked 10 pixels to the right of this window, with their tops lined up.
    ''' </summary>
    Private Sub Form1_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Move
        Form2.Left = Me.Left + Me.Width + 10
        Form2.Top = Me.Top
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("URL Monitor v1.0 by Jordan Vale" & ControlChars.CrLf & "email: jvale@mail.example")
    End Sub

    ''' <summary>
    ''' Ticks both minimize menu items so they stay in step, hides this window, and records in
    ''' form2vis whether Form2 was showing before hiding it too.
    ''' </summary>
    Function taskbarminimize()
        MinimizeToTaskbarToolStripMenuItem.Checked = True
        MinimizeToTaskbarToolStripMenuItem1.Checked = True
        Hide()
        If Form2.Visible Then
            form2vis = 1
        ElseIf Form2.Visible = False Then
            form2vis = 0
        End If
        Form2.Hide()
    End Function

    ''' <summary>
    ''' Restores this window and brings Form2 back only if it was showing at minimize time. While
    ''' form2vis is still -1, Form2 is left as it is.
    ''' </summary>
    Function taskbarunminimize()
        MinimizeToTaskbarToolStripMenuItem.Checked = False
        MinimizeToTaskbarToolStripMenuItem1.Checked = False
        Show()
        If form2vis = 0 Then
            Form2.Hide()
        ElseIf form2vis = 1 Then
            Form2.Show()
        End If
    End Function

    ''' <summary>
    ''' Branches on the item's Checked state at the time of the click. Both menu items share the
    ''' same pair of helpers.
    ''' </summary>
    Private Sub MinimizeToTaskbarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeToTaskbarToolStripMenuItem.Click
        If MinimizeToTaskbarToolStripMenuItem.Checked Then
            taskbarminimize()
        ElseIf Not MinimizeToTaskbarToolStripMenuItem.Checked Then
            taskbarunminimize()
        End If
    End Sub

    Private Sub MinimizeToTaskbarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeToTaskbarToolStripMenuItem1.Click
        If MinimizeToTaskbarToolStripMenuItem1.Checked Then
            taskbarminimize()
        ElseIf Not MinimizeToTaskbarToolStripMenuItem1.Checked Then
            taskbarunminimize()
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Mono does not add NotifyIcon1 to components, so it is released here, whichever way the
        ' window closes. Left to its finalizer, it hangs or crashes the exit.
        NotifyIcon1.Dispose()
    End Sub

    ''' <summary>
    ''' Pauses every monitor when given -1, or one monitor by its list index. Unlike urlstart, it
    ''' loops over the array's length rather than over current.
    ''' </summary>
    Function stopmon(Optional ByVal number As Integer = -1)
        If number = -1 Then
            Dim i As Integer
            For i = 0 To monitors.Length - 1
                monitors(i).pause()
            Next
        Else
            monitors(number).pause()
        End If
    End Function
End Class
