''' <summary>
''' Edits the keyword table's Keyword and Reply fields through frmTableEdit.
''' </summary>
Public Class frmKeyword
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Keywords", "keyword", "Keyword", "Reply")
    End Sub
End Class
