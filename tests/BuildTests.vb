' Form1's building of monitors and the records that Save and Load pass on.
Public Class BuildTests
    ''' <summary>
    ''' Each ticked condition's button takes the next queued answer: a to d by prompt, and the
    ''' picked path by file dialog. The expected record shows that each rule is written
    ''' "mode,kind,value", with kind 2 for typed text and 1 for a file, and that rules are joined by
    ''' "|". Unticking CheckBox2 after its answer removes the "2,2,b" rule.
    ''' </summary>
    <Fact>
    Public Sub ConditionsBuildOneRuleEachAndUntickingDropsItsRule()
        Dim picked = TempFile("page.txt", "x")
        UI.Run(Sub()
                   Dim f = Main()
                   ' The URL and interval are filled before any box is ticked, because
                   ' MistakesAreRefused shows that ticking a condition with no URL is undone.
                   f.TextBox1.Text = "http://127.0.0.1:1/"
                   f.TextBox2.Text = "5"
                   For Each answer In {"a", "b", "c", "d", picked}
                       Answers.Enqueue(answer)
                   Next
                   f.CheckBox1.Checked = True
                   f.CheckBox2.Checked = True
                   f.Text1.PerformClick()
                   f.Text2.PerformClick()
                   f.CheckBox3.Checked = True
                   f.Text3.PerformClick()
                   f.CheckBox4.Checked = True
                   f.Text4.PerformClick()
                   f.CheckBox5.Checked = True
                   f.File5.PerformClick()
                   f.CheckBox2.Checked = False
                   ' This answer goes to the prompt that ticking Action1 raises, so it becomes the
                   ' first action field.
                   Answers.Enqueue("m")
                   f.Action1.Checked = True
                   f.Button3.PerformClick()
                   Assert.Contains("Option data: 1,2,a|3,2,c|4,2,d|5,1," & picked & " |", Listed()(0))
               End Sub)
    End Sub

    ''' <summary>
    ''' The three action fields are the alert text, the Action2 file and the Action3 file, followed
    ''' separately by the stop flag from Action4.
    ''' </summary>
    <Fact>
    Public Sub ActionsGiveThreeFieldsAndTheStopFlagApart()
        UI.Run(Sub()
                   Dim f = Main()
                   f.TextBox1.Text = "http://127.0.0.1:1/"
                   f.TextBox2.Text = "5"
                   Answers.Enqueue("sold out")
                   f.CheckBox3.Checked = True
                   f.Text3.PerformClick()
                   Dim wav = TempFile("a.wav", ""), other = TempFile("b.txt", "")
                   For Each answer In {"Found it", wav, other}
                       Answers.Enqueue(answer)
                   Next
                   f.Action1.Checked = True
                   f.Action2.Checked = True
                   f.Action3.Checked = True
                   f.Action4.Checked = True
                   f.Button3.PerformClick()
                   Assert.EndsWith("| Action data: Found it," & wav & "," & other & " | Stop the timer? 1", Listed()(0))
                   f.TextBox1.Text = "http://127.0.0.1:1/"
                   f.TextBox2.Text = "5"
                   ' This time the alert answer is empty, so the first field is left blank.
                   ' Action2 stays unticked, so its field is written as "0".
                   For Each answer In {"sold out", "", other}
                       Answers.Enqueue(answer)
                   Next
                   f.CheckBox3.Checked = True
                   f.Text3.PerformClick()
                   f.Action1.Checked = True
                   f.Action3.Checked = True
                   f.Button3.PerformClick()
                   Assert.EndsWith("| Action data: ,0," & other & " | Stop the timer? 0", Listed()(1))
               End Sub)
    End Sub

    ''' <summary>
    ''' The first tick with no URL is undone and alerts "Please enter a valid URL." Next with no
    ''' condition is refused. Next with a condition but only Action4 is refused too, so the stop
    ''' flag alone does not count as an action.
    ''' </summary>
    <Fact>
    Public Sub MistakesAreRefused()
        UI.Run(Sub()
                   Dim f = Main()
                   f.CheckBox1.Checked = True
                   Assert.False(f.CheckBox1.Checked)
                   f.TextBox1.Text = "http://127.0.0.1:1/"
                   f.TextBox2.Text = "5"
                   f.Button3.PerformClick()
                   Answers.Enqueue("sold out")
                   f.CheckBox3.Checked = True
                   f.Text3.PerformClick()
                   f.Action4.Checked = True
                   f.Button3.PerformClick()
                   Assert.Equal({"Please enter a valid URL.", "Please select atleast 1 condition and action to perform.", "Please select atleast 1 condition and action to perform."}, Alerts)
                   Assert.Empty(Listed())
               End Sub)
    End Sub

    ''' <summary>
    ''' One saved line holds the URL, the interval, the rules and then the four action fields. The
    ''' rules themselves contain commas and pipes. The expected entry shows that the loader rejoins
    ''' every middle field into the Option data and reads the last four fields as actions and the
    ''' stop flag. "0 |" is the entry's place in the list.
    ''' </summary>
    <Fact>
    Public Sub LoadStitchesSeveralRulesBackTogether()
        UI.Run(Sub()
                   Main().loadlist(TempFile("rules.txt", "http://127.0.0.1:1/,5,1,2,abc|3,1,/tmp/def|4,2,ghi,m,0,0,1"))
                   Assert.Equal({"0 | Check: ""http://127.0.0.1:1/"" every: 5 seconds | Option data: 1,2,abc|3,1,/tmp/def|4,2,ghi | Action data: m,0,0 | Stop the timer? 1"}, Listed())
               End Sub)
    End Sub

    ''' <summary>
    ''' Loading the same file twice must leave two entries, not four, because a load replaces the
    ''' list.
    ''' </summary>
    <Fact>
    Public Sub SavedListLoadsBackWithItsActionsAndALoadReplacesWhatIsSaved()
        UI.Run(Sub()
                   Using server As New PageServer("sold out")
                       Dim f = Main()
                       AddMonitor(f, server.Url & "again")
                       AddMonitor(f, server.Url & "once", True)
                       Dim saved = TempFile("list.txt")
                       f.savelist(saved)
                       f.loadlist(saved)
                       f.loadlist(saved)
                       Assert.Equal({"| Action data: Found it,0,0 | Stop the timer? 0", "| Action data: Found it,0,0 | Stop the timer? 1"}, Listed().Select(Function(s) s.Substring(s.IndexOf("| Action"))))
                       f.urlstart()
                       ' Starting all monitors runs both. "once" stops after a single fetch while
                       ' "again" keeps polling.
                       Assert.True(Pump(Function() server.Hits("/again") >= 3))
                       f.stopmon()
                       Assert.Equal(1, server.Hits("/once"))
                       ' At least three "Found it" alerts come from "again" and one from "once".
                       Assert.True(Alerts.Where(Function(a) a = "Found it").Count() >= 4)
                       Dim resaved = TempFile("again.txt")
                       f.savelist(resaved)
                       ' Saving the loaded monitors reproduces the first file line for line, so
                       ' the record format survives a round trip.
                       Assert.Equal(File.ReadAllLines(saved), File.ReadAllLines(resaved))
                   End Using
               End Sub)
    End Sub
End Class
