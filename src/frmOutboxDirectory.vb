Public Class frmOutboxDirectory
    Inherits System.Windows.Forms.Form
End Class
