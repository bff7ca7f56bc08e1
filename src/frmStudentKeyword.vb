Public Class frmStudentKeyword
    Inherits System.Windows.Forms.Form
End Class
