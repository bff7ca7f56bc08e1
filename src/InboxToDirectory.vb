Public Class InboxToDirectory
End Class
