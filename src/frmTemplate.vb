''' <summary>
''' Edits the template table, whose only edited field is Message.
''' </summary>
Public Class frmTemplate
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Templates", "template", "Message")
    End Sub
End Class
