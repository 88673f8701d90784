' Runs a small mobile form that shows HelloTxt, Twitter and Facebook in browser tabs, with a
' Settings tab (index 3) backed by an XML settings file. When the mobile-Twitter checkbox is
' clear, the Twitter tab is not a live site: PublicTimeline reads the friends timeline XML into
' Tweet structures, and PopulateTwitterTab turns them into two HTML pages, one for all other
' tweets and one for the filtered screen name. FormatString and HtmlEncode escape tweet text
' before it goes into that HTML. The load handler and the save button share the same settings
' layout and both set RefreshTimer, whose ticks call RefreshAll. CheckUpToDate compares a local
' and a server version file and can launch the updater.
Imports System.Xml
Public Class HelloTwitFace

    ''' <summary>
    ''' Reloads each tab. The Twitter tab reloads the mobile site only when the checkbox is set;
    ''' otherwise it rebuilds the generated pages, because a page set through DocumentText has no
    ''' address to refresh.
    ''' </summary>
    Private Sub RefreshAll()
        WebBrowser1.Refresh()
        If UseTwitterMobileChkBx.Checked Then
            TweetsBrowser.Navigate(TwitterUrl)
        Else
            PopulateTwitterTab()
        End If
        WebBrowser3.Refresh()
    End Sub

    Private Sub MenuItem3_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Close()
    End Sub

#Region "Twitter Classes & Modules"
    ''' <summary>
    ''' Holds the user fields copied from a status's user element, in the order PublicTimeline reads
    ''' them.
    ''' </summary>
    Structure TwitterUser
        Dim Id As String
        Dim Name As String
        Dim ScreenName As String
        Dim Location As String
        Dim Description As String
        Dim ImageURL As String
        Dim URL As String
    End Structure
    ''' <summary>
    ''' Holds one status as read by PublicTimeline. Every field but Truncated keeps the raw XML
    ''' text.
    ''' </summary>
    Structure Tweet
        Dim Created As String
        Dim TweetID As String
        Dim Text As String
        Dim Source As String
        Dim ReplyTo As String
        Dim Truncated As Boolean
        Dim User As TwitterUser
    End Structure

    ''' <summary>
    ''' Returns one slot for each status read, at most 20.
    ''' </summary>
    Public Function PublicTimeline() As Array
        Dim TweetIndex As Integer = 0
        Const TweetCount As Integer = 20
        Dim statusNode As XmlNode
        Dim xmlStatusList As XmlNodeList
        Dim xmlUserList As XmlNodeList
        Dim xmlDoc As XmlDocument
        Dim Tweets(TweetCount - 1) As Tweet
        Try
            xmlDoc = New XmlDocument()
            ' The feed address is built from the user name box, so a blank or wrong name makes
            ' Load throw and lands in the Catch.
            xmlDoc.Load("http://twitter.com/statuses/friends_timeline/" & TwitterUserName.Text & ".xml")
            xmlStatusList = xmlDoc.SelectNodes("/statuses/status")
            For Each statusNode In xmlStatusList
                ' Children are read by fixed position, not by element name, so a feed whose order
                ' differs fills the wrong fields.
                Tweets(TweetIndex).Created = statusNode.ChildNodes.Item(0).InnerText
                Tweets(TweetIndex).TweetID = statusNode.ChildNodes.Item(1).InnerText
                Tweets(TweetIndex).Text = statusNode.ChildNodes.Item(2).InnerText
                Tweets(TweetIndex).Source = statusNode.ChildNodes.Item(3).InnerText
                ' The element text is converted to Boolean by Visual Basic, so "true" and "false"
                ' both work, but other text throws.
                Tweets(TweetIndex).Truncated = statusNode.ChildNodes.Item(4).InnerText
                Tweets(TweetIndex).ReplyTo = statusNode.ChildNodes.Item(5).InnerText
                ' Child 6 is skipped; child 7 holds the user element, whose children are read the
                ' same positional way.
                xmlUserList = statusNode.ChildNodes.Item(7).ChildNodes
                Tweets(TweetIndex).User.Id = xmlUserList.Item(0).InnerText
                Tweets(TweetIndex).User.Name = xmlUserList.Item(1).InnerText
                Tweets(TweetIndex).User.ScreenName = xmlUserList.Item(2).InnerText
                Tweets(TweetIndex).User.Location = xmlUserList.Item(3).InnerText
                Tweets(TweetIndex).User.Description = xmlUserList.Item(4).InnerText
                Tweets(TweetIndex).User.ImageURL = xmlUserList.Item(5).InnerText
                Tweets(TweetIndex).User.URL = xmlUserList.Item(6).InnerText
                TweetIndex = TweetIndex + 1
            Next statusNode
        Catch objError As Exception
            ' The loop stops at the first error, and the statuses already read are still returned
            ' by the resize below.
            MessageBox.Show("There was an error")
        End Try
        ' Trims the array to the statuses actually filled: three statuses give indexes 0 to 2.
        ' With none read, ReDim to -1 yields an empty array, so the caller's loop does nothing.
        ReDim Preserve Tweets(TweetIndex - 1)
        Return Tweets
    End Function

    Private Sub PopulateTwitterTab()
        Dim currentTweet As Tweet
        Dim tweetText As String
        Dim strHTMLHeader As String
        Dim strHTMLTweets As String
        Dim strHTMLDeScobleize As String
        Dim rowcount As Integer = 0
        Dim rowclass As String = "one"

        ' Shared style header for both generated pages: p.one and p.two are the alternating row
        ' colours chosen by rowclass.
        strHTMLHeader = "<html><head><style type='text/css'>body {   font-family:Helvetica,sans-serif;   font-size:10px;   margin:0;   padding:0;  } p.one { background-color:#9ae4e8 } p.two { background-color:#FFFFFF } a.name {	background-color:#FFE8A8;	text-align: right	}a.time {	text-align: right	}a.status {	text-align: left	}img.prof {vertical-align:text-top;    float:left;    clear:left;    margin: 4px;    border:0	}</style></head><body>"

        strHTMLTweets = strHTMLHeader
        strHTMLDeScobleize = strHTMLHeader

        ' Each call fetches the whole timeline again; there is no cached copy between refreshes.
        For Each currentTweet In PublicTimeline()
            tweetText = FormatString(currentTweet.Text)
            ' Exact, case-sensitive match on screen name. Matching tweets go only to the filtered
            ' page and are counted for the tab caption; all others go to the main page.
            If currentTweet.User.ScreenName = txtDeScobleize.Text Then
                rowcount = rowcount + 1
                ' Toggles between "one" and "two". The value is shared by both pages, so it flips
                ' once per tweet overall.
                If rowclass = "one" Then
                    rowclass = "two"
                Else
                    rowclass = "one"
                End If
                strHTMLDeScobleize = strHTMLDeScobleize + "<P class=" & """" &
                rowclass & """" & " style=""height:60px""><img class=""prof"" src=" & """" & HtmlEncode(currentTweet.User.ImageURL) & """" & "> <a class=""status""><a class=""name"" href=""http://twitter.com/" & HtmlEncode(currentTweet.User.ScreenName) & "/"">" & HtmlEncode(currentTweet.User.ScreenName) & "</a>" & "::" & tweetText & "</a><BR>From::" & "<a class=""name"" href=" & """http://twitter.com/" & HtmlEncode(currentTweet.User.ScreenName) & "/"">" & HtmlEncode(currentTweet.User.Name) & "</a> at <a class=""time"">" & HtmlEncode(currentTweet.Created) & "</a></P>"
            Else
                ' Same toggle as the filtered branch, acting on the shared rowclass value.
                If rowclass = "one" Then
                    rowclass = "two"
                Else
                    rowclass = "one"
                End If
                strHTMLTweets = strHTMLTweets + "<P class=" & """" & rowclass & """" & " style=""height:60px""><img class=""prof"" src=" & """" & HtmlEncode(currentTweet.User.ImageURL) & """" & "> <a class=""status""><a class=""name"" href=""http://twitter.com/" & HtmlEncode(currentTweet.User.ScreenName) & "/"">" & HtmlEncode(currentTweet.User.ScreenName) & "</a>" & "::" & tweetText & "</a><BR>From::" & "<a class=""name"" href=" & """http://twitter.com/" & HtmlEncode(currentTweet.User.ScreenName) & "/"">" & HtmlEncode(currentTweet.User.Name) & "</a> at <a class=""time"">" & HtmlEncode(currentTweet.Created) & "</a></P>"

            End If
        Next currentTweet


        ' Assigning DocumentText replaces whatever page the browser showed, including any earlier
        ' generated page.
        TweetsBrowser.DocumentText = strHTMLTweets
        DeScobelizerBrowser.DocumentText = strHTMLDeScobleize
        ' Shows the count of filtered tweets, for example "De-bob (3)", replacing the "'d" caption
        ' set in the load and save handlers.
        DeScobleizeTab.Text = "De-" & txtDeScobleize.Text & " (" & rowcount & ")"
    End Sub
    Public Function FormatString(ByVal strMyStringIn As String) As String
        Dim strReturn As String = ""
        Dim strPart As String = ""
        Dim parts As Array
        ' InStr returns a position, 0 when absent, so the branch is taken when the text contains
        ' "http" or "@"; plain text is escaped as one piece.
        If InStr(strMyStringIn, "http") Or InStr(strMyStringIn, "@") <> 0 Then
            parts = Split(strMyStringIn, " ")
            For Each strPart In parts
                If InStr(strPart, "http") = 1 Then
                    strPart = "<a href=" & """" & HtmlEncode(strPart) & """" & ">" & HtmlEncode(strPart) & " </a>"
                ElseIf InStr(strPart, "@") <> 0 Then
                    ' Every "@" in the word is removed, so "@bob:" links to the profile path
                    ' "bob:".
                    strPart = Replace(strPart, "@", "")
                    strPart = "<a href=" & """" & "http://twitter.com/" & HtmlEncode(strPart) & "/" & """" & " >" & HtmlEncode(strPart) & "</a>"
                Else
                    strPart = HtmlEncode(strPart)
                End If
                strReturn = strReturn + " " + strPart
            Next strPart
        Else
            strReturn = HtmlEncode(strMyStringIn)
        End If
        Return strReturn
    End Function

    Private Function HtmlEncode(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        ' "&" must be replaced first; otherwise the ampersands in the entities added by later
        ' replaces would be escaped again. Example: "a<b" becomes "a&lt;b".
        Return value.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&#39;")
    End Function

#End Region
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Goes back in the browser of the current outer tab. The settings tab (3) has no browser,
        ' so nothing happens there.
        Select Case TweetTab.SelectedIndex
            Case 0
                WebBrowser1.GoBack()
            Case 1
                If UseTwitterMobileChkBx.Checked Then
                    TweetsBrowser.GoBack()
                Else
                    ' Generated pages have no history, so back rebuilds the timeline instead.
                    PopulateTwitterTab()
                End If
            Case 2
                WebBrowser3.GoBack()
            Case 3

        End Select
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Returns the current tab to its home address; in generated mode the Twitter tab is
        ' rebuilt instead.
        Select Case TweetTab.SelectedIndex
            Case 0
                WebBrowser1.Navigate(HelloTxtURL)
            Case 1
                If UseTwitterMobileChkBx.Checked = True Then
                    TweetsBrowser.Navigate(TwitterUrl)
                Else
                    PopulateTwitterTab()
                End If
            Case 2
                WebBrowser3.Navigate(FaceBookURL)
            Case 3


        End Select

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        RefreshAll()
    End Sub

    Private Sub About_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label4_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Home addresses for the three browsers, used by the home menu item and by RefreshAll.
    ''' </summary>
    Dim HelloTxtURL As New Uri("http://m.hellotxt.com")
    Dim FaceBookURL As New Uri("http://m.facebook.com")
    Dim TwitterUrl As New Uri("http://m.twitter.com")
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Populate the settings.
        Dim settingsNode As XmlNode
        Dim xmlSettingsList As XmlNodeList
        Dim xmlSettingsDocument As New XmlDocument
        ' Reads the settings whose children, by position, are the user name, filter screen name,
        ' mobile flag and refresh minutes; the save handler writes the same layout back.
        xmlSettingsDocument.Load("\Application Data\HelloTwitFace\settings.xml")
        xmlSettingsList = xmlSettingsDocument.SelectNodes("/settings")
        ' With several settings nodes, the last one wins.
        For Each settingsNode In xmlSettingsList
            TwitterUserName.Text = settingsNode.ChildNodes.Item(0).InnerText
            txtDeScobleize.Text = settingsNode.ChildNodes.Item(1).InnerText
            ' Only the exact text "TRUE" sets the checkbox; any other text leaves it at its
            ' designer default.
            If settingsNode.ChildNodes.Item(2).InnerText = "TRUE" Then
                UseTwitterMobileChkBx.Checked = True
            End If
            ' The stored text is converted to Decimal by Visual Basic; text that is not a number
            ' throws here.
            NumericUpDown1.Value = settingsNode.ChildNodes.Item(3).InnerText
        Next
        If NumericUpDown1.Value <> 0 Then
            'convert refresh time from minutes into milliseconds
            RefreshTimer.Interval = NumericUpDown1.Value * 60000
            RefreshTimer.Enabled = True
        Else
            RefreshTimer.Enabled = False
        End If
        'if no twitter account specified forward to settings
        If TwitterUserName.Text = "new" And UseTwitterMobileChkBx.Checked = False Then
            MessageBox.Show("It looks like this is the first time you've used HelloTwitFace.  I'll take you to the settings tab so that you can set things up!")
            TweetTab.SelectedIndex = 3
            ' The update check runs only on this first-run path.
            CheckUpToDate()
        Else
            If UseTwitterMobileChkBx.Checked = False Then
                ' Stops any mobile-site load in progress so the generated page is not overwritten.
                TweetsBrowser.Stop()
                DeScobleizeTab.Text = "De-" & txtDeScobleize.Text & "'d"
                PopulateTwitterTab()
            End If
        End If

        Notification1.Visible = False

    End Sub
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label3_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

    End Sub

    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnSaveSettings_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        ' Made visible while saving and hidden again just before the final message.
        Notification1.Text = "PLEASE WAIT...Saving and Applying settings, I'll tell you when I'm done"
        Notification1.Visible = True
        Dim settingsNode As XmlNode
        Dim xmlSettingsList As XmlNodeList
        Dim xmlSettingsDocument As New XmlDocument
        ' The file is loaded and edited in place, so its existing layout must already hold at
        ' least four children under each settings node.
        xmlSettingsDocument.Load("\Application Data\HelloTwitFace\settings.xml")
        xmlSettingsList = xmlSettingsDocument.SelectNodes("/settings")
        For Each settingsNode In xmlSettingsList
            settingsNode.ChildNodes.Item(0).InnerText = TwitterUserName.Text
            settingsNode.ChildNodes.Item(1).InnerText = txtDeScobleize.Text
            If UseTwitterMobileChkBx.Checked = True Then
                settingsNode.ChildNodes.Item(2).InnerText = "TRUE"
            Else
                settingsNode.ChildNodes.Item(2).InnerText = "FALSE"
            End If
            ' The Decimal is stored as text, which the load handler converts back.
            settingsNode.ChildNodes.Item(3).InnerText = NumericUpDown1.Value
        Next
        ' save the xml file
        xmlSettingsDocument.Save("\Application Data\HelloTwitFace\settings.xml")

        'setup interface stuff
        If txtDeScobleize.Text = "new" Then
            ' A filter of "new" means none is set, so the filtered tab is hidden.
            TwitterTabs.TabPages.Remove(DeScobleizeTab)
        Else
            ' The Contains test prevents the tab from being added twice on repeated saves.
            If Not TwitterTabs.TabPages.Contains(DeScobleizeTab) Then TwitterTabs.TabPages.Add(DeScobleizeTab)
            DeScobleizeTab.Text = "De-" & txtDeScobleize.Text & "'d"
        End If
        If NumericUpDown1.Value <> 0 Then
            'convert refresh time from minutes into milliseconds
            RefreshTimer.Interval = NumericUpDown1.Value * 60000
            RefreshTimer.Enabled = True
        Else
            RefreshTimer.Enabled = False
        End If
        ' Applies the new user name, filter and mode right away rather than waiting for the timer.
        RefreshAll()
        Notification1.Visible = False
        MessageBox.Show("Settings Saved and Applied")
    End Sub

    Private Sub TweetTab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TweetTab.SelectedIndexChanged

        ' Moves focus into the browser of the chosen tab; for the Twitter tab it also picks the
        ' inner tab's browser.
        Select Case TweetTab.SelectedIndex
            Case 0
                WebBrowser1.Focus()
            Case 1
                Select Case TwitterTabs.SelectedIndex
                    Case 0
                        TweetsBrowser.Focus()
                    Case 1
                        DeScobelizerBrowser.Focus()
                End Select
            Case 2
                WebBrowser3.Focus()
            Case 3

        End Select
    End Sub

    Private Sub TwitterTabs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwitterTabs.SelectedIndexChanged
        ' Gives focus to whichever inner Twitter browser was selected.
        Select Case TwitterTabs.SelectedIndex
            Case 0
                TweetsBrowser.Focus()
            Case 1
                DeScobelizerBrowser.Focus()
        End Select
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        StartAppToDate()
    End Sub
    Private Sub StartAppToDate()
        ' Dispose only releases this Process object; the started updater keeps running.
        Dim myProcess As New System.Diagnostics.Process()
        myProcess.StartInfo.FileName = "\windows\apptodate.exe"
        myProcess.Start()
        myProcess.Dispose()
    End Sub

    'checks to see if app is up to date
    Private Sub CheckUpToDate()

        Dim appNode As XmlNode
        Dim xmlSettingsList As XmlNodeList
        Dim xmlSettingsDocument As New XmlDocument
        ' A Version made with no arguments is 0.0, so if the server file has no application node,
        ' ServerVersion stays 0.0 and no prompt appears.
        Dim CurrentVersion As New Version
        Dim ServerSettingsFile As String = ""
        Dim ServerVersion As New Version
        Try
            ' The local file's application children give, by position, the installed version
            ' (child 1) and the server file location (child 3).
            xmlSettingsDocument.Load("\Application Data\AppToDate\htfatd.xml")
            xmlSettingsList = xmlSettingsDocument.SelectNodes("/application")
            For Each appNode In xmlSettingsList
                CurrentVersion = New Version(appNode.ChildNodes.Item(1).InnerText)
                ServerSettingsFile = appNode.ChildNodes.Item(3).InnerText
            Next
            ' If no application node was found above, this loads an empty location and throws.
            xmlSettingsDocument.Load(ServerSettingsFile)
            xmlSettingsList = xmlSettingsDocument.SelectNodes("/application")
            For Each appNode In xmlSettingsList
                ' With several application nodes, the last one's version is used.
                ServerVersion = New Version(appNode.ChildNodes.Item(1).InnerText)
            Next
        Catch objError As Exception
            ' With no network, or a missing or unreadable file, the check is skipped.
            Exit Sub
        End Try

        ' Versions compare part by part as numbers, so "1.10" counts as newer than "1.9".
        If ServerVersion > CurrentVersion Then
            Dim result As Windows.Forms.DialogResult
            result = MessageBox.Show("It looks like HelloTwitFace is a little out of date.  Start AppToDate to update HelloTwitFace?", "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' Declining leaves everything as it was; the check runs again on the next first-run
            ' start.
            If result = Windows.Forms.DialogResult.Yes Then
                StartAppToDate()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fires every configured number of minutes while enabled; an interval of zero leaves it
    ''' disabled, so no ticks arrive.
    ''' </summary>
    Private Sub RefreshTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick
        RefreshAll()
    End Sub
End Class
