''' <summary>
''' Edits the forward table's MobileNo and ForwardTo fields through frmTableEdit.
''' </summary>
Public Class frmForward
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Mobile Forwarder", "forward", "MobileNo", "ForwardTo")
    End Sub
End Class
