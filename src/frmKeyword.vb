Public Class frmKeyword
    Inherits System.Windows.Forms.Form
End Class
