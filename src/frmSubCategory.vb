''' <summary>
''' Edits the Category names of subcategory, the list FillCategories reads.
''' </summary>
Public Class frmSubCategory
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Categories", "subcategory", "Category")
    End Sub
End Class
