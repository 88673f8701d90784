<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelloTwitFace
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.SettingsAbout = New System.Windows.Forms.TabPage
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Settings = New System.Windows.Forms.TabPage
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSaveSettings = New System.Windows.Forms.Button
        Me.txtDeScobleize = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblTwitterUserName = New System.Windows.Forms.Label
        Me.TwitterUserName = New System.Windows.Forms.TextBox
        Me.UseTwitterMobileChkBx = New System.Windows.Forms.CheckBox
        Me.About = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.FaceBookTab = New System.Windows.Forms.TabPage
        Me.WebBrowser3 = New System.Windows.Forms.WebBrowser
        Me.TwitterTab = New System.Windows.Forms.TabPage
        Me.TwitterTabs = New System.Windows.Forms.TabControl
        Me.TweetsTab = New System.Windows.Forms.TabPage
        Me.TweetsBrowser = New System.Windows.Forms.WebBrowser
        Me.DeScobleizeTab = New System.Windows.Forms.TabPage
        Me.DeScobelizerBrowser = New System.Windows.Forms.WebBrowser
        Me.HelloTxtTab = New System.Windows.Forms.TabPage
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.TweetTab = New System.Windows.Forms.TabControl
        Me.RefreshTimer = New System.Windows.Forms.Timer
        Me.Notification1 = New Microsoft.WindowsCE.Forms.Notification
        Me.SettingsAbout.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Settings.SuspendLayout()
        Me.About.SuspendLayout()
        Me.FaceBookTab.SuspendLayout()
        Me.TwitterTab.SuspendLayout()
        Me.TwitterTabs.SuspendLayout()
        Me.TweetsTab.SuspendLayout()
        Me.DeScobleizeTab.SuspendLayout()
        Me.HelloTxtTab.SuspendLayout()
        Me.TweetTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem3)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem10)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem1.Text = "Navigation"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "Back"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Home"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "Refresh All"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Quit"
        '
        'SettingsAbout
        '
        Me.SettingsAbout.AutoScroll = True
        Me.SettingsAbout.Controls.Add(Me.TabControl1)
        Me.SettingsAbout.Location = New System.Drawing.Point(0, 0)
        Me.SettingsAbout.Name = "SettingsAbout"
        Me.SettingsAbout.Size = New System.Drawing.Size(240, 245)
        Me.SettingsAbout.Text = "Settings"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Settings)
        Me.TabControl1.Controls.Add(Me.About)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 242)
        Me.TabControl1.TabIndex = 0
        '
        'Settings
        '
        Me.Settings.Controls.Add(Me.NumericUpDown1)
        Me.Settings.Controls.Add(Me.Label7)
        Me.Settings.Controls.Add(Me.Label6)
        Me.Settings.Controls.Add(Me.btnSaveSettings)
        Me.Settings.Controls.Add(Me.txtDeScobleize)
        Me.Settings.Controls.Add(Me.Label5)
        Me.Settings.Controls.Add(Me.lblTwitterUserName)
        Me.Settings.Controls.Add(Me.TwitterUserName)
        Me.Settings.Controls.Add(Me.UseTwitterMobileChkBx)
        Me.Settings.Location = New System.Drawing.Point(0, 0)
        Me.Settings.Name = "Settings"
        Me.Settings.Size = New System.Drawing.Size(240, 219)
        Me.Settings.Text = "Settings"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(151, 139)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(82, 22)
        Me.NumericUpDown1.TabIndex = 11
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 31)
        Me.Label7.Text = "Refresh all pages every (minutes):"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(43, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(194, 46)
        Me.Label6.Text = "I don't like this new twitter page, give me the mobile twitter web page, like in " & _
            "version 1.0"
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(37, 186)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(167, 20)
        Me.btnSaveSettings.TabIndex = 5
        Me.btnSaveSettings.Text = "Save and Apply Settings"
        '
        'txtDeScobleize
        '
        Me.txtDeScobleize.Location = New System.Drawing.Point(117, 34)
        Me.txtDeScobleize.Name = "txtDeScobleize"
        Me.txtDeScobleize.Size = New System.Drawing.Size(116, 21)
        Me.txtDeScobleize.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 34)
        Me.Label5.Text = "De-Scobleize this person:"
        '
        'lblTwitterUserName
        '
        Me.lblTwitterUserName.Location = New System.Drawing.Point(5, 9)
        Me.lblTwitterUserName.Name = "lblTwitterUserName"
        Me.lblTwitterUserName.Size = New System.Drawing.Size(112, 20)
        Me.lblTwitterUserName.Text = "Twitter User Name:"
        '
        'TwitterUserName
        '
        Me.TwitterUserName.Location = New System.Drawing.Point(117, 7)
        Me.TwitterUserName.Name = "TwitterUserName"
        Me.TwitterUserName.Size = New System.Drawing.Size(116, 21)
        Me.TwitterUserName.TabIndex = 1
        '
        'UseTwitterMobileChkBx
        '
        Me.UseTwitterMobileChkBx.Location = New System.Drawing.Point(5, 77)
        Me.UseTwitterMobileChkBx.Name = "UseTwitterMobileChkBx"
        Me.UseTwitterMobileChkBx.Size = New System.Drawing.Size(25, 27)
        Me.UseTwitterMobileChkBx.TabIndex = 0
        '
        'About
        '
        Me.About.Controls.Add(Me.Label3)
        Me.About.Controls.Add(Me.Button1)
        Me.About.Controls.Add(Me.Label4)
        Me.About.Controls.Add(Me.Label2)
        Me.About.Controls.Add(Me.Label1)
        Me.About.Location = New System.Drawing.Point(0, 0)
        Me.About.Name = "About"
        Me.About.Size = New System.Drawing.Size(240, 219)
        Me.About.Text = "About"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(220, 62)
        Me.Label3.Text = "To get the latest HelloTwitFace news go to http://appnews.example and subscribe to " & _
            "twitter updates by @appnewsfeed"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(31, 193)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(179, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Start AppToDate"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(7, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(226, 47)
        Me.Label4.Text = "HelloTwitFace includes AppToDate Support to keep up to date click the button belo" & _
            "w"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(7, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(226, 50)
        Me.Label2.Text = "A simple application for managing Twitter and Facebook status from HelloTxt"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(13, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 20)
        Me.Label1.Text = "HelloTwitFace"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FaceBookTab
        '
        Me.FaceBookTab.Controls.Add(Me.WebBrowser3)
        Me.FaceBookTab.Location = New System.Drawing.Point(0, 0)
        Me.FaceBookTab.Name = "FaceBookTab"
        Me.FaceBookTab.Size = New System.Drawing.Size(240, 245)
        Me.FaceBookTab.Text = "facebook"
        '
        'WebBrowser3
        '
        Me.WebBrowser3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser3.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser3.Name = "WebBrowser3"
        Me.WebBrowser3.Size = New System.Drawing.Size(240, 245)
        Me.WebBrowser3.Url = New System.Uri("http://m.facebook.com")
        '
        'TwitterTab
        '
        Me.TwitterTab.Controls.Add(Me.TwitterTabs)
        Me.TwitterTab.Location = New System.Drawing.Point(0, 0)
        Me.TwitterTab.Name = "TwitterTab"
        Me.TwitterTab.Size = New System.Drawing.Size(240, 245)
        Me.TwitterTab.Text = "twitter"
        '
        'TwitterTabs
        '
        Me.TwitterTabs.Controls.Add(Me.TweetsTab)
        Me.TwitterTabs.Controls.Add(Me.DeScobleizeTab)
        Me.TwitterTabs.Location = New System.Drawing.Point(0, 0)
        Me.TwitterTabs.Name = "TwitterTabs"
        Me.TwitterTabs.SelectedIndex = 0
        Me.TwitterTabs.Size = New System.Drawing.Size(240, 242)
        Me.TwitterTabs.TabIndex = 0
        '
        'TweetsTab
        '
        Me.TweetsTab.Controls.Add(Me.TweetsBrowser)
        Me.TweetsTab.Location = New System.Drawing.Point(0, 0)
        Me.TweetsTab.Name = "TweetsTab"
        Me.TweetsTab.Size = New System.Drawing.Size(240, 219)
        Me.TweetsTab.Text = "Tweets"
        '
        'TweetsBrowser
        '
        Me.TweetsBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TweetsBrowser.Location = New System.Drawing.Point(0, 0)
        Me.TweetsBrowser.Name = "TweetsBrowser"
        Me.TweetsBrowser.Size = New System.Drawing.Size(240, 219)
        Me.TweetsBrowser.Url = New System.Uri("http://m.twitter.com")
        '
        'DeScobleizeTab
        '
        Me.DeScobleizeTab.Controls.Add(Me.DeScobelizerBrowser)
        Me.DeScobleizeTab.Location = New System.Drawing.Point(0, 0)
        Me.DeScobleizeTab.Name = "DeScobleizeTab"
        Me.DeScobleizeTab.Size = New System.Drawing.Size(232, 216)
        Me.DeScobleizeTab.Text = "DeScobleize'd"
        '
        'DeScobelizerBrowser
        '
        Me.DeScobelizerBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DeScobelizerBrowser.Location = New System.Drawing.Point(0, 0)
        Me.DeScobelizerBrowser.Name = "DeScobelizerBrowser"
        Me.DeScobelizerBrowser.Size = New System.Drawing.Size(232, 216)
        '
        'HelloTxtTab
        '
        Me.HelloTxtTab.Controls.Add(Me.WebBrowser1)
        Me.HelloTxtTab.Location = New System.Drawing.Point(0, 0)
        Me.HelloTxtTab.Name = "HelloTxtTab"
        Me.HelloTxtTab.Size = New System.Drawing.Size(240, 245)
        Me.HelloTxtTab.Text = "HelloTxt"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(240, 245)
        Me.WebBrowser1.Url = New System.Uri("http://m.hellotxt.com")
        '
        'TweetTab
        '
        Me.TweetTab.Controls.Add(Me.HelloTxtTab)
        Me.TweetTab.Controls.Add(Me.TwitterTab)
        Me.TweetTab.Controls.Add(Me.FaceBookTab)
        Me.TweetTab.Controls.Add(Me.SettingsAbout)
        Me.TweetTab.Location = New System.Drawing.Point(0, 0)
        Me.TweetTab.Name = "TweetTab"
        Me.TweetTab.SelectedIndex = 0
        Me.TweetTab.Size = New System.Drawing.Size(240, 268)
        Me.TweetTab.TabIndex = 0
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Enabled = True
        Me.RefreshTimer.Interval = 60000
        '
        'Notification1
        '
        Me.Notification1.Caption = "HelloTwitFace"
        Me.Notification1.Text = ""
        '
        'HelloTwitFace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TweetTab)
        Me.Menu = Me.mainMenu1
        Me.Name = "HelloTwitFace"
        Me.Text = "HelloTwitFace"
        Me.SettingsAbout.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Settings.ResumeLayout(False)
        Me.About.ResumeLayout(False)
        Me.FaceBookTab.ResumeLayout(False)
        Me.TwitterTab.ResumeLayout(False)
        Me.TwitterTabs.ResumeLayout(False)
        Me.TweetsTab.ResumeLayout(False)
        Me.DeScobleizeTab.ResumeLayout(False)
        Me.HelloTxtTab.ResumeLayout(False)
        Me.TweetTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents SettingsAbout As System.Windows.Forms.TabPage
    Friend WithEvents FaceBookTab As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser3 As System.Windows.Forms.WebBrowser
    Friend WithEvents TwitterTab As System.Windows.Forms.TabPage
    Friend WithEvents TwitterTabs As System.Windows.Forms.TabControl
    Friend WithEvents TweetsTab As System.Windows.Forms.TabPage
    Friend WithEvents TweetsBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents DeScobleizeTab As System.Windows.Forms.TabPage
    Friend WithEvents DeScobelizerBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents HelloTxtTab As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents TweetTab As System.Windows.Forms.TabControl
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents About As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Settings As System.Windows.Forms.TabPage
    Friend WithEvents UseTwitterMobileChkBx As System.Windows.Forms.CheckBox
    Friend WithEvents txtDeScobleize As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTwitterUserName As System.Windows.Forms.Label
    Friend WithEvents TwitterUserName As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Notification1 As Microsoft.WindowsCE.Forms.Notification

End Class
