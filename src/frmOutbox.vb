Public Class frmOutbox
    Inherits System.Windows.Forms.Form
End Class
