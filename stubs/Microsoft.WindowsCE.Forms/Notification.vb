' Stand-in for the Compact Framework's Microsoft.WindowsCE.Forms.Notification, the phone's
' notification balloon. There is no such device here: it keeps the values the program sets and
' shows nothing.
Namespace Microsoft.WindowsCE.Forms
    Public Class Notification
        Inherits System.ComponentModel.Component

        Public Property Caption As String
        Public Property Text As String
        Public Property Visible As Boolean
    End Class
End Namespace
