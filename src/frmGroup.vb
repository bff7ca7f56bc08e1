Public Class frmGroup
    Inherits System.Windows.Forms.Form
End Class
