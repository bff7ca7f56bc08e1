Public Class ScheduleThread
    Public Sub Schedule()
    End Sub
End Class
