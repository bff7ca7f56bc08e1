''' <summary>
''' Edits the allowedsetting row's AllowedOnly and BlockNotAllowed flags as check boxes.
''' </summary>
Public Class frmAllowedSetting
    Inherits frmRowSettings

    Public Sub New()
        MyBase.New("Allowed Setting", "allowedsetting", "?AllowedOnly", "?BlockNotAllowed")
    End Sub
End Class
