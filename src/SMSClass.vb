Public Class SMSClass
End Class
