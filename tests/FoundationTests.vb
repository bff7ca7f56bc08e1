''' <summary>
''' Start, emptying a folder, Settings, Not Allowed Message and Exit, driven through MDIParent.
''' </summary>
Public Class FoundationTests

    ''' <summary>
    ''' StartShowsFolderCountsAndLoadsSettings checks start-up state and the folder captions.
    ''' OutCount 100 and CountryCodes "91" are the values loaded from the settings of the fresh
    ''' database that UI.Run creates.
    ''' </summary>
    <Fact>
    Public Sub StartShowsFolderCountsAndLoadsSettings()
        UI.Run(Sub(mdi)
                   Assert.Same(mdi, ObjMDI)
                   Assert.Equal("Outbox", mdi.cmdoutbox.Text)
                   Assert.Equal(100, OutCount)
                   Assert.Equal("91", CountryCodes)
                   GenerateSimple("9876543210", "hello", 1)
                   RefreshCaption()
                   Assert.Equal("Outbox (1)", mdi.cmdoutbox.Text)
                   Assert.Equal("Today (1)", mdi.lblout.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteOutboxEmptiesOnlyAfterYes()
        UI.Run(Sub(mdi)
                   GenerateSimple("9876543210", "one", 1)
                   GenerateSimple("9876543211", "two", 1)
                   ' Each queued answer goes to the next message box. Here the confirmation is
                   ' refused, so both rows must remain.
                   UI.Answer(DialogResult.No)
                   mdi.mnudeloutbox.PerformClick()
                   Assert.Equal(2, UI.Count("outbox"))
                   ' Answering Yes empties the outbox, and the caption drops its count in the same
                   ' step.
                   UI.Answer(DialogResult.Yes)
                   mdi.mnudeloutbox.PerformClick()
                   Assert.Equal(0, UI.Count("outbox"))
                   Assert.Equal("Outbox", mdi.cmdoutbox.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSaveAndReopen()
        UI.Run(Sub(mdi)
                   mdi.mnusetting.PerformClick()
                   Dim f As frmSettings1 = UI.Child(Of frmSettings1)(mdi)
                   ' The settings are changed through the form's controls, then checked in the
                   ' globals. smscounter becomes DailyCount, cmbDisplyMsg becomes OutCount and
                   ' chksavesent becomes SaveSent.
                   UI.Ctl(Of TextBox)(f, "txtsmscounter").Text = "7"
                   f.chkPreCntrycode.Checked = True
                   UI.Ctl(Of TextBox)(f, "txtCountryCode").Text = "44"
                   f.cmbDisplyMsg.Text = "50"
                   UI.Ctl(Of CheckBox)(f, "chksavesent").Checked = False
                   f.savetool1.PerformClick()
                   Assert.Contains("Record Saved.", UI.Messages)
                   Assert.Equal(7, DailyCount)
                   Assert.Equal(50, OutCount)
                   Assert.False(SaveSent)
                   ' Closing and reopening the form reloads it from the stored row. This proves
                   ' the values were written to the database and were not only held in the
                   ' globals.
                   f.Close()
                   mdi.mnusetting.PerformClick()
                   f = UI.Child(Of frmSettings1)(mdi)
                   Assert.Equal("7", UI.Ctl(Of TextBox)(f, "txtsmscounter").Text)
                   Assert.True(f.chkPreCntrycode.Checked)
                   Assert.Equal("44", UI.Ctl(Of TextBox)(f, "txtCountryCode").Text)
                   ' A save that fails keeps the stored row and does not report success.
                   f.cmbDisplyMsg.SelectedIndex = -1
                   ' Clearing the list stops the earlier "Record Saved." from making the
                   ' DoesNotContain check pass or fail by accident.
                   UI.Messages.Clear()
                   f.savetool1.PerformClick()
                   Assert.DoesNotContain("Record Saved.", UI.Messages)
                   ' Exactly one row with smscounter=7 shows that the failed save neither removed
                   ' nor duplicated the stored settings.
                   Assert.Equal(1, UI.Count("settings1", "smscounter=7"))
               End Sub)
    End Sub

    <Fact>
    Public Sub NotAllowedMessageAddEditDeleteAndRefuseEmpty()
        UI.Run(Sub(mdi)
                   mdi.NotAllowedMessageMenuItem.PerformClick()
                   Dim f As frmNotAllowedMessage = UI.Child(Of frmNotAllowedMessage)(mdi)
                   f.addtool1.PerformClick()
                   ' Saving right after Add with an empty message must be refused with a prompt.
                   f.savetool1.PerformClick()
                   Assert.Contains("Please Enter Message.", UI.Messages)
                   f.txtmessage.Text = "You are not allowed"
                   f.savetool1.PerformClick()
                   Assert.Equal(1, f.lsvnotallowed.Items.Count)
                   ' Edit and Delete act on the record whose number is in txtautono, so the first
                   ' list item's number is copied there before each of them.
                   f.txtautono.Text = f.lsvnotallowed.Items(0).Text
                   f.edittool1.PerformClick()
                   f.txtmessage.Text = "Not for you"
                   f.savetool1.PerformClick()
                   ' The database is read directly to confirm that the edit updated the existing
                   ' row.
                   Assert.Equal("Not for you", CStr(UI.Scalar("select message from notallowedmessage")))
                   f.txtautono.Text = f.lsvnotallowed.Items(0).Text
                   UI.Answer(DialogResult.Yes)
                   f.deletetool1.PerformClick()
                   Assert.Equal(0, UI.Count("notallowedmessage"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitStopsWorkersAndClosesConnections()
        UI.Run(Sub(mdi)
                   mdi.mnustartsch.PerformClick()
                   mdi.mnuexit.PerformClick()
                   ' Pumping lets the exit finish its closing work before the checks. After exit,
                   ' scheduleflag must be True, the shared connection con closed and the parent
                   ' hidden.
                   UI.Pump()
                   Assert.True(scheduleflag)
                   Assert.Equal(ConnectionState.Closed, con.State)
                   Assert.False(mdi.Visible)
               End Sub)
    End Sub
End Class
