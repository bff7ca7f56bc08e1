''' <summary>
''' Edits the allowed table's MobileNo and UserName fields through frmTableEdit.
''' </summary>
Public Class frmAllowed
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Allowed Users", "allowed", "MobileNo", "UserName")
    End Sub
End Class
