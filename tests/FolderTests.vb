''' <summary>
''' Folders, compose, scheduler and resend, driven through MDIParent.
''' </summary>
Public Class FolderTests

    ''' <summary>
    ''' Opens compose from the toolbar and returns the new child form.
    ''' </summary>
    Private Shared Function Compose(ByVal mdi As MDIParent) As frmCompose
        mdi.cmdcompose.PerformClick()
        Return UI.Child(Of frmCompose)(mdi)
    End Function

    <Fact>
    Public Sub ComposeQueuesOneRowPerNumber()
        UI.Run(Sub(mdi)
                   ' Several statements run in one call. Staff holds 9001 and 9002, and Cy's 9003
                   ' is in Other.
                   UI.Scalar("insert into groups values (1,'Staff'); insert into contacts values (1,'Ann','9001','Staff'), (2,'Bob','9002','Staff'), (3,'Cy','9003','Other'); insert into template values (1,'Meeting at 5')")
                   Dim f As frmCompose = Compose(mdi)
                   ' Worked count: the Staff group adds 9001 and 9002, Cy adds 9003, and the typed
                   ' ",9004" adds a fourth. That gives 4 pending rows with the template's text,
                   ' each number once.
                   f.cmbgroup.SelectedIndex = 0
                   f.cmbcontact.SelectedItem = "Cy"
                   f.txtnumbers.Text &= ",9004"
                   f.cmbtemplate.SelectedIndex = 0
                   f.cmdsend.PerformClick()
                   Assert.Equal(4, UI.Count("outbox", "Status='Pending' and Message='Meeting at 5'"))
                   Assert.Equal(1, UI.Count("outbox", "MobileNo='9003'"))
                   ' The outbox button caption must show the new pending count.
                   Assert.Equal("Outbox (4)", mdi.cmdoutbox.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ComposeRefusesEmptyNumberOrTextAndPrependsCode()
        UI.Run(Sub(mdi)
                   Dim f As frmCompose = Compose(mdi)
                   ' A list of only a comma and spaces counts as no number. Both refusals must
                   ' appear in this order, and nothing is queued.
                   f.txtnumbers.Text = " , "
                   f.txtmessage.Text = "hi"
                   f.cmdsend.PerformClick()
                   f.txtnumbers.Text = "09876543210"
                   f.txtmessage.Text = " "
                   f.cmdsend.PerformClick()
                   Assert.Equal({"Please Enter Mobile Number.", "Please Enter Message."}, UI.Messages)
                   Assert.Equal(0, UI.Count("outbox"))
                   ' With the prepend flag on, the leading 0 is dropped and 91 put in front, so
                   ' 09876543210 becomes 919876543210.
                   ChkPrependCode = True
                   f.txtmessage.Text = "hi"
                   f.cmdsend.PerformClick()
                   Assert.Equal(1, UI.Count("outbox", "MobileNo='919876543210'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ScheduledMessageMovesWhenDueAndSchedulerStops()
        UI.Run(Sub(mdi)
                   Dim f As frmCompose = Compose(mdi)
                   f.txtnumbers.Text = "9001"
                   f.txtmessage.Text = "later"
                   f.chkschedule.Checked = True
                   ' The send time is 5 s ahead. After 1.5 s the row must still wait in
                   ' schedulesms, then move to the outbox and leave the table once it is due.
                   f.dtpschedule.Value = Now.AddSeconds(5)
                   f.cmdsend.PerformClick()
                   mdi.startschtool.PerformClick()
                   UI.Pump(1500)
                   Assert.Equal(1, UI.Count("schedulesms"))
                   Assert.Equal(0, UI.Count("outbox"))
                   Assert.True(UI.WaitFor(Function() UI.Count("outbox", "Message='later' and Status='Pending'") = 1))
                   Assert.Equal(0, UI.Count("schedulesms"))
                   mdi.stopschtool.PerformClick()
                   Assert.True(UI.WaitFor(Function() Not thrSchedule.IsAlive, 5))
                   Assert.Equal("Schedule Stopped", mdi.Schedulelabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FolderListsNewestFirstAndDeletesSelected()
        UI.Run(Sub(mdi)
                   UI.Scalar("insert into Received values (1,'9001','a','x','1','i','New'), (2,'9002','b','x','1','i','New'), (3,'9003','c','x','1','i','New')")
                   ' With InCount 2, only two of the three rows show, newest first: 3 then 2.
                   InCount = 2
                   mdi.cmdinbox.PerformClick()
                   Dim f As frmInbox = UI.Child(Of frmInbox)(mdi)
                   Assert.Equal({"3", "2"}, f.lsvrecords.Items.Cast(Of ListViewItem).Select(Function(li) li.Text))
                   f.lsvrecords.Items(0).Selected = True
                   UI.Answer(DialogResult.Yes)
                   f.deletetool1.PerformClick()
                   Assert.Equal(0, UI.Count("Received", "AutoNo=3"))
                   ' After row 3 is deleted, the list refills with the next two rows and the
                   ' caption counts the two that remain.
                   Assert.Equal({"2", "1"}, f.lsvrecords.Items.Cast(Of ListViewItem).Select(Function(li) li.Text))
                   Assert.Equal("Inbox (2)", mdi.cmdinbox.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FailurePutsSelectedMessageBack()
        UI.Run(Sub(mdi)
                   UI.Scalar("insert into notsend values (1,'9001','a','x','1','i'), (2,'9002','b','x','1','i')")
                   mdi.failuretool.PerformClick()
                   Dim f As frmFailure = UI.Child(Of frmFailure)(mdi)
                   ' The list is newest first, so row 1 is AutoNo 1. Resend moves it back to the
                   ' outbox as pending and removes it from notsend and from the list.
                   f.lsvrecords.Items(1).Selected = True
                   f.resendtool1.PerformClick()
                   Assert.Equal(1, UI.Count("outbox", "MobileNo='9001' and Message='a' and Status='Pending'"))
                   Assert.Equal(0, UI.Count("notsend", "AutoNo=1"))
                   Assert.Equal(1, f.lsvrecords.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub SentStatusCheckMarksDelivered()
        UI.Run(Sub(mdi)
                   UI.Scalar("insert into sent values (5,'9001','a','x','Web','Web','Pending'), (6,'9002','b','x','Web','Web','Pending')")
                   Dim report As String = Path.GetTempFileName()
                   ' The header and "a bad line" must be skipped, and runs of spaces tolerated.
                   ' The number before "(" in MsgId picks the sent row. The test expects status 2
                   ' to map to DELIVERED and 1 to SENT.
                   File.WriteAllText(report, "Date Time Id Mobile Sender Ref MsgId Status" & vbLf & "d t 1 9001 S R 5(a) 2" & vbLf & "a bad line" & vbLf & "d t 2   9002 S R 6(b) 1" & vbLf)
                   mdi.senttool.PerformClick()
                   Dim f As frmSent = UI.Child(Of frmSent)(mdi)
                   f.CheckStatus(report)
                   ' The check finishes off the UI thread; the status button coming back enabled
                   ' marks its end.
                   Assert.True(UI.WaitFor(Function() f.statustool1.Enabled))
                   Assert.Equal(1, UI.Count("sent", "AutoNo=5 and StatusReport='DELIVERED'"))
                   Assert.Equal(1, UI.Count("sent", "AutoNo=6 and StatusReport='SENT'"))
                   ' Row 1 is AutoNo 5 because the list is newest first; SubItems(6) is the status
                   ' report column.
                   Assert.Equal("DELIVERED", f.lsvrecords.Items(1).SubItems(6).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ResendMovesFailedBackOnTickUntilStopped()
        UI.Run(Sub(mdi)
                   UI.Scalar("insert into notsend values (1,'9001','a','x','1','i')")
                   ' A short tick makes resend act within the wait. After stop, a new failure must
                   ' stay in notsend through 1 s of pumping.
                   mdi.Timer1.Interval = 200
                   mdi.StartResend.PerformClick()
                   Assert.True(UI.WaitFor(Function() UI.Count("outbox", "MobileNo='9001' and Status='Pending'") = 1, 5))
                   Assert.Equal(0, UI.Count("notsend"))
                   mdi.StopResend.PerformClick()
                   UI.Scalar("insert into notsend values (2,'9002','b','x','1','i')")
                   UI.Pump(1000)
                   Assert.Equal(1, UI.Count("notsend"))
               End Sub)
    End Sub
End Class
