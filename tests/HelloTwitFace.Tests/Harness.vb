''' <summary>
''' What the tests share: files put in place and back, answers to the program's message boxes, and
''' what started programs print.
''' </summary>
Module Harness
    Public Const SettingsFile As String = "/Application Data/HelloTwitFace/settings.xml"
    Public Const InstalledVersionFile As String = "/Application Data/AppToDate/htfatd.xml"
    Public ReadOnly TimelineFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/web/twitter.com/statuses/friends_timeline/")

    Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer

    ''' <summary>Writes the file, runs the body, and puts back what was there before, or nothing.</summary>
    Sub WithFile(ByVal path As String, ByVal content As String, ByVal body As Action)
        Dim old As String = If(IO.File.Exists(path), IO.File.ReadAllText(path), Nothing)
        IO.File.WriteAllText(path, content)
        Try
            body()
        Finally
            If old Is Nothing Then IO.File.Delete(path) Else IO.File.WriteAllText(path, old)
        End Try
    End Sub

    Sub WithSettings(ByVal user As String, ByVal person As String, ByVal mobile As String, ByVal minutes As Integer, ByVal body As Action)
        WithFile(SettingsFile, "<settings><user>" & user & "</user><person>" & person & "</person><mobile>" & mobile & "</mobile><minutes>" & minutes & "</minutes></settings>", body)
    End Sub

    ''' <summary>A timeline with one status by each screen name, in the shape the program reads by position.</summary>
    Function Timeline(ByVal ParamArray screenNames() As String) As String
        Dim statuses As String = ""
        For Each screenName As String In screenNames
            statuses &= "<status><created_at>Mon</created_at><id>7</id><text>hi</text><source>web</source><truncated>false</truncated><in_reply_to_status_id/><in_reply_to_user_id/>" &
                "<user><id>9</id><name>N</name><screen_name>" & screenName & "</screen_name><location/><description/><profile_image_url/><url/></user></status>"
        Next
        Return "<statuses>" & statuses & "</statuses>"
    End Function

    ''' <summary>Shows the form, so that its Load runs, and closes it after the body.</summary>
    Sub WithForm(ByVal body As Action(Of HelloTwitFace))
        Dim form As New HelloTwitFace()
        Try
            form.Show()
            body(form)
        Finally
            form.RefreshTimer.Enabled = False
            form.Dispose()
        End Try
    End Sub

    ''' <summary>Answers every message box shown while the body runs, and returns their texts.</summary>
    Function Answering(ByVal answer As DialogResult, ByVal body As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim box As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If box Is Nothing Then Return
                                   texts.Add(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                   box.DialogResult = answer
                               End Sub
        timer.Start()
        Try
            body()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>What programs started by the body print, waiting up to 20 seconds for the first output.</summary>
    Function Printed(ByVal body As Action) As String
        Dim path As String = IO.Path.GetTempFileName()
        Using file As New IO.FileStream(path, IO.FileMode.Open)
            Dim saved As Integer = dup(1)
            dup2(file.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
            Try
                body()
                Dim deadline As Date = Now.AddSeconds(20)
                While New IO.FileInfo(path).Length = 0 AndAlso Now < deadline
                    Threading.Thread.Sleep(100)
                End While
            Finally
                dup2(saved, 1)
            End Try
        End Using
        Printed = IO.File.ReadAllText(path)
        IO.File.Delete(path)
    End Function
End Module
