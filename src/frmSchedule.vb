Public Class frmSchedule
    Inherits System.Windows.Forms.Form
End Class
