''' <summary>
''' Deletes the messages stored on a running channel's SIM.
''' </summary>
Public Class frmDeleteFromSIM
    Inherits frmModemTool

    Public Sub New()
        MyBase.New("Delete From SIM", "", "", "Delete")
    End Sub

    Protected Overrides Function Act(ByVal channel As SMSClass, ByVal input As String) As String
        Return channel.ReadSIM(False) & " message(s) deleted from the SIM."
    End Function
End Class
