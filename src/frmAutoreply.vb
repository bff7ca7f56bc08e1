Public Class frmAutoreply
    Inherits System.Windows.Forms.Form
End Class
