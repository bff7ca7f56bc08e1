''' <summary>
''' Gateway settings, incoming messages and outbox from the web against the gateway stand-in that stubs/test starts (user demo, password
''' secret, folder GATEWAY_DIR).
''' </summary>
Public Class GatewayTests
    ''' <summary>
    ''' This folder holds the gateway's queued files and its sent.log. It is read from the
    ''' environment so the tests and the gateway use the same place.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Environment.GetEnvironmentVariable("GATEWAY_DIR")
    ''' <summary>
    ''' The program fills the angle-bracket placeholders with the stored user name, password, number
    ''' and text before it makes the request.
    ''' </summary>
    Private Const SendUrl As String = "http://sms-gateway.example:8080/send?user=<username>&password=<password>&to=<mobileno>&text=<message>"

    Private Shared Sub Settings(ByVal mdi As MDIParent, ByVal ParamArray values() As String)
        mdi.mnugateway.PerformClick()
        Dim f As frmSettings = UI.Child(Of frmSettings)(mdi)
        For i As Integer = 0 To values.Length - 1 Step 2
            Dim c As Control = UI.Ctl(Of Control)(f, "txt" & values(i))
            ' Check boxes take the string "True" as checked and anything else as unchecked. For
            ' example, "ThruInternet", "True" ticks the box, while "InDelay", "300" sets text.
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = values(i + 1) = "True" Else c.Text = values(i + 1)
        Next
        ' The form is saved and then closed, so the next Settings call opens a fresh form loaded
        ' from the database.
        f.savetool1.PerformClick()
        f.Close()
    End Sub

    ''' <summary>
    ''' Queue empties the folder, then writes the texts as 0.txt, 1.txt and so on. Each text is a
    ''' number line, a line feed, then the message.
    ''' </summary>
    Private Shared Sub Queue(ByVal folder As String, ByVal ParamArray texts() As String)
        For Each f As String In Directory.GetFiles(Path.Combine(Dir, folder))
            File.Delete(f)
        Next
        For i As Integer = 0 To texts.Length - 1
            File.WriteAllText(Path.Combine(Dir, folder, i & ".txt"), texts(i))
        Next
    End Sub

    <Fact>
    Public Sub GatewaySettingsSaveSetsGlobals()
        UI.Run(Sub(mdi)
                   Settings(mdi, "URL", SendUrl, "UserName", "demo", "Password", "secret", "ResponseAnswer", "SENT", "ThruInternet", "True", "InURL", "http://x/<lastcount>", "InDelay", "300")
                   Assert.Contains("Record Saved.", UI.Messages)
                   Assert.Equal(SendUrl, URL)
                   Assert.Equal("secret", PWord)
                   Assert.True(ThruInternet)
                   Assert.Equal(300, InDelay)
                   Assert.Equal("demo", CStr(UI.Scalar("select UserName from settings")))
               End Sub)
    End Sub

    <Fact>
    Public Sub SendWithRightPasswordGoesToSentAndGatewayLog()
        UI.Run(Sub(mdi)
                   Settings(mdi, "URL", SendUrl, "UserName", "demo", "Password", "secret", "ResponseAnswer", "SENT", "ThruInternet", "True")
                   ' Now.Ticks makes the text unique. sent.log is not cleared between tests, so
                   ' Contains cannot match a line left by an earlier run.
                   Dim text As String = "hello web " & Now.Ticks
                   GenerateSimple("9876543210", text, 1)
                   ' A message handed to the web gateway is stored in sent with StatusReport
                   ' Pending and Channel Web.
                   Assert.Equal(1, UI.Count("sent", "StatusReport='Pending' and Channel='Web'"))
                   ' The gateway logs the number, a tab, then the text. The text carries the
                   ' footer the program appends.
                   Assert.Contains("9876543210" & vbTab & text & " Powered by www.sms-gateway.example", File.ReadAllText(Path.Combine(Dir, "sent.log")))
               End Sub)
    End Sub

    <Fact>
    Public Sub SendWithWrongPasswordOrNoServerGoesToNotsend()
        UI.Run(Sub(mdi)
                   ' With the wrong password the gateway's answer differs from ResponseAnswer, so
                   ' the message lands in notsend.
                   Settings(mdi, "URL", SendUrl, "UserName", "demo", "Password", "wrong", "ResponseAnswer", "SENT", "ThruInternet", "True")
                   GenerateSimple("9876543210", "refused", 1)
                   Assert.Equal(1, UI.Count("notsend"))
                   ' Nothing listens on this loopback port, so the request fails. Only URL and
                   ' Password change; the user name and ThruInternet keep their saved values.
                   Settings(mdi, "URL", SendUrl.Replace("sms-gateway.example:8080", "127.0.0.1:8079"), "Password", "secret")
                   GenerateSimple("9876543210", "nobody there", 1)
                   Assert.Equal(2, UI.Count("notsend"))
                   ' Neither failed attempt may leave a row in sent.
                   Assert.Equal(0, UI.Count("sent"))
               End Sub)
    End Sub

    <Fact>
    Public Sub IncomingServiceStoresQueuedMessagesAndStops()
        UI.Run(Sub(mdi)
                   Queue("incoming", "9000000001" & vbLf & "first in", "9000000002" & vbLf & "second in")
                   Settings(mdi, "InURL", "http://sms-gateway.example:8080/inbox?user=<username>&password=<password>&last=<lastcount>", "InUserName", "demo", "InPassword", "secret", "InDelay", "300")
                   ' The count is reset so this read does not start from a count left by an
                   ' earlier test in the same process.
                   InLastCount = 0
                   mdi.mnustartincoming.PerformClick()
                   ' The reading runs on the worker thrRead, so the test waits for the rows
                   ' instead of checking at once.
                   Assert.True(UI.WaitFor(Function() UI.Count("Received", "Status='New'") = 2))
                   Assert.Equal(1, UI.Count("Received", "MobileNo='9000000002' and Message='second in'"))
                   mdi.mnustopincoming.PerformClick()
                   ' After the stop the worker must end. The count must still be 2, so neither
                   ' queued message is stored twice.
                   Assert.True(UI.WaitFor(Function() Not thrRead.IsAlive))
                   Assert.Equal(2, UI.Count("Received"))
               End Sub)
    End Sub

    <Fact>
    Public Sub WebInboxRowFillsOutboxFromQueuedBunchesAndStops()
        UI.Run(Sub(mdi)
                   ' The first line lists numbers separated by commas. "111,222" gives two outbox
                   ' rows and "333" one, three in all.
                   Queue("web", "111,222" & vbLf & "first bunch", "333" & vbLf & "second bunch")
                   mdi.manualinboxwebtool.PerformClick()
                   Dim f As frmReadFromWeb = UI.Child(Of frmReadFromWeb)(mdi)
                   UI.AddRow(f, "imeino", "IMEI1", "username", "demo", "password", "secret", "fetchsize", "5", "queuesize", "100", "webdelay", "200", "queuedelay", "200", "channel", "Any", "priority", "2")
                   ' Start acts on the selected row, so the only row is selected first.
                   f.lsvrecords.Items(0).Selected = True
                   f.starttool.PerformClick()
                   Assert.True(UI.WaitFor(Function() UI.Count("outbox") = 3))
                   Assert.Equal(1, UI.Count("outbox", "MobileNo='222' and Message='first bunch' and Priority=2 and Status='Pending'"))
                   f.stoptool.PerformClick()
                   ' thrWebRead(0) is the worker for the first row; it must be dead once stop
                   ' returns.
                   Assert.False(thrWebRead(0).IsAlive)
                   ' An empty folder shows both bunches were taken from the gateway.
                   Assert.Empty(Directory.GetFiles(Path.Combine(Dir, "web")))
               End Sub)
    End Sub
End Class
