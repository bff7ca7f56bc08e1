Public Class frmHttpSettings
    Inherits System.Windows.Forms.Form
End Class
