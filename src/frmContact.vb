''' <summary>
''' Edits contacts through frmTableEdit: ContactName, MobileNo, and GroupName given as
''' "GroupName=groups".
''' </summary>
Public Class frmContact
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Contacts", "contacts", "ContactName", "MobileNo", "GroupName=groups")
    End Sub
End Class
