' Stand-in GSM modem in PDU mode on stdin/stdout (socat puts it behind a pseudo-terminal).
' Arguments: its folder and IMEI. Logs each sent message as "number<TAB>text" in <folder>/sent.log;
' offers the files a tester drops in <folder>/inbox (*.txt: first line the sender, then the text)
' as received messages for AT+CMGL and deletes them on AT+CMGD.
Imports System.IO
Imports System.Text

Module GsmModem
    ReadOnly GSM As String = "@£$¥èéùìòÇ" & vbLf & "Øø" & vbCr & "ÅåΔ_ΦΓΛΩΠΨΣΘΞ" & ChrW(27) & "ÆæßÉ !""#¤%&'()*+,-./0123456789:;<=>?¡ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÑÜ§¿abcdefghijklmnopqrstuvwxyzäöñüà"
    ReadOnly EXT As String = "^{}\[~]|€"
    ReadOnly EXTV() As Integer = {20, 40, 41, 47, 60, 61, 62, 64, 101}
    ReadOnly Output As Stream = Console.OpenStandardOutput()
    ReadOnly Sim As New Dictionary(Of Integer, String)
    Dim Folder, Imei As String
    Dim Balance As Decimal = 100
    Dim Sent As Integer
    Dim Waiting As Boolean

    Sub Main(ByVal args() As String)
        Folder = args(0)
        Imei = args(1)
        Directory.CreateDirectory(Path.Combine(Folder, "inbox"))
        Dim input As Stream = Console.OpenStandardInput()
        Dim line As New StringBuilder
        Do
            Dim b As Integer = input.ReadByte()
            If b < 0 Then Exit Do
            If b = 13 OrElse b = 10 OrElse b = 26 OrElse b = 27 Then
                If line.Length > 0 OrElse Waiting Then Answer(line.ToString(), b)
                line.Clear()
            Else
                line.Append(ChrW(b))
            End If
        Loop
    End Sub

    Sub Answer(ByVal cmd As String, ByVal term As Integer)
        Dim c As String = cmd.ToUpper()
        If Waiting Then
            If term = 13 OrElse term = 10 Then Return
            Waiting = False
            If term = 26 Then Submit(cmd) Else Reply("")
        ElseIf c.StartsWith("AT+CMGS=") Then
            ' The length given after AT+CMGS= is ignored here; the PDU is read whatever its size,
            ' where a real modem reads the stated length.
            Waiting = True
            Write(vbCrLf & "> ")
        ElseIf c = "AT+CGSN" Then
            Reply(Imei)
        ElseIf c = "AT+CSQ" Then
            ' Signal is fixed at 21,0 in this stub, where a real modem reports its current
            ' reception.
            Reply("+CSQ: 21,0")
        ElseIf c.StartsWith("AT+CMGL") Then
            Dim s As New StringBuilder
            ' Every dropped file is listed whatever status AT+CMGL asks for, and each is always
            ' marked 0, where a real modem filters by the requested status.
            For Each k As Integer In Scan()
                Dim pdu As String = Deliver(Sim(k))
                s.Append("+CMGL: " & k & ",0,," & (pdu.Length \ 2 - 8) & vbCrLf & pdu & vbCrLf)
            Next
            Reply(s.ToString().TrimEnd())
        ElseIf c.StartsWith("AT+CMGD=") Then
            Dim k As Integer = Val(c.Substring(8))
            Scan()
            If Sim.ContainsKey(k) Then
                File.Delete(Sim(k))
                Sim.Remove(k)
            End If
            Reply("")
        ElseIf c.StartsWith("AT+CUSD=") Then
            ' Any USSD code gets this balance text, which starts at 100 and falls by 0.5 per sent
            ' message, where a real network answers according to the code sent.
            Reply("+CUSD: 0,""Your balance is Rs " & Balance.ToString("0.00") & """,15")
        ElseIf c.StartsWith("AT") Then
            ' Any other AT command gets OK here, where a real modem answers ERROR to commands it
            ' does not support.
            Reply("")
        Else
            Write(vbCrLf & "ERROR" & vbCrLf)
        End If
    End Sub

    Sub Reply(ByVal text As String)
        Write(If(text = "", "", vbCrLf & text & vbCrLf) & vbCrLf & "OK" & vbCrLf)
    End Sub

    Sub Write(ByVal s As String)
        Dim b() As Byte = Encoding.ASCII.GetBytes(s)
        Output.Write(b, 0, b.Length)
        Output.Flush()
    End Sub

    ''' <summary>
    ''' Gives each dropped file a SIM index on first sight; returns the indexes in order.
    ''' </summary>
    Function Scan() As List(Of Integer)
        For Each f As String In Directory.GetFiles(Path.Combine(Folder, "inbox"), "*.txt").OrderBy(Function(x) x)
            If Not Sim.ContainsValue(f) Then Sim(Enumerable.Range(1, 999).First(Function(k) Not Sim.ContainsKey(k))) = f
        Next
        For Each k As Integer In Sim.Keys.ToList()
            If Not File.Exists(Sim(k)) Then Sim.Remove(k)
        Next
        Return Sim.Keys.OrderBy(Function(k) k).ToList()
    End Function

    ''' <summary>
    ''' Reads an SMS-SUBMIT PDU (with its SMSC part), logs number and text, answers +CMGS.
    ''' </summary>
    Sub Submit(ByVal pdu As String)
        Try
            Dim o() As Integer = Enumerable.Range(0, pdu.Length \ 2).Select(Function(i) Convert.ToInt32(pdu.Substring(2 * i, 2), 16)).ToArray()
            Dim p As Integer = o(0) + 1
            Dim first As Integer = o(p)
            Dim digits As Integer = o(p + 2)
            If digits = 0 Then Throw New Exception()
            Dim num As String = If(o(p + 3) = &H91, "+", "") & Swap(pdu.Substring(2 * (p + 4), 2 * ((digits + 1) \ 2))).Substring(0, digits)
            p += 4 + (digits + 1) \ 2 + 2
            Dim vpf As Integer = (first >> 3) And 3
            p += If(vpf = 2, 1, If(vpf = 0, 0, 7))
            Dim text As New StringBuilder
            Dim esc As Boolean
            For i As Integer = 0 To o(p) - 1
                Dim q As Integer = p + 1 + i * 7 \ 8
                Dim v As Integer = ((o(q) Or If(q + 1 < o.Length, o(q + 1), 0) << 8) >> (i * 7 Mod 8)) And &H7F
                If esc Then text.Append(EXT(Array.IndexOf(EXTV, v))) Else If v <> 27 Then text.Append(GSM(v))
                esc = v = 27 AndAlso Not esc
            Next
            File.AppendAllText(Path.Combine(Folder, "sent.log"), num & vbTab & text.ToString() & vbLf)
            Sent += 1
            Balance -= 0.5D
            Reply("+CMGS: " & Sent)
        Catch
            Write(vbCrLf & "+CMS ERROR: 304" & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' A dropped file as an SMS-DELIVER PDU (with an SMSC part), GSM 7-bit text.
    ''' </summary>
    Function Deliver(ByVal f As String) As String
        Dim parts() As String = File.ReadAllText(f).Replace(vbCr, "").Split(New Char() {vbLf(0)}, 2)
        Dim num As String = parts(0).Trim()
        Dim text As String = If(parts.Length > 1, parts(1).TrimEnd(vbLf(0)), "")
        Dim septets As New List(Of Integer)
        For Each ch As Char In text
            If GSM.IndexOf(ch) >= 0 Then
                septets.Add(GSM.IndexOf(ch))
            ElseIf EXT.IndexOf(ch) >= 0 Then
                septets.AddRange({27, EXTV(EXT.IndexOf(ch))})
            Else
                septets.Add(63)
            End If
        Next
        Dim packed(septets.Count * 7 \ 8 + 1) As Integer
        For i As Integer = 0 To septets.Count - 1
            packed(i * 7 \ 8) = packed(i * 7 \ 8) Or (septets(i) << (i * 7 Mod 8)) And &HFF
            packed(i * 7 \ 8 + 1) = packed(i * 7 \ 8 + 1) Or septets(i) >> (8 - i * 7 Mod 8)
        Next
        Dim ud As String = String.Concat(packed.Take((septets.Count * 7 + 7) \ 8).Select(Function(x) x.ToString("X2")))
        Dim digits As String = num.TrimStart("+"c)
        Return "07919189000000F1" & "04" & digits.Length.ToString("X2") & If(num.StartsWith("+"), "91", "81") & Swap(digits) &
            "0000" & Swap(File.GetLastWriteTime(f).ToString("yyMMddHHmmss")) & "00" & septets.Count.ToString("X2") & ud
    End Function

    Function Swap(ByVal digits As String) As String
        If digits.Length Mod 2 = 1 Then digits &= "F"
        Dim r As New StringBuilder
        For i As Integer = 0 To digits.Length - 1 Step 2
            r.Append(digits(i + 1)).Append(digits(i))
        Next
        Return r.ToString()
    End Function
End Module
