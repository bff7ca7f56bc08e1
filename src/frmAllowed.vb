Public Class frmAllowed
    Inherits System.Windows.Forms.Form
End Class
