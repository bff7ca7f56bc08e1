Public Class frmSubCompose
    Inherits System.Windows.Forms.Form
End Class
