Public Class frmSubCategory
    Inherits System.Windows.Forms.Form
End Class
