''' <summary>
''' Auto-reply, forwarder and subscriptions, driven through MDIParent.
''' </summary>
Public Class AutoReplyTests

    ''' <summary>
    ''' Gives each row the next AutoNo as max+1, or 1 on an empty table, and dates it minutesAgo
    ''' back from now as text. The last column 'New' is the status that Processed waits to see
    ''' cleared.
    ''' </summary>
    Private Shared Sub Received(ByVal mobile As String, ByVal text As String, Optional ByVal minutesAgo As Integer = 0)
        UI.Scalar("insert into Received select ifnull(max(AutoNo),0)+1,'" & mobile & "','" & text & "','" & CStr(Now.AddMinutes(-minutesAgo)) & "','Any','','New' from Received")
    End Sub

    ''' <summary>
    ''' Counts pending outbox rows for one number, text and priority. The tests expect priority 100
    ''' for auto-replies and subscription replies, 50 for forwards and 0 for category compose.
    ''' </summary>
    Private Shared Function Queued(ByVal mobile As String, ByVal text As String, ByVal priority As Integer) As Integer
        Return UI.Count("outbox", "MobileNo='" & mobile & "' and Message='" & text & "' and Priority=" & priority & " and Status='Pending'")
    End Function

    ''' <summary>
    ''' Succeeds once no Received row is still 'New', meaning the running service has handled every
    ''' message inserted so far.
    ''' </summary>
    Private Shared Sub Processed()
        Assert.True(UI.WaitFor(Function() UI.Count("Received", "Status='New'") = 0))
    End Sub

    ''' <summary>
    ''' The forwarder and subscription tests wait on this same thread slot too, so both services are
    ''' expected to run on thrAutoreply(0).
    ''' </summary>
    Private Shared Sub Stopped()
        Assert.True(UI.WaitFor(Function() Not thrAutoreply(0).IsAlive))
    End Sub

    <Fact>
    Public Sub AutoReplyByKeywordMobileKeywordDefaultAndTimeout()
        UI.Run(Sub(mdi)
                   mdi.mnukeyword.PerformClick()
                   Dim k As frmKeyword = UI.Child(Of frmKeyword)(mdi)
                   ' A reply of only a space must be refused with a message. Cancel then resets
                   ' the form before the valid row is added.
                   UI.AddRow(k, "Keyword", "FEES", "Reply", " ")
                   Assert.Contains("Please Enter Reply.", UI.Messages)
                   k.canceltool1.PerformClick()
                   UI.AddRow(k, "Keyword", "FEES", "Reply", "Fees are 100")
                   mdi.StudentKeywordsToolStripMenuItem.PerformClick()
                   ' The keyword is lower-case here and bound to 222 only. 222 sending "FEES" must
                   ' get this reply rather than the general FEES one, so matching is expected to
                   ' ignore case and to prefer the number-specific keyword.
                   UI.AddRow(UI.Child(Of frmStudentKeyword)(mdi), "Keyword", "fees", "MobileNo", "222", "Reply", "You owe 5")
                   mdi.mnuautoreplysetting.PerformClick()
                   Dim s As frmAutoReplySettings = UI.Child(Of frmAutoReplySettings)(mdi)
                   UI.Ctl(Of TextBox)(s, "txtDefaultReply").Text = "Thanks"
                   s.savetool1.PerformClick()
                   ' 444's message is dated 10 minutes back, and with this timeout of 5 it is
                   ' expected to get no reply. That is why only three outbox rows are asserted.
                   UI.Scalar("update settings1 set ATimeout=5")
                   Received("111", "fees please")
                   Received("222", "FEES")
                   Received("333", "hello")
                   Received("444", "fees", 10)
                   mdi.mnustartauto.PerformClick()
                   Processed()
                   ' 111 sent "fees please", so a keyword must match the first word even when more
                   ' text follows.
                   Assert.Equal(1, Queued("111", "Fees are 100", 100))
                   Assert.Equal(1, Queued("222", "You owe 5", 100))
                   ' 333's "hello" matches no keyword, so it gets the default reply saved above.
                   Assert.Equal(1, Queued("333", "Thanks", 100))
                   Assert.Equal(3, UI.Count("outbox"))
                   ' The details row keeps the incoming text as sent ("FEES"), not the keyword.
                   Assert.Equal(1, UI.Count("AutoreplyDetails", "MobileNo='222' and Message='FEES' and Reply='You owe 5'"))
                   Assert.Equal(3, UI.Count("AutoreplyDetails"))
                   mdi.mnustopauto.PerformClick()
                   Stopped()
               End Sub)
    End Sub

    <Fact>
    Public Sub AllowedOnlyAndBlockNotAllowedGetTheNotAllowedMessage()
        UI.Run(Sub(mdi)
                   ' Sets the refusal text and the default reply straight in the tables rather
                   ' than through a form.
                   UI.Scalar("insert into notallowedmessage (message) values ('Not for you')")
                   UI.Scalar("update autoreplysettings set DefaultReply='Hi'")
                   mdi.mnuallowed.PerformClick()
                   UI.AddRow(UI.Child(Of frmAllowed)(mdi), "MobileNo", "111", "UserName", "Ann")
                   mdi.mnunotallowed.PerformClick()
                   UI.AddRow(UI.Child(Of frmNotAllowed)(mdi), "MobileNo", "222", "UserName", "Bob")
                   mdi.mnuallowedsetting.PerformClick()
                   Dim s As frmAllowedSetting = UI.Child(Of frmAllowedSetting)(mdi)
                   UI.Ctl(Of CheckBox)(s, "txtAllowedOnly").Checked = True
                   s.savetool1.PerformClick()
                   ' With allowed-only on, 111 is on the allowed list and gets the default reply.
                   ' 333 is on no list and gets the refusal.
                   Received("111", "a")
                   Received("333", "b")
                   mdi.startautotool.PerformClick()
                   Processed()
                   Assert.Equal(1, Queued("111", "Hi", 100))
                   Assert.Equal(1, Queued("333", "Not for you", 100))
                   ' The same settings form is saved again while the service keeps running. The
                   ' next batch is expected to follow the new setting without a restart.
                   UI.Ctl(Of CheckBox)(s, "txtAllowedOnly").Checked = False
                   UI.Ctl(Of CheckBox)(s, "txtBlockNotAllowed").Checked = True
                   s.savetool1.PerformClick()
                   ' With only block-not-allowed on, 222 from the not-allowed list is refused,
                   ' while 444 on no list gets the default reply.
                   Received("222", "c")
                   Received("444", "d")
                   Processed()
                   Assert.Equal(1, Queued("222", "Not for you", 100))
                   Assert.Equal(1, Queued("444", "Hi", 100))
                   ' Four details rows in total, so refusals are logged as well as normal replies.
                   Assert.Equal(4, UI.Count("AutoreplyDetails"))
                   mdi.stopautotool.PerformClick()
                   Stopped()
               End Sub)
    End Sub

    <Fact>
    Public Sub ForwarderByNumberAndKeywordSubjectToBlocking()
        UI.Run(Sub(mdi)
                   mdi.mnumobileforward.PerformClick()
                   ' The comma-and-space list must split into two targets, 501 and 502, each
                   ' queued once.
                   UI.AddRow(UI.Child(Of frmForward)(mdi), "MobileNo", "111", "ForwardTo", "501, 502")
                   mdi.mnukeywordforward.PerformClick()
                   UI.AddRow(UI.Child(Of frmKeywordForwarder)(mdi), "Keyword", "ALERT", "ForwardTo", "503")
                   mdi.mnuforwardnotallowed.PerformClick()
                   UI.AddRow(UI.Child(Of frmForwardNotAllowed)(mdi), "MobileNo", "222", "UserName", "Bob")
                   mdi.mnuforwardallowedsetting.PerformClick()
                   Dim s As frmForwardAllowedSetting = UI.Child(Of frmForwardAllowedSetting)(mdi)
                   UI.Ctl(Of CheckBox)(s, "txtBlockNotAllowed").Checked = True
                   s.savetool1.PerformClick()
                   ' 222 hits the ALERT keyword but is on the forward not-allowed list with
                   ' blocking on, so it is dropped. 333's "Alert fire" is forwarded to 503 with
                   ' its text unchanged, and matching ignores case.
                   Received("111", "hi there")
                   Received("222", "alert fire")
                   Received("333", "Alert fire")
                   mdi.mnustartforward.PerformClick()
                   Processed()
                   Assert.Equal(1, Queued("501", "hi there", 50))
                   Assert.Equal(1, Queued("502", "hi there", 50))
                   Assert.Equal(1, Queued("503", "Alert fire", 50))
                   Assert.Equal(3, UI.Count("outbox"))
                   mdi.mnustopforward.PerformClick()
                   Stopped()
               End Sub)
    End Sub

    <Fact>
    Public Sub SubscribeAndUnsubscribeBySms()
        UI.Run(Sub(mdi)
                   mdi.mnucategory.PerformClick()
                   UI.AddRow(UI.Child(Of frmSubCategory)(mdi), "Category", "news")
                   mdi.mnusubsetting.PerformClick()
                   Dim s As frmSubScribeSettings = UI.Child(Of frmSubScribeSettings)(mdi)
                   UI.Ctl(Of TextBox)(s, "txtSubReply").Text = "Subscribed"
                   UI.Ctl(Of TextBox)(s, "txtUnsubReply").Text = "Bye"
                   s.savetool1.PerformClick()
                   ' Rows get rising AutoNo values, so 222's subscribe comes before its
                   ' unsubscribe. 333 names a category that does not exist and is expected to get
                   ' neither a row nor a reply.
                   Received("111", "SUB news")
                   Received("222", "sub NEWS")
                   Received("222", "UNSUB news")
                   Received("333", "SUB sports")
                   mdi.mnustartforward.PerformClick()
                   Processed()
                   ' The service is stopped before the checks; Stopped at the end waits for its
                   ' thread to exit.
                   mdi.mnustopforward.PerformClick()
                   Assert.Equal(1, UI.Count("subscriber", "MobileNo='111' and Category='news'"))
                   Assert.Equal(1, UI.Count("subscriber"))
                   Assert.Equal(1, Queued("111", "Subscribed", 100))
                   ' 222 ends with no subscriber row but both its subscribe and unsubscribe
                   ' replies stay queued, so three outbox rows in all.
                   Assert.Equal(1, Queued("222", "Subscribed", 100))
                   Assert.Equal(1, Queued("222", "Bye", 100))
                   Assert.Equal(3, UI.Count("outbox"))
                   Stopped()
               End Sub)
    End Sub

    <Fact>
    Public Sub SubscribeInformationAndComposeByCategory()
        UI.Run(Sub(mdi)
                   UI.Scalar("insert into subcategory values (1,'news')")
                   UI.Scalar("insert into subcategory values (2,'sports')")
                   ' Subscriber columns are AutoNo, number, category and a blank last field. 111
                   ' and 222 take news and 333 takes sports.
                   UI.Scalar("insert into subscriber values (1,'111','news','')")
                   UI.Scalar("insert into subscriber values (2,'222','news','')")
                   UI.Scalar("insert into subscriber values (3,'333','sports','')")
                   mdi.mnusubcompose.PerformClick()
                   Dim c As frmSubCompose = UI.Child(Of frmSubCompose)(mdi)
                   c.txtmessage.Text = "Match today"
                   ' With no category chosen, sending is refused. A whitespace message is then
                   ' refused too, and nothing is queued.
                   c.cmdsend.PerformClick()
                   Assert.Contains("Please Select Category.", UI.Messages)
                   c.cmbcategory.Text = "news"
                   c.txtmessage.Text = " "
                   c.cmdsend.PerformClick()
                   Assert.Contains("Please Enter Message.", UI.Messages)
                   Assert.Equal(0, UI.Count("outbox"))
                   c.txtmessage.Text = "Match today"
                   c.cmdsend.PerformClick()
                   ' Only the two news subscribers get the message, at priority 0, and 333 on
                   ' sports is left out.
                   Assert.Equal(1, Queued("111", "Match today", 0))
                   Assert.Equal(1, Queued("222", "Match today", 0))
                   Assert.Equal(2, UI.Count("outbox"))
                   mdi.mnusubinfo.PerformClick()
                   Dim f As frmSubCategoryInfo = UI.Child(Of frmSubCategoryInfo)(mdi)
                   f.cmbcategory.Text = "news"
                   Assert.Equal(2, f.lsvsubscriber.Items.Count)
                   ' The first listed subscriber must be AutoNo 2. The Yes answer is set before
                   ' the click for the confirmation the delete raises.
                   f.lsvsubscriber.Items(0).Selected = True
                   UI.Answer(DialogResult.Yes)
                   f.cmddelete.PerformClick()
                   Assert.Equal(1, f.lsvsubscriber.Items.Count)
                   Assert.Equal(0, UI.Count("subscriber", "AutoNo=2"))
               End Sub)
    End Sub
End Class
