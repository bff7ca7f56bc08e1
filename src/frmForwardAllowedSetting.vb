''' <summary>
''' Edits the forwardallowedsetting row's AllowedOnly and BlockNotAllowed flags as check boxes.
''' </summary>
Public Class frmForwardAllowedSetting
    Inherits frmRowSettings

    Public Sub New()
        MyBase.New("Forward Allowed Setting", "forwardallowedsetting", "?AllowedOnly", "?BlockNotAllowed")
    End Sub
End Class
