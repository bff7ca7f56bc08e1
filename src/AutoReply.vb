Public Class AutoReply
    Public Sub Reply()
    End Sub
End Class
