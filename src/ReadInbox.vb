Public Class ReadInbox
    Public Sub ReadData()
    End Sub
End Class
