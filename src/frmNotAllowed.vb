''' <summary>
''' Edits the notallowed table's MobileNo and UserName fields through frmTableEdit.
''' </summary>
Public Class frmNotAllowed
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Not Allowed Users", "notallowed", "MobileNo", "UserName")
    End Sub
End Class
