''' <summary>
''' Sends a USSD code on a running channel and shows the network's answer.
''' </summary>
Public Class frmCheckBalance
    Inherits frmModemTool

    Public Sub New()
        MyBase.New("Check Balance", "USSD Code", "*123#", "Check")
    End Sub

    Protected Overrides Function Act(ByVal channel As SMSClass, ByVal input As String) As String
        Dim answer As String = channel.RunAT("AT+CUSD=1,""" & input & """,15")
        Dim q() As String = answer.Split(""""c)
        Return If(q.Length > 2, q(1), answer)
    End Function
End Class
