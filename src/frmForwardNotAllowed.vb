''' <summary>
''' Edits the forwardnotallowed table's MobileNo and UserName fields through frmTableEdit.
''' </summary>
Public Class frmForwardNotAllowed
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Forward Not Allowed Users", "forwardnotallowed", "MobileNo", "UserName")
    End Sub
End Class
