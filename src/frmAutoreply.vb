''' <summary>
''' Folder view of the newest AutoreplyDetails rows, at most AutoReplyCount of them.
''' </summary>
Public Class frmAutoreply
    Inherits frmFolder

    Public Sub New()
        MyBase.New("Auto Reply Entries", "AutoreplyDetails", AutoReplyCount)
    End Sub
End Class
