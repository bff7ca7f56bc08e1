Public Class frmSubCategoryInfo
    Inherits System.Windows.Forms.Form
End Class
