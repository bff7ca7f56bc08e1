Public Class frmKeywordForwarder
    Inherits System.Windows.Forms.Form
End Class
