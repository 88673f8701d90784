''' <summary>Start, first run, the update check, AppToDate and the Settings tab.</summary>
Public Class SettingsTests
    ''' <summary>
    ''' Compared verbatim with what Answering captures, so it must match the program's first-run
    ''' text exactly, double spaces included.
    ''' </summary>
    Const Welcome As String = "It looks like this is the first time you've used HelloTwitFace.  I'll take you to the settings tab so that you can set things up!"
    Const UpdatePrompt As String = "It looks like HelloTwitFace is a little out of date.  Start AppToDate to update HelloTwitFace?"

    ''' <summary>First-run settings, with the given version installed; the served version is 2.1.</summary>
    Sub FirstRun(ByVal installedVersion As String, ByVal body As Action, Optional ByVal versionFile As String = "http://appnews.example/htfatd.xml")
        ' The settings file is written inside the version file's WithFile, so it is put back
        ' first. Both names are "new", the mobile flag is "FALSE" and the refresh is one minute.
        WithFile(InstalledVersionFile, "<application><name>HelloTwitFace</name><version>" & installedVersion & "</version><site/><versionfile>" & versionFile & "</versionfile></application>",
                 Sub() WithSettings("new", "new", "FALSE", 1, body))
    End Sub

    <Fact>
    Public Sub StartReadsTheSettingsAndQuitCloses()
        WithSettings("alice", "bob", "TRUE", 3,
                     Sub() WithForm(
                         Sub(form)
                             Assert.Equal("alice", form.TwitterUserName.Text)
                             Assert.Equal("bob", form.txtDeScobleize.Text)
                             Assert.True(form.UseTwitterMobileChkBx.Checked)
                             Assert.Equal(3D, form.NumericUpDown1.Value)
                             ' Three minutes give 3 × 60 × 1000 = 180000 ms.
                             Assert.Equal(180000, form.RefreshTimer.Interval)
                             ' The mobile page is used, so the feed is not built.
                             Assert.Equal("DeScobleize'd", form.DeScobleizeTab.Text)
                             form.MenuItem3.PerformClick()
                             Assert.True(form.IsDisposed)
                         End Sub))
    End Sub

    <Fact>
    Public Sub FirstRunSelectsSettingsAndYesToANewerVersionStartsAppToDate()
        FirstRun("2.0",
                 Sub()
                     Dim texts As List(Of String) = Nothing
                     Dim selected As Integer
                     ' Printed is outermost, so standard output is already redirected when Load
                     ' starts AppToDate. Answering wraps the form, so both boxes shown during Load
                     ' get Yes. The tab index is read while the form is still open.
                     Dim output As String = Printed(Sub() texts = Answering(DialogResult.Yes, Sub() WithForm(Sub(form) selected = form.TweetTab.SelectedIndex)))
                     Assert.Equal({Welcome, UpdatePrompt}, texts)
                     ' Index 3 is the tab a first run switches to.
                     Assert.Equal(3, selected)
                     Assert.Contains("AppToDate was started", output)
                 End Sub)
    End Sub

    <Fact>
    Public Sub UpdateCheckWithTheSameVersionOrNoServerFileAsksNothing()
        ' Installed 2.1 equals the served version, so only Welcome appears. In the second call 2.0
        ' is installed, but the version URL names a missing file, so there is no prompt either.
        FirstRun("2.1", Sub() Assert.Equal({Welcome}, Answering(DialogResult.Yes, Sub() WithForm(Sub(form) Return))))
        FirstRun("2.0", Sub() Assert.Equal({Welcome}, Answering(DialogResult.Yes, Sub() WithForm(Sub(form) Assert.Equal(3, form.TweetTab.SelectedIndex)))),
                 "http://appnews.example/missing.xml")
    End Sub

    <Fact>
    Public Sub SaveAndApplyWritesTheSettingsAndAppliesThem()
        WithSettings("alice", "carol", "TRUE", 1,
                     Sub() WithForm(
                         Sub(form)
                             form.TwitterUserName.Text = "alice"
                             form.txtDeScobleize.Text = "bob"
                             form.UseTwitterMobileChkBx.Checked = False
                             form.NumericUpDown1.Value = 5
                             form.TweetTab.SelectedIndex = 3
                             Assert.Equal({"Settings Saved and Applied"}, Answering(DialogResult.OK, Sub() form.btnSaveSettings.PerformClick()))
                             Dim saved As XElement = XElement.Load(SettingsFile)
                             ' Elements are compared in document order, so the file must hold
                             ' exactly user, person, mobile and minutes, with the unchecked box
                             ' saved as "FALSE".
                             Assert.Equal({"alice", "bob", "FALSE", "5"}, saved.Elements().Select(Function(e) e.Value))
                             Assert.Equal("De-bob (2)", form.DeScobleizeTab.Text)
                             ' With the mobile box off the caption now names "bob", and five
                             ' minutes give 5 × 60000 = 300000 ms.
                             Assert.Equal(300000, form.RefreshTimer.Interval)
                         End Sub))
    End Sub

    <Fact>
    Public Sub AboutStartsAppToDate()
        WithSettings("alice", "bob", "TRUE", 1,
                     Sub() WithForm(
                         Sub(form)
                             form.TweetTab.SelectedIndex = 3
                             form.TabControl1.SelectedIndex = 1
                             Assert.Contains("AppToDate was started", Printed(Sub() form.Button1.PerformClick()))
                         End Sub))
    End Sub
End Class
