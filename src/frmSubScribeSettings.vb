''' <summary>
''' Edits the subsettings row's subscribe and unsubscribe keywords and replies, with a note on
''' unknown categories.
''' </summary>
Public Class frmSubScribeSettings
    Inherits frmRowSettings

    Public Sub New()
        MyBase.New("Subscribe Settings", "subsettings", "SubKeyword", "UnsubKeyword", "SubReply", "UnsubReply")
        Controls.Add(New Label With {.Text = "A category not in Categories subscribes no one: the message gets the usual auto-reply.", .Left = 10, .Top = 152, .AutoSize = True})
    End Sub
End Class
