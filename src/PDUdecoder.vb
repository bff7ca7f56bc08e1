Public Class PDUdecoder
End Class
