Public Class frmInbox
    Inherits System.Windows.Forms.Form
End Class
