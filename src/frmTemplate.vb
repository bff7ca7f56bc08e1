Public Class frmTemplate
    Inherits System.Windows.Forms.Form
End Class
