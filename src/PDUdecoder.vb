''' <summary>
''' Reads an SMS-DELIVER PDU as AT+CMGL lists it (SMSC part first): the sender and the text
''' (GSM 7-bit default alphabet, or UCS2).
''' </summary>
Public Class PDUdecoder
    Public Number, Text As String

    Public Sub New(ByVal pdu As String)
        Dim o() As Integer = Enumerable.Range(0, pdu.Length \ 2).Select(Function(i) Convert.ToInt32(pdu.Substring(2 * i, 2), 16)).ToArray()
        Dim p As Integer = o(0) + 2
        Dim digits As Integer = o(p)
        Number = If(o(p + 1) = &H91, "+", "") & SMS.Encoder.SMS.Swap(pdu.Substring(2 * p + 4, 2 * ((digits + 1) \ 2))).Substring(0, digits)
        p += 2 + (digits + 1) \ 2
        Dim dcs As Integer = o(p + 1)
        p += 9
        If (dcs And 12) = 8 Then
            Text = System.Text.Encoding.BigEndianUnicode.GetString(o.Skip(p + 1).Take(o(p)).Select(Function(x) CByte(x)).ToArray())
        Else
            Text = SMS.Encoder.SMS.Unpack(o, p + 1, o(p))
        End If
    End Sub
End Class
