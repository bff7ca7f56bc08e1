Public Class DirOutboxClass
End Class
