Public Class frmReadFromWeb
    Inherits System.Windows.Forms.Form
End Class
