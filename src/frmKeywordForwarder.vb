''' <summary>
''' Edits the keywordforward table's Keyword and ForwardTo fields through frmTableEdit.
''' </summary>
Public Class frmKeywordForwarder
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Keyword Forwarder", "keywordforward", "Keyword", "ForwardTo")
    End Sub
End Class
