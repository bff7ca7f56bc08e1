Public Class frmNotAllowed
    Inherits System.Windows.Forms.Form
End Class
