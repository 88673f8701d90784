' Stand-in for AppToDate, the phone's separate updater program that HelloTwitFace starts as
' \windows\apptodate.exe. It only says that it was started; it updates nothing.
Module AppToDate
    Sub Main()
        Console.WriteLine("AppToDate was started")
    End Sub
End Module
