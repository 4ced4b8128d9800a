' The rules and actions of the URLMonitor class, against pages served on 127.0.0.1.
Public Class RuleTests
    ''' <summary>
    ''' The page holds the text "sold out" and a single link whose href contains "item.php?id=" and
    ''' an escaped ampersand.
    ''' </summary>
    Private Const Page As String = "<p>Item: sold out</p><a href=""http://shop.test/item.php?id=7&amp;x=1"">link</a>"

    ' Runs one monitor that alerts "hit" and stops on a match; returns whether it matched.
    Private Shared Function Matches(ByVal options As String, Optional ByVal body As String = Page) As Boolean
        ' Stop flag 1 allows at most one alert. Polling ends at the first alert, or at a second
        ' fetch, which only happens when the first one did not match.
        Dim result As Boolean
        UI.Run(Sub()
                   Using server As New PageServer(body)
                       Dim m As New URLMonitor.URLMonitor(server.Url, 1, options, "hit,0,0", 1)
                       m.start()
                       Pump(Function() Alerts.Count > 0 OrElse server.Hits() >= 2)
                       m.pause()
                       result = Alerts.Contains("hit")
                   End Using
               End Sub)
        Return result
    End Function

    ''' <summary>
    ''' Cases per mode, as these data show: mode 1 matches when the page equals the text and 2 when
    ''' it differs, 3 when the page contains the text and 4 when it lacks it, and 5 when a link's
    ''' href contains the text. Page text outside a link never counts for mode 5. A failing "zzz"
    ''' rule beside one that holds still matches.
    ''' </summary>
    <Theory>
    <InlineData("1,2,<p>Item: sold out</p>", "<p>Item: sold out</p>", True)>
    <InlineData("1,2,sold out", Nothing, False)>
    <InlineData("2,2,sold out", Nothing, True)>
    <InlineData("2,2,sold out", "sold out", False)>
    <InlineData("3,2,sold out", Nothing, True)>
    <InlineData("3,2,in stock", Nothing, False)>
    <InlineData("4,2,in stock", Nothing, True)>
    <InlineData("4,2,sold out", Nothing, False)>
    <InlineData("5,2,item.php?id=", Nothing, True)>
    <InlineData("5,2,cart.php", Nothing, False)>
    <InlineData("5,2,sold out", "sold out", False)>
    <InlineData("1,2,zzz|3,2,sold out", Nothing, True)>
    <InlineData("1,2,zzz|4,2,sold out", Nothing, False)>
    Public Sub TypedTextRules(ByVal options As String, ByVal body As String, ByVal expected As Boolean)
        Assert.Equal(expected, Matches(options, If(body, Page)))
    End Sub

    ''' <summary>
    ''' Each mode is run with the text read from a file (kind 1), both alone and beside a failing
    ''' typed rule, and must give the same result both ways.
    ''' </summary>
    <Theory>
    <InlineData("1", "<p>Item: sold out</p>", "<p>Item: sold out</p>", True)>
    <InlineData("2", "<p>Item: sold out</p>", "<p>Item: sold out</p>", False)>
    <InlineData("3", "sold out", Nothing, True)>
    <InlineData("4", "sold out", Nothing, False)>
    <InlineData("5", "item.php", Nothing, True)>
    <InlineData("5", "cart.php", Nothing, False)>
    Public Sub FileTextRules(ByVal mode As String, ByVal text As String, ByVal body As String, ByVal expected As Boolean)
        Dim f = TempFile("rule.txt", text)
        Assert.Equal(expected, Matches(mode & ",1," & f, If(body, Page)))
        Assert.Equal(expected, Matches("1,2,zzz|" & mode & ",1," & f, If(body, Page)))
    End Sub
End Class
