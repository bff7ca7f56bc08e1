Imports Microsoft.Win32

''' <summary>
''' Outbox from and inbox to a directory, registration and About Us, driven through MDIParent.
''' </summary>
Public Class DirectoryTests

    ''' <summary>
    ''' A GUID in "N" form gives each test its own empty temp folder, which the test deletes
    ''' recursively when it ends.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "dalsatra-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Reads the Key value under HKEY_CURRENT_USER\RegKey. The default Nothing comes back when that
    ''' value is absent.
    ''' </summary>
    Private Shared Function StoredKey() As Object
        Return Registry.GetValue("HKEY_CURRENT_USER\" & RegKey, "Key", Nothing)
    End Function

    Private Shared Sub AddReceived(ByVal no As Integer, ByVal mobile As String, ByVal text As String)
        ' Unlike the auto-reply helper, this takes an explicit AutoNo so the test can predict
        ' LastInboxNo.
        UI.Scalar("insert into Received values (" & no & ",'" & mobile & "','" & text & "','" & Now & "','1','1','New')")
    End Sub

    <Fact>
    Public Sub OutboxDirectoryQueuesFilesUntilStop()
        Dim dir As String = NewFolder()
        UI.Run(Sub(mdi)
                   mdi.mnuoutboxdir.PerformClick()
                   Dim f As frmOutboxDirectory = UI.Child(Of frmOutboxDirectory)(mdi)
                   UI.Ctl(Of TextBox)(f, "txtOutboxDir").Text = dir
                   f.cmdstart.PerformClick()
                   For Each n As String In {"9000000001", "9000000002"}
                       ' Each file is written as a ".tmp" sibling of the folder, outside it, and
                       ' then moved in. The watched folder thus only ever sees complete files
                       ' named by number.
                       File.WriteAllText(dir & ".tmp", "hello " & n & vbCrLf)
                       File.Move(dir & ".tmp", Path.Combine(dir, n & ".txt"))
                   Next
                   ' Both rows must be pending and the folder empty, so each file is consumed
                   ' after it is queued. The trailing CRLF is expected to be dropped from the
                   ' message.
                   Assert.True(UI.WaitFor(Function() UI.Count("outbox", "Status='Pending'") = 2 AndAlso Directory.GetFiles(dir).Length = 0))
                   Assert.Equal(1, UI.Count("outbox", "MobileNo='9000000002' and Message='hello 9000000002'"))
                   f.cmdstop.PerformClick()
                   ' This is asserted right after the click, with no wait, so stopping is expected
                   ' to end the thread before returning.
                   Assert.False(thrDOutbox.IsAlive)
                   ' A file dropped after stop must stay unread; after 1.5 s of pumping the outbox
                   ' still holds 2 rows.
                   File.WriteAllText(Path.Combine(dir, "9000000003.txt"), "late")
                   UI.Pump(1500)
                   Assert.Equal(2, UI.Count("outbox"))
               End Sub)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub InboxToDirectoryWritesOnlyNewRows()
        Dim dir As String = NewFolder()
        UI.Run(Sub(mdi)
                   mdi.mnuinboxtodir.PerformClick()
                   Dim f As frmInboxToDirectory = UI.Child(Of frmInboxToDirectory)(mdi)
                   UI.Ctl(Of TextBox)(f, "txtInboxDir").Text = dir
                   f.cmdstart.PerformClick()
                   AddReceived(1, "9000000001", "first")
                   AddReceived(2, "9000000001", "second")
                   ' A second message from the same number gets the "_1" suffix instead of
                   ' overwriting. Waiting on that file therefore waits for both writes.
                   Assert.True(UI.WaitFor(Function() File.Exists(Path.Combine(dir, "9000000001_1.txt"))))
                   Assert.StartsWith("first", File.ReadAllText(Path.Combine(dir, "9000000001.txt")))
                   Assert.StartsWith("second", File.ReadAllText(Path.Combine(dir, "9000000001_1.txt")))
                   f.cmdstop.PerformClick()
                   ' SQLite returns integers as Int64, hence 2L. The highest exported AutoNo is
                   ' saved on stop.
                   Assert.Equal(2L, UI.Scalar("select LastInboxNo from dirsettings"))
                   f.cmdstart.PerformClick()
                   AddReceived(3, "9000000002", "third")
                   Assert.True(UI.WaitFor(Function() File.Exists(Path.Combine(dir, "9000000002.txt"))))
                   UI.Pump(1500)
                   ' After a restart only row 3 is written, making three files. Rows 1 and 2 must
                   ' not be exported again from the saved LastInboxNo.
                   Assert.Equal(3, Directory.GetFiles(dir).Length)
                   f.cmdstop.PerformClick()
               End Sub)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub MissingFolderIsRefused()
        UI.Run(Sub(mdi)
                   mdi.mnuinboxtodir.PerformClick()
                   Dim f As frmInboxToDirectory = UI.Child(Of frmInboxToDirectory)(mdi)
                   UI.Ctl(Of TextBox)(f, "txtInboxDir").Text = Path.Combine(Path.GetTempPath(), "dalsatra-missing")
                   f.cmdstart.PerformClick()
                   ' A folder that does not exist is refused. The start flag stays False and the
                   ' start button stays enabled.
                   Assert.Contains(UI.Messages, Function(m) m.Contains("does not exist"))
                   Assert.False(StartInboxDir)
                   Assert.True(f.cmdstart.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub RegisterShowsRefusalAndStaysUnregistered()
        ' CreateSubKey opens or creates the key, and DeleteValue with False does not throw when
        ' Key is missing. The test thus always starts unregistered.
        Registry.CurrentUser.CreateSubKey(RegKey).DeleteValue("Key", False)
        UI.Run(Sub(mdi)
                   ' The register click is expected to return only after the dialog closes. The
                   ' key is therefore typed and confirmed from a timer ticking on the UI thread,
                   ' which stops itself so it acts once.
                   Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
                   AddHandler t.Tick, Sub()
                                          If Dia IsNot Nothing AndAlso Dia.Visible Then
                                              t.Stop()
                                              Dia.txtkey.Text = "ABCD-1234"
                                              Dia.OK_Button.PerformClick()
                                          End If
                                      End Sub
                   t.Start()
                   mdi.mnuregister.PerformClick()
                   Assert.True(Dia.IsDisposed)
                   ' Exactly one message, not "VALID", and nothing stored or registered.
                   Assert.Single(UI.Messages)
                   Assert.NotEqual("VALID", UI.Messages(0))
                   Assert.False(isRegisteredUser)
                   Assert.Null(StoredKey())
               End Sub)
    End Sub

    <Fact>
    Public Sub UnRegisterAsksThenRemovesStoredKey()
        ' A stored key that is refused must not count as registered at startup.
        Registry.SetValue("HKEY_CURRENT_USER\" & RegKey, "Key", "REFUSED-KEY")
        UI.Run(Sub(mdi)
                   Assert.False(isRegisteredUser)
                   ' Answering No must leave the key in place; the second click, answered Yes,
                   ' removes it.
                   UI.Answer(DialogResult.No)
                   mdi.mnuunregister.PerformClick()
                   Assert.Equal("REFUSED-KEY", StoredKey())
                   UI.Answer(DialogResult.Yes)
                   mdi.mnuunregister.PerformClick()
                   Assert.Equal(2, UI.Messages.Count)
                   Assert.Null(StoredKey())
                   Assert.False(isRegisteredUser)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsNameVersionAndNotRegistered()
        UI.Run(Sub(mdi)
                   mdi.mnuaboutus.PerformClick()
                   Dim text As String = UI.Child(Of frmAboutUs1)(mdi).lblabout.Text
                   Assert.Contains("DalsaTra", text)
                   ' The About text must carry the running assembly's version.
                   Assert.Contains(GetType(MDIParent).Assembly.GetName().Version.ToString(), text)
                   Assert.Contains("Not Registered", text)
               End Sub)
    End Sub
End Class
