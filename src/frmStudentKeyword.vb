''' <summary>
''' Edits studentkeyword rows: Keyword, MobileNo and Reply as three text boxes.
''' </summary>
Public Class frmStudentKeyword
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Mobile Keywords", "studentkeyword", "Keyword", "MobileNo", "Reply")
    End Sub
End Class
