''' <summary>
''' Sends an init string to a running channel's modem and shows the answer.
''' </summary>
Public Class frmInitModem
    Inherits frmModemTool

    Public Sub New()
        MyBase.New("Initialize Modem", "Init String", "AT+CMGF=0", "Send")
    End Sub

    Protected Overrides Function Act(ByVal channel As SMSClass, ByVal input As String) As String
        Return channel.RunAT(input)
    End Function
End Class
