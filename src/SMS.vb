Namespace SMS.Encoder
    ''' <summary>
    ''' SMS-SUBMIT settings offered by frmSettings1's "PDU Mode Settings".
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
    End Class
End Namespace
