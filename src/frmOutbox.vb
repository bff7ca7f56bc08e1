''' <summary>
''' Outbox folder: the newest OutCount rows of outbox.
''' </summary>
Public Class frmOutbox
    Inherits frmFolder

    Public Sub New()
        MyBase.New("Outbox", "outbox", OutCount)
    End Sub
End Class
