Public Class frmContact
    Inherits System.Windows.Forms.Form
End Class
