Namespace SMS.Encoder
    ''' <summary>
    ''' SMS-SUBMIT settings offered by frmSettings1's "PDU Mode Settings", and the PDU encoder.
    ''' </summary>
    Public Class SMS
        ''' <summary>
        ''' Relative validity period octet (TP-VP).
        ''' </summary>
        Public Enum ENUM_TP_VALID_PERIOD
            OneHour = 11
            ThreeHours = 29
            SixHours = 71
            TwelveHours = 143
            OneDay = 167
            OneWeek = 196
            Maximum = 255
        End Enum

        ''' <summary>
        ''' Data coding scheme (TP-DCS).
        ''' </summary>
        Public Enum ENUM_TP_DCS
            DefaultAlphabet = 0
            UCS2 = 8
        End Enum

        ''' <summary>
        ''' Validity period format bits of the first octet (TP-VPF).
        ''' </summary>
        Public Enum ENUM_TP_VPF
            None = 0
            Relative_Format = 16
        End Enum

        ''' <summary>
        ''' The GSM 7-bit default alphabet (index = septet; 27 escapes to the extension table).
        ''' </summary>
        Friend Shared ReadOnly Alphabet As String = "@£$¥èéùìòÇ" & vbLf & "Øø" & vbCr & "ÅåΔ_ΦΓΛΩΠΨΣΘΞ" & ChrW(27) & "ÆæßÉ !""#¤%&'()*+,-./0123456789:;<=>?¡ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÑÜ§¿abcdefghijklmnopqrstuvwxyzäöñüà"
        Friend Shared ReadOnly Ext As String = "^{}\[~]|€"
        Friend Shared ReadOnly ExtCode() As Integer = {20, 40, 41, 47, 60, 61, 62, 64, 101}

        ''' <summary>
        ''' The SMS-SUBMIT PDU of a text in the GSM 7-bit default alphabet (a character outside it
        ''' goes as "?"), with an empty SMSC part so the modem uses its own: AT+CMGS takes
        ''' PDU.Length \ 2 - 1. A number starting with "+" goes as international.
        ''' </summary>
        Public Shared Function GetPDU(ByVal number As String, ByVal text As String, ByVal validity As ENUM_TP_VALID_PERIOD, ByVal reference As Integer, ByVal statusReport As Boolean) As String
            Dim digits As String = number.TrimStart("+"c)
            Dim septets As New List(Of Integer)
            For Each ch As Char In text
                If Alphabet.IndexOf(ch) >= 0 Then
                    septets.Add(Alphabet.IndexOf(ch))
                ElseIf Ext.IndexOf(ch) >= 0 Then
                    septets.AddRange({27, ExtCode(Ext.IndexOf(ch))})
                Else
                    septets.Add(63)
                End If
            Next
            Dim packed((septets.Count * 7 + 7) \ 8) As Integer
            For i As Integer = 0 To septets.Count - 1
                packed(i * 7 \ 8) = packed(i * 7 \ 8) Or (septets(i) << (i * 7 Mod 8)) And 255
                packed(i * 7 \ 8 + 1) = packed(i * 7 \ 8 + 1) Or septets(i) >> (8 - i * 7 Mod 8)
            Next
            Dim first As Integer = 1 Or ENUM_TP_VPF.Relative_Format Or If(statusReport, 32, 0)
            Return "00" & Hex2(first, reference And 255, digits.Length) & If(number.StartsWith("+"), "91", "81") & Swap(digits) &
                Hex2(0, ENUM_TP_DCS.DefaultAlphabet, validity, septets.Count) & Hex2(packed.Take((septets.Count * 7 + 7) \ 8).ToArray())
        End Function

        Private Shared Function Hex2(ByVal ParamArray octets() As Integer) As String
            Return String.Concat(octets.Select(Function(o) o.ToString("X2")))
        End Function

        ''' <summary>
        ''' Swaps the two digits of each octet (semi-octets), padding an odd count with "F".
        ''' </summary>
        Friend Shared Function Swap(ByVal digits As String) As String
            If digits.Length Mod 2 = 1 Then digits &= "F"
            Dim r As New System.Text.StringBuilder
            For i As Integer = 0 To digits.Length - 1 Step 2
                r.Append(digits(i + 1)).Append(digits(i))
            Next
            Return r.ToString()
        End Function

        ''' <summary>
        ''' The text of count septets packed from octet start on.
        ''' </summary>
        Friend Shared Function Unpack(ByVal o() As Integer, ByVal start As Integer, ByVal count As Integer) As String
            Dim r As New System.Text.StringBuilder
            Dim esc As Boolean
            For i As Integer = 0 To count - 1
                Dim q As Integer = start + i * 7 \ 8
                Dim v As Integer = ((o(q) Or If(q + 1 < o.Length, o(q + 1), 0) << 8) >> (i * 7 Mod 8)) And 127
                If esc Then
                    r.Append(Ext(Array.IndexOf(ExtCode, v)))
                ElseIf v <> 27 Then
                    r.Append(Alphabet(v))
                End If
                esc = v = 27 AndAlso Not esc
            Next
            Return r.ToString()
        End Function
    End Class
End Namespace
