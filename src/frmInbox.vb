''' <summary>
''' Inbox folder: the newest InCount rows of Received.
''' </summary>
Public Class frmInbox
    Inherits frmFolder

    Public Sub New()
        MyBase.New("Inbox", "Received", InCount)
    End Sub
End Class
