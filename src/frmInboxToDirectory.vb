Public Class frmInboxToDirectory
    Inherits System.Windows.Forms.Form
End Class
