''' <summary>
''' Edits the UserName and Password rows of the httpusers table.
''' </summary>
Public Class frmUserManagement
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("User Management", "httpusers", "UserName", "Password")
    End Sub
End Class
