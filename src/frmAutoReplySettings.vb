''' <summary>
''' Edits the DefaultReply text in the one-row autoreplysettings table.
''' </summary>
Public Class frmAutoReplySettings
    Inherits frmRowSettings

    Public Sub New()
        MyBase.New("AutoReply Settings", "autoreplysettings", "DefaultReply")
    End Sub
End Class
