''' <summary>The twitter tab in feed mode, through the local Twitter stand-in.</summary>
Public Class TwitterTests

    <Fact>
    Public Sub StartInFeedModeCountsThePersonsPosts()
        WithSettings("alice", "bob", "FALSE", 1, Sub() WithForm(Sub(form) Assert.Equal("De-bob (2)", form.DeScobleizeTab.Text)))
    End Sub

    <Fact>
    Public Sub PublicTimelineReadsStatusesByPosition()
        ' The form is built but not shown, so its Load does not run. PublicTimeline picks the
        ' timeline file by the user name, as the broken and refresher files below show.
        Dim form As New HelloTwitFace()
        form.TwitterUserName.Text = "alice"
        Dim tweets() As HelloTwitFace.Tweet = form.PublicTimeline()
        Assert.Equal(4, tweets.Length)
        Assert.Equal("Tue Mar 03 09:15:00 +0000 2009", tweets(0).Created)
        Assert.Equal("1003", tweets(0).TweetID)
        Assert.Equal("web", tweets(0).Source)
        Assert.False(tweets(0).Truncated)
        Assert.Equal("2", tweets(0).User.Id)
        Assert.Equal("Bob Jones", tweets(0).User.Name)
        Assert.Equal("bob", tweets(0).User.ScreenName)
        Assert.Equal("http://example.com/bob", tweets(0).User.URL)
        Assert.Equal("@bob see http://example.com/photo", tweets(3).Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub PublicTimelineKeepsWhatWasReadBeforeAFailure()
        ' One complete status for carol, then a status holding only created_at, so reading by
        ' position fails on the second one.
        Dim broken As String = Timeline("carol").Replace("</statuses>", "<status><created_at>Tue</created_at></status></statuses>")
        WithFile(TimelineFolder & "broken.xml", broken,
                 Sub()
                     Dim form As New HelloTwitFace()
                     form.TwitterUserName.Text = "broken"
                     Dim tweets() As HelloTwitFace.Tweet = Nothing
                     ' The failure shows one error box, yet the array still holds carol's status,
                     ' read before the failure.
                     Assert.Equal({"There was an error"}, Answering(DialogResult.OK, Sub() tweets = form.PublicTimeline()))
                     Assert.Equal("carol", tweets(0).User.ScreenName)
                     ' With no timeline for this name the read fails before any status, and an
                     ' empty array, not Nothing, comes back.
                     form.TwitterUserName.Text = "nobody"
                     Assert.Equal({"There was an error"}, Answering(DialogResult.OK, Sub() tweets = form.PublicTimeline()))
                     Assert.Empty(tweets)
                     form.Dispose()
                 End Sub)
    End Sub

    <Fact>
    Public Sub FormatStringLinksAndEncodes()
        Dim form As New HelloTwitFace()
        ' Worked case: the output starts with a space, and @bob links to bob's twitter.com page.
        ' The URL becomes both href and text, with & as &amp; and a space before </a>, and <b> is
        ' escaped.
        Assert.Equal(" hi <a href=""http://twitter.com/bob/"" >bob</a> see <a href=""http://x.com/?a=1&amp;b=2"">http://x.com/?a=1&amp;b=2 </a> &lt;b&gt;",
                     form.FormatString("hi @bob see http://x.com/?a=1&b=2 <b>"))
        Assert.Equal(" look: <a href=""http://t.co"">http://t.co </a>", form.FormatString("look: http://t.co"))
        ' Text with no mention or URL gains no leading space. Quotes become &quot; and the
        ' apostrophe &#39;.
        Assert.Equal("Tom &amp; &quot;Jerry&#39;s&quot;", form.FormatString("Tom & ""Jerry's"""))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub BackHomeRefreshAllAndTheTimerRebuildTheTwitterTab()
        Dim file As String = TimelineFolder & "refresher.xml"
        WithFile(file, Timeline("bob", "carol"),
                 Sub() WithSettings("refresher", "bob", "FALSE", 1,
                     Sub() WithForm(
                         Sub(form)
                             Assert.Equal("De-bob (1)", form.DeScobleizeTab.Text)
                             form.TweetTab.SelectedIndex = 1
                             ' The file is rewritten before each trigger, so each caption proves
                             ' the tab was rebuilt from a fresh read.
                             IO.File.WriteAllText(file, Timeline("bob", "bob"))
                             form.MenuItem10.PerformClick()
                             Assert.Equal("De-bob (2)", form.DeScobleizeTab.Text)
                             IO.File.WriteAllText(file, Timeline("bob", "bob", "bob"))
                             form.MenuItem2.PerformClick()
                             Assert.Equal("De-bob (3)", form.DeScobleizeTab.Text)
                             IO.File.WriteAllText(file, Timeline("carol"))
                             form.MenuItem9.PerformClick()
                             Assert.Equal("De-bob (0)", form.DeScobleizeTab.Text)
                             IO.File.WriteAllText(file, Timeline("bob"))
                             ' At a 100 ms interval the timer fires soon. DoEvents pumps messages
                             ' so its tick can run, for up to ten seconds.
                             form.RefreshTimer.Interval = 100
                             Dim deadline As Date = Now.AddSeconds(10)
                             While form.DeScobleizeTab.Text <> "De-bob (1)" AndAlso Now < deadline
                                 Application.DoEvents()
                             End While
                             Assert.Equal("De-bob (1)", form.DeScobleizeTab.Text)
                         End Sub)))
    End Sub
End Class
