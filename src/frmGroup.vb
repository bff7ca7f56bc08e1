''' <summary>
''' Edits the groups table's GroupName field through frmTableEdit.
''' </summary>
Public Class frmGroup
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Groups", "groups", "GroupName")
    End Sub
End Class
