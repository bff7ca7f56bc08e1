''' <summary>
''' Modem channels, the modem tools and AutoStart, over the two stand-in modems that stubs/test starts on
''' /dev/ttyUSB0 and /dev/ttyUSB1 (folders /tmp/dalsatra-modem/0 and 1).
''' </summary>
Public Class ModemTests
    ''' <summary>
    ''' Each modem has a numbered folder, 0 or 1, holding its sent.log and an inbox folder.
    ''' </summary>
    Const Modem As String = "/tmp/dalsatra-modem/"
    ''' <summary>
    ''' This text is longer than 160 characters, so with the footer it must go out in two parts.
    ''' </summary>
    Const Long200 As String = "This long text goes out as two messages because it is longer than one hundred and sixty characters, so the sender cuts it at the last space before the limit and sends the rest."

    ''' <summary>
    ''' Runs body on a fresh database with both modems detected and their folders empty; stops
    ''' every channel afterwards.
    ''' </summary>
    Private Shared Sub Modems(ByVal body As Action(Of MDIParent))
        ' Logs and inboxes are cleared before the run, so files from an earlier test do not count.
        ' File.Delete does not throw for a missing file.
        For Each n As String In {"0", "1"}
            File.Delete(Modem & n & "/sent.log")
            For Each f As String In Directory.GetFiles(Modem & n & "/inbox")
                File.Delete(f)
            Next
        Next
        UI.Run(Sub(mdi)
                   Try
                       ' Detecting first registers both modems, which every channel test needs.
                       mdi.mnudetect.PerformClick()
                       UI.Child(Of frmDetectDevices)(mdi).cmddetect.PerformClick()
                       body(mdi)
                   Finally
                       ' Channels are stopped, then the test waits until each thrSMSCall entry is
                       ' Nothing or dead. Otherwise a channel thread could run on into the next
                       ' test's fresh database.
                       SMSClass.StopChannels()
                       UI.WaitFor(Function() thrSMSCall.All(Function(t) t Is Nothing OrElse Not t.IsAlive))
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Start opens the SMS detail form, starts it and waits until channels 1 and 2 both report
    ''' Running. On failure it shows channel 1's status and log.
    ''' </summary>
    Private Shared Function Start(ByVal mdi As MDIParent) As frmStartSMS
        mdi.mnusmsdetail.PerformClick()
        Dim f As frmStartSMS = UI.Child(Of frmStartSMS)(mdi)
        f.cmdstart.PerformClick()
        Assert.True(UI.WaitFor(Function() Status(1) = "Running" AndAlso Status(2) = "Running"), Status(1) & SMSLog(1))
        Return f
    End Function

    Private Shared Function Logs() As String
        ' Both modems' logs are joined; a modem without a sent.log adds an empty string.
        Return String.Concat({"0", "1"}.Select(Function(n) If(File.Exists(Modem & n & "/sent.log"), File.ReadAllText(Modem & n & "/sent.log"), "")))
    End Function

    ''' <summary>
    ''' The message is written under a .tmp name and then moved. That way the .txt file appears only
    ''' once it is complete.
    ''' </summary>
    Private Shared Sub Drop(ByVal n As Integer, ByVal sender As String, ByVal text As String)
        File.WriteAllText(Modem & n & "/inbox/m.tmp", sender & vbLf & text)
        File.Move(Modem & n & "/inbox/m.tmp", Modem & n & "/inbox/m.txt")
    End Sub

    <Fact>
    Public Sub DetectDevicesListsBothModems()
        Modems(Sub(mdi)
                   Dim f As frmDetectDevices = UI.Child(Of frmDetectDevices)(mdi)
                   Assert.Equal(2, f.lsvports.Items.Count)
                   Assert.Equal("/dev/ttyUSB1", f.lsvports.Items(1).SubItems(1).Text)
                   Assert.Equal("356938035643801", f.lsvports.Items(1).SubItems(2).Text)
                   Assert.Equal(1, UI.Count("ports", "Channel=1 and IMEINo='356938035643800' and Signal='21'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SmsDetailSendsQueuedMessagesAsPdus()
        Modems(Sub(mdi)
                   Dim f As frmStartSMS = Start(mdi)
                   ' Brackets, braces, the euro sign, tilde, @ and accented letters all have to
                   ' survive PDU encoding unchanged.
                   GenerateSimple("9876543210", "Hello [world] {€} ~ 100% @ èΔ|", 1)
                   GenerateSimple("+919876543211", Long200, 1)
                   GenerateSimple("9876543212", "Third", 1)
                   Assert.True(UI.WaitFor(Function() UI.Count("sent") = 3))
                   Assert.Equal(0, UI.Count("outbox"))
                   Dim log As String = Logs()
                   Assert.Contains("9876543210" & vbTab & "Hello [world] {€} ~ 100% @ èΔ| Powered by", log)
                   ' The lines for the long message's number are kept, and only the text after the
                   ' tab is taken.
                   Dim parts = log.Split(vbLf(0)).Where(Function(l) l.StartsWith("+919876543211" & vbTab)).Select(Function(l) l.Split(vbTab(0))(1)).ToList()
                   Assert.Equal(2, parts.Count)
                   Assert.Equal(Long200 & " Powered by www.sms-gateway.example", String.Concat(parts))
                   Assert.True(parts.All(Function(p) p.Length <= 160))
                   ' Column 5 of the channel list must add up to 3 across both channels once all
                   ' three messages are sent.
                   Assert.True(UI.WaitFor(Function() Val(f.lsvchannels.Items(0).SubItems(5).Text) + Val(f.lsvchannels.Items(1).SubItems(5).Text) = 3))
               End Sub)
    End Sub

    <Fact>
    Public Sub FailedSendGoesToNotsendAndChannelRowsKeepTheirChannelAndPriority()
        Modems(Sub(mdi)
                   ' A row with no number cannot be sent and goes to notsend.
                   GenerateSimple("", "no number", 1)
                   GenerateSimple("9000000001", "low", 1)
                   GenerateSimple("9000000002", "high", 9)
                   ' Both rows starting with 9 are pinned to channel 2, so they go through modem 1
                   ' only.
                   UI.Scalar("update outbox set Channel='2' where MobileNo like '9%'")
                   Start(mdi)
                   Assert.True(UI.WaitFor(Function() UI.Count("sent") = 2 AndAlso UI.Count("notsend") = 1))
                   Assert.Equal(1, FCount(1) + FCount(2))
                   ' The exact log shows the priority 9 row was sent before the priority 1 row,
                   ' and that nothing else reached modem 1.
                   Assert.Equal("9000000002" & vbTab & "high Powered by www.sms-gateway.example" & vbLf & "9000000001" & vbTab & "low Powered by www.sms-gateway.example" & vbLf, File.ReadAllText(Modem & "1/sent.log"))
               End Sub)
    End Sub

    <Fact>
    Public Sub IncomingMessageReachesReceivedAndLeavesTheSim()
        Modems(Sub(mdi)
                   Start(mdi)
                   ' A message on modem 0 must reach Received with Channel 1 and status New. Its
                   ' file must be removed from the inbox, and RCount(1) must count it.
                   Drop(0, "+919812345678", "Hi {there} €5 @home")
                   Assert.True(UI.WaitFor(Function() UI.Count("Received") = 1))
                   Assert.Equal(1, UI.Count("Received", "MobileNo='+919812345678' and Message='Hi {there} €5 @home' and Status='New' and Channel='1'"))
                   Assert.True(UI.WaitFor(Function() Directory.GetFiles(Modem & "0/inbox").Length = 0))
                   Assert.Equal(1, RCount(1))
               End Sub)
    End Sub

    ''' <summary>
    ''' Tool opens a modem tool and runs it once with no channel chosen, which must be refused. It
    ''' then picks the first channel, sets any input, runs again and returns the answer text.
    ''' </summary>
    Private Shared Function Tool(Of T As frmModemTool)(ByVal item As ToolStripMenuItem, ByVal mdi As MDIParent, Optional ByVal input As String = Nothing) As String
        item.PerformClick()
        Dim f As T = UI.Child(Of T)(mdi)
        f.cmdrun.PerformClick()
        Assert.Equal("Please choose a running channel.", UI.Messages.Last())
        f.cmbchannel.SelectedIndex = 0
        If input IsNot Nothing Then f.txtinput.Text = input
        f.cmdrun.PerformClick()
        Return f.txtanswer.Text
    End Function

    <Fact>
    Public Sub ModemToolsWorkOnAChosenRunningChannel()
        Modems(Sub(mdi)
                   UI.Scalar("update settings1 set rdelay=600000")
                   ' With MaintainIMEI on, the single send below shows up in the IMEI detail as
                   ' today's count of 1.
                   MaintainIMEI = True
                   Start(mdi)
                   Dim before As String = Tool(Of frmCheckBalance)(mdi.CheckBalanceToolStripMenuItem, mdi)
                   Assert.StartsWith("Your balance is Rs ", before)
                   ' A row inserted straight into the outbox is picked up by the running channel
                   ' like any generated one.
                   UI.Scalar("insert into outbox values (1, '9876543210', 'one', '" & CStr(Now) & "', '1', 1, 'Pending', 0)")
                   Assert.True(UI.WaitFor(Function() UI.Count("sent") = 1))
                   Assert.Equal("IMEI 356938035643800" & vbCrLf & CStr(Today) & vbTab & "1" & vbCrLf, Tool(Of frmIMEIDetail)(mdi.mnuimeiinfo, mdi))
                   ' The balance answer must differ once a message has been sent.
                   Assert.NotEqual(before, Tool(Of frmCheckBalance)(mdi.CheckBalanceToolStripMenuItem, mdi))
                   Assert.Equal("OK", Tool(Of frmInitModem)(mdi.mnuinit, mdi, "AT+CNMI=2,1,0,0,0"))
                   Drop(0, "9000000001", "left on the SIM")
                   ' Deleting from the SIM removes the dropped message without storing it in
                   ' Received.
                   Assert.Equal("1 message(s) deleted from the SIM.", Tool(Of frmDeleteFromSIM)(mdi.mnudeletesms, mdi))
                   Assert.Empty(Directory.GetFiles(Modem & "0/inbox"))
                   Assert.Equal(0, UI.Count("Received"))
                   mdi.MapSIMNumberToolStripMenuItem.PerformClick()
                   Dim m As frmSimCardMap = UI.Child(Of frmSimCardMap)(mdi)
                   m.addtool1.PerformClick()
                   UI.Ctl(Of Control)(m, "txtMobileNo").Text = "9811111111"
                   m.savetool1.PerformClick()
                   ' Saving a SIM map without an IMEI is refused. Choosing the first detected IMEI
                   ' then lets the row be saved.
                   Assert.Equal("Please Enter IMEINo.", UI.Messages.Last())
                   UI.Ctl(Of ComboBox)(m, "txtIMEINo").SelectedIndex = 0
                   m.savetool1.PerformClick()
                   Assert.Equal(1, UI.Count("simmap", "IMEINo='356938035643800'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DailyCounterStopsEachChannelAfterOneUnlessPostPaid()
        Modems(Sub(mdi)
                   ' With a daily count of 1, each channel sends one of the three messages and
                   ' stops. Pumping for a second confirms the third stays unsent until ChkPostPaid
                   ' lifts the limit.
                   DailyCount = 1
                   For k As Integer = 1 To 3
                       GenerateSimple("900000000" & k, "msg " & k, 1)
                   Next
                   Start(mdi)
                   Assert.True(UI.WaitFor(Function() Status(1) = "Daily limit reached" AndAlso Status(2) = "Daily limit reached"))
                   UI.Pump(1000)
                   Assert.Equal(2, UI.Count("sent"))
                   ChkPostPaid = True
                   Assert.True(UI.WaitFor(Function() UI.Count("sent") = 3))
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoStartStartsTheChannelsAndExitStopsThem()
        Modems(Sub(mdi)
                   UI.Scalar("insert into simmap values (1, '356938035643801', '9822222222')")
                   ' With chkauto set, a newly shown MDIParent starts the channels by itself.
                   ' Exiting that second parent must stop them both.
                   UI.Scalar("update settings1 set chkauto=1")
                   Dim again As New MDIParent
                   again.Show()
                   Assert.True(UI.WaitFor(Function() Status(1) = "Running" AndAlso Status(2) = "Running"))
                   Assert.True(UI.WaitFor(Function() MobNo(2) = "9822222222"))
                   again.mnuexit.PerformClick()
                   Assert.True(UI.WaitFor(Function() Status(1) = "Stopped" AndAlso Status(2) = "Stopped"))
                   again.Dispose()
               End Sub)
    End Sub
End Class
