Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' One GSM modem channel in PDU mode. Run (on thrSMSCall(Channel)) sends the Pending
''' outbox rows of this channel or 'Any', highest Priority first, and every rdelay moves the
''' messages stored on the SIM into Received, until SMSflag(Channel) is True.
''' </summary>
Public Class SMSClass
    Public ReadOnly Channel As Integer
    Public ReadOnly PortName As String
    Public IMEI, Signal As String
    Private Port As SerialPort
    Private ReadOnly db As New OleDbConnection
    Private ReadOnly lk As New Object

    Public Sub New(ByVal channel As Integer, ByVal portName As String)
        Me.Channel = channel
        Me.PortName = portName
    End Sub

    ''' <summary>
    ''' Starts one channel per `ports` row that is not running (SMS Detail's Start, AutoStart).
    ''' </summary>
    Public Shared Sub StartChannels()
        com = New OleDbCommand("select Channel, PortName from ports order by Channel", con)
        dr = com.ExecuteReader
        While dr.Read
            Dim i As Integer = dr(0)
            If thrSMSCall(i) Is Nothing OrElse Not thrSMSCall(i).IsAlive Then
                SMSflag(i) = False
                objSMSCallClass(i) = New SMSClass(i, dr(1).ToString)
                thrSMSCall(i) = New Thread(AddressOf objSMSCallClass(i).Run)
                thrSMSCall(i).IsBackground = True
                thrSMSCall(i).Start()
            End If
        End While
        dr.Close()
    End Sub

    Public Shared Sub StopChannels()
        For i As Integer = 0 To 10
            SMSflag(i) = True
        Next
    End Sub

    ''' <summary>
    ''' Opens the port and puts the modem in PDU mode; throws when no modem answers AT.
    ''' </summary>
    Public Sub Open()
        Port = New SerialPort(PortName, 115200)
        Port.Open()
        If Not RunAT("AT", 2000).Contains("OK") Then Throw New Exception("No modem on " & PortName)
        RunAT("ATE0")
        RunAT("AT+CMGF=0")
        IMEI = New String(RunAT("AT+CGSN").Where(AddressOf Char.IsDigit).ToArray())
        Dim csq As String = RunAT("AT+CSQ")
        Signal = Val(Mid(csq, InStr(csq, ":") + 1))
    End Sub

    Public Sub Close()
        If Port IsNot Nothing Then Port.Close()
    End Sub

    ''' <summary>
    ''' Sends one command and returns the answer up to OK, ERROR or the "> " prompt (what came
    ''' before the timeout otherwise). Locked, so the tool forms can call it on a running channel.
    ''' </summary>
    Public Function RunAT(ByVal cmd As String, Optional ByVal timeout As Integer = 30000, Optional ByVal ending As String = vbCr) As String
        SyncLock lk
            Port.DiscardInBuffer()
            Port.Write(cmd & ending)
            Dim answer As String = ""
            Dim until As Date = Now.AddMilliseconds(timeout)
            Do
                Thread.Sleep(20)
                answer &= Port.ReadExisting()
            Loop Until Now > until OrElse answer.Contains("OK" & vbCrLf) OrElse answer.Contains("ERROR") OrElse answer.Contains("> ")
            Return answer.Trim()
        End SyncLock
    End Function

    Private Sub Log(ByVal text As String)
        SMSLog(Channel) = Left(Now.ToString("HH:mm:ss ") & text & vbCrLf & SMSLog(Channel), 4000)
    End Sub

    Private Function Sql(ByVal text As String, ByVal ParamArray values() As Object) As OleDbCommand
        Sql = New OleDbCommand(text, db)
        For Each v As Object In values
            Sql.Parameters.AddWithValue("@p", v)
        Next
    End Function

    Public Sub Run()
        Dim day As Date, sentToday As Integer, nextRead As Date
        SCount(Channel) = 0
        FCount(Channel) = 0
        RCount(Channel) = 0
        Try
            Status(Channel) = "Connecting"
            db.ConnectionString = ConStr
            db.Open()
            Open()
            ObjPBSignal(Channel) = Signal
            Dim r As OleDbDataReader = Sql("select rdelay, sdelay, validity, mesreference, statusreport from settings1").ExecuteReader
            r.Read()
            Dim rdelay As Integer = Val(r(0).ToString), sdelay As Integer = Val(r(1).ToString)
            Dim validity As Integer = Val(r(2).ToString), reference As Integer = Val(r(3).ToString)
            Dim report As Boolean = r(4).ToString = "True" OrElse r(4).ToString = "1"
            r.Close()
            If validity = 0 Then validity = 255
            Log("Started on " & PortName)
            While Not SMSflag(Channel)
                If day <> Today Then
                    day = Today
                    sentToday = 0
                End If
                If DailyCount > 0 AndAlso Not ChkPostPaid AndAlso sentToday >= DailyCount Then
                    Status(Channel) = "Daily limit reached"
                Else
                    Status(Channel) = "Running"
                    If SendNext(validity, reference, report) Then
                        sentToday += 1
                        Thread.Sleep(sdelay)
                    End If
                End If
                If Now >= nextRead Then
                    MobNo(Channel) = Sql("select MobileNo from simmap where IMEINo=?", IMEI).ExecuteScalar & ""
                    ObjMobNo(Channel) = MobNo(Channel)
                    ReadSIM(True)
                    nextRead = Now.AddMilliseconds(rdelay)
                End If
                Thread.Sleep(100)
            End While
            Status(Channel) = "Stopped"
        Catch ex As Exception
            Status(Channel) = "Error"
            Log(ex.Message)
        Finally
            Close()
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the next Pending row (a text longer than 160 characters as several messages, cut as
    ''' GenerateSMS cuts) and moves it to sent (when SaveSent) or notsend. False when none went.
    ''' </summary>
    Private Function SendNext(ByVal validity As Integer, ByVal reference As Integer, ByVal report As Boolean) As Boolean
        Dim r As OleDbDataReader = Sql("select top 1 AutoNo, MobileNo, Message from outbox where Status='Pending' and (Channel=? or Channel='Any') order by Priority desc, AutoNo", CStr(Channel)).ExecuteReader
        If Not r.Read Then
            r.Close()
            Return False
        End If
        Dim ano As Integer = r(0), mobile As String = r(1).ToString, message As String = r(2).ToString
        r.Close()
        If Sql("update outbox set Status='Sending' where AutoNo=? and Status='Pending'", ano).ExecuteNonQuery() = 0 Then Return False
        Dim text As String = message
        If isRegisteredUser = False Then text &= " Powered by www.sms-gateway.example"
        Dim ok As Boolean = True
        Try
            While ok AndAlso text.Length > 0
                Dim piece As String = text
                If text.Length > 160 Then
                    Dim spc As Integer = text.Substring(0, 159).LastIndexOf(" ")
                    If spc <= 0 Then spc = 159
                    piece = text.Substring(0, spc)
                End If
                text = text.Substring(piece.Length)
                Dim pdu As String = SMS.Encoder.SMS.GetPDU(mobile, piece, validity, reference, report)
                SyncLock lk
                    ok = RunAT("AT+CMGS=" & (pdu.Length \ 2 - 1)).EndsWith(">") AndAlso RunAT(pdu, 60000, Chr(26)).Contains("OK")
                End SyncLock
            End While
        Catch ex As Exception
            ok = False
        End Try
        If ok AndAlso SaveSent Then
            Sql("insert into sent values (?,?,?,?,?,?,'Pending')", FindNextANo("sent"), mobile, message, CStr(Now), CStr(Channel), IMEI).ExecuteNonQuery()
        ElseIf Not ok Then
            Sql("insert into notsend values (?,?,?,?,?,?)", FindNextANo("notsend"), mobile, message, CStr(Now), CStr(Channel), IMEI).ExecuteNonQuery()
        End If
        Sql("delete from outbox where AutoNo=?", ano).ExecuteNonQuery()
        If ok AndAlso MaintainIMEI AndAlso Sql("update imeicount set SentCount=SentCount+1 where IMEINo=? and SentDate=?", IMEI, CStr(Today)).ExecuteNonQuery() = 0 Then
            Sql("insert into imeicount values (?,?,1)", IMEI, CStr(Today)).ExecuteNonQuery()
        End If
        If ok Then SCount(Channel) += 1 Else FCount(Channel) += 1
        Log(If(ok, "Sent to ", "Failed to ") & mobile)
        Return ok
    End Function

    ''' <summary>
    ''' Lists the messages on the SIM (AT+CMGL=4), stores each in Received as 'New' when store is
    ''' True, and deletes it from the SIM. Returns how many there were.
    ''' </summary>
    Public Function ReadSIM(ByVal store As Boolean) As Integer
        SyncLock lk
            Dim lines() As String = RunAT("AT+CMGL=4").Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To lines.Length - 2
                If lines(i).StartsWith("+CMGL: ") Then
                    If store Then
                        Dim m As New PDUdecoder(lines(i + 1))
                        Sql("insert into Received values (?,?,?,?,?,?,'New')", FindNextANo("Received"), m.Number, m.Text, CStr(Now), CStr(Channel), IMEI).ExecuteNonQuery()
                        RCount(Channel) += 1
                        Log("Received from " & m.Number)
                    End If
                    RunAT("AT+CMGD=" & Val(lines(i).Substring(7)))
                    ReadSIM += 1
                End If
            Next
        End SyncLock
    End Function
End Class
