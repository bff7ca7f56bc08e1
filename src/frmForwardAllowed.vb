''' <summary>
''' Edits the forwardallowed table's MobileNo and UserName fields through frmTableEdit.
''' </summary>
Public Class frmForwardAllowed
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Forward Allowed Users", "forwardallowed", "MobileNo", "UserName")
    End Sub
End Class
