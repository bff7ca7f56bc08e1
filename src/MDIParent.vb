Imports System.Data.OleDb
Imports System.Threading
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These flags and counters start as False and 0 when the form is created. They are private, so
    ''' only code inside this class can change them.
    ''' </summary>
    Private flag As Boolean, startsch As Boolean, stopsch As Boolean, startreply As Boolean, stopreply As Boolean, startin As Boolean
    ''' <summary>
    ''' Of the flags declared here, only startsch and startrsnd are written in this class. startsch
    ''' is set by the schedule start and stop handlers. startrsnd is written only by
    ''' StartResend_Click and StopResend_Click, and Timer1_Tick reads it on every tick.
    ''' </summary>
    Private stopin As Boolean, startrsnd As Boolean, stoprsnd As Boolean, startforward As Boolean, stopforward As Boolean
    Private counter As Integer, x As Integer, i As Integer, d As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above is Nothing until it
    ''' has run. Any setup that reads a control belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is Nothing when the designer added no component that needs
        ' disposing, so it is checked before use. It is disposed only on an explicit Dispose, not
        ' from the finalizer, because during finalization the components it holds may already have
        ' been collected.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is called on both paths, so the form still releases its window handle and
        ' child controls when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Connects, loads the settings into the shared globals, refreshes the folder counts and
    ''' starts the caption timer.
    ''' </summary>
    Private Sub MDIParent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One Try covers the whole startup, so when any call throws, every step after it is
        ' skipped. For example, if Connect throws, Timer1 never starts, the stop controls keep the
        ' state the designer gave them, and AutoStart is never checked.
        Try
            ' ObjMDI is assigned before anything else, so it already refers to this form while
            ' Connect, LoadSettings and the rest run.
            ObjMDI = Me
            Connect()
            LoadSettings()
            ' The registration result is stored in the shared isRegisteredUser global once, at
            ' load time; nothing else in this class writes that global.
            isRegisteredUser = ReadRegistration()
            ' RefreshCaption is called here so the caption is correct from the start instead of
            ' blank until Timer1 first ticks.
            RefreshCaption()
            Timer1.Start()
            ' Nothing is running at load, so every stop control is disabled. Each start handler
            ' later disables itself and enables its stop partner, and each stop handler reverses
            ' that. StartResend is left as the designer set it, while its partner StopResend is
            ' disabled here.
            mnustopsch.Enabled = False
            stopschtool.Enabled = False
            mnustopauto.Enabled = False
            stopautotool.Enabled = False
            mnustopforward.Enabled = False
            stopforwardtool.Enabled = False
            mnustopincoming.Enabled = False
            StopResend.Enabled = False
            ' With AutoStart set, the schedule start handler is called directly with this event's
            ' sender and e. It therefore flips the schedule controls just disabled above, exactly
            ' as a click would. Only the schedule and SMSClass channels start here; auto-reply,
            ' forwarding, incoming and resend still need a user action.
            If AutoStart Then
                mnustartsch_Click(sender, e)
                SMSClass.StartChannels()
            End If
        Catch ex As Exception
            ' The stack trace follows the message on a new line, so a startup failure shows where
            ' it happened as well as what it was.
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Timer1_Tick is the only periodic driver in this class. Resend work therefore happens at the
    ''' timer's interval rather than on a thread of its own.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If startrsnd Then
            ' ResendFailed runs before RefreshCaption, so the caption drawn in the same tick
            ' already reflects any messages it moved.
            ResendFailed()
        End If
        RefreshCaption()
    End Sub

    ''' <summary>
    ''' Each Handles list binds the same routine to a toolbar button and a command item, so both
    ''' open the same window. Every click builds a new form and overwrites the global reference, so
    ''' clicking twice opens two windows.
    ''' </summary>
    Private Sub contacttool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contacttool.Click, cmdcontact.Click
        ObjContact = New frmContact
        ' MdiParent is set before Show so the window opens as a child inside this frame instead of
        ' as a separate top-level window.
        ObjContact.MdiParent = Me
        ObjContact.Show()
    End Sub

    Private Sub grouptool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grouptool.Click, cmdgroup.Click
        ObjGroup = New frmGroup
        ObjGroup.MdiParent = Me
        ObjGroup.Show()
    End Sub

    Private Sub inboxtool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles inboxtool.Click, cmdinbox.Click
        ObjInbox = New frmInbox
        ObjInbox.MdiParent = Me
        ObjInbox.Show()
    End Sub

    Private Sub outboxtool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles outboxtool.Click, cmdoutbox.Click
        ObjOutbox = New frmOutbox
        ObjOutbox.MdiParent = Me
        ObjOutbox.Show()
    End Sub

    Private Sub senttool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles senttool.Click, cmdsent.Click
        ObjSent = New frmSent
        ObjSent.MdiParent = Me
        ObjSent.Show()
    End Sub

    Private Sub failuretool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles failuretool.Click, cmdfailure.Click
        ObjFailure = New frmFailure
        ObjFailure.MdiParent = Me
        ObjFailure.Show()
    End Sub

    Private Sub cmdschedule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdschedule.Click, mnuschentries.Click
        ObjSchedule = New frmSchedule
        ObjSchedule.MdiParent = Me
        ObjSchedule.Show()
    End Sub

    Private Sub cmdAutoReplyEntry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAutoReplyEntry.Click, mnuautoentries.Click
        ObjReplyDetails = New frmAutoreply
        ObjReplyDetails.MdiParent = Me
        ObjReplyDetails.Show()
    End Sub

    ''' <summary>
    ''' Empties one folder's table after a Yes.
    ''' </summary>
    Private Sub DeleteAll(ByVal table As String, ByVal folder As String)
        ' A No answer returns without touching the database. On a Yes, an error from the delete is
        ' caught, so RefreshCaption and the success text are skipped and only the error box
        ' appears.
        Try
            If MsgBox("Really want to delete all " & folder & " messages?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete") = MsgBoxResult.Yes Then
                ' The table name is joined into the SQL text, and the statement has no where
                ' clause, so every row goes. The command runs on the shared con connection, the
                ' same one mnuexit_Click closes. For example, DeleteAll("sent", "Sent") runs
                ' "delete from sent" and then shows "Sent Deleted Successfully."
                com = New OleDbCommand("delete from " & table, con)
                com.ExecuteNonQuery()
                ' The caption is refreshed at once so the cleared folder shows its new count
                ' without waiting for the next Timer1 tick.
                RefreshCaption()
                StatusStrip.Items(0).Text = folder & " Deleted Successfully."
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub mnudelinbox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudelinbox.Click
        ' The table name and the label shown to the user differ: Received is shown as Inbox, and
        ' below, notsend is shown as Failure.
        DeleteAll("Received", "Inbox")
    End Sub

    Private Sub mnudeloutbox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudeloutbox.Click
        DeleteAll("outbox", "Outbox")
    End Sub

    Private Sub mnudelsent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudelsent.Click
        DeleteAll("sent", "Sent")
    End Sub

    Private Sub mnudelfailure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudelfailure.Click
        DeleteAll("notsend", "Failure")
    End Sub

    Private Sub DeleteAReplyEntriesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteAReplyEntriesToolStripMenuItem.Click
        ' The auto-reply rules table is emptied through the same confirm-and-delete path as the
        ' message folders.
        DeleteAll("AutoreplyDetails", "Auto Reply")
    End Sub

    Private Sub mnucompose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnucompose.Click, cmdcompose.Click
        ObjCompose = New frmCompose
        ObjCompose.MdiParent = Me
        ObjCompose.Show()
    End Sub

    Private Sub mnutemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnutemplate.Click
        ObjTemplate = New frmTemplate
        ObjTemplate.MdiParent = Me
        ObjTemplate.Show()
    End Sub

    ''' <summary>
    ''' ScheduleThread runs until scheduleflag is set.
    ''' </summary>
    Private Sub mnustartsch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnustartsch.Click, startschtool.Click
        ' The flag must be reset before the thread starts. A previous stop left it True, so a new
        ' thread started without this reset would see the stop signal and end at once.
        scheduleflag = False
        ' Each start builds a fresh ScheduleThread and Thread and replaces the old references. The
        ' start controls are disabled while the schedule runs, so a second start can come only
        ' after a stop.
        objSchThr = New ScheduleThread
        thrSchedule = New Thread(AddressOf objSchThr.Schedule)
        ' Marking the thread as background means it cannot keep the process alive once the
        ' application exits.
        thrSchedule.IsBackground = True
        thrSchedule.Start()
        startsch = True
        mnustartsch.Enabled = False
        startschtool.Enabled = False
        mnustopsch.Enabled = True
        stopschtool.Enabled = True
        Schedulelabel.Text = "Schedule Started"
    End Sub

    Private Sub mnustopsch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnustopsch.Click, stopschtool.Click
        ' Stopping only raises the flag and does not wait. The running thread ends whenever it
        ' next checks scheduleflag.
        scheduleflag = True
        startsch = False
        mnustartsch.Enabled = True
        startschtool.Enabled = True
        mnustopsch.Enabled = False
        stopschtool.Enabled = False
        Schedulelabel.Text = "Schedule Stopped"
    End Sub

    ''' <summary>
    ''' While on, each Timer1 tick puts the failed messages back into outbox.
    ''' </summary>
    Private Sub StartResend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartResend.Click
        ' Resend has no thread of its own: setting this flag is what makes Timer1_Tick call
        ' ResendFailed on each tick.
        startrsnd = True
        StartResend.Enabled = False
        StopResend.Enabled = True
        StatusStrip.Items(0).Text = "Resend Started"
    End Sub

    Private Sub StopResend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopResend.Click
        ' Clearing the flag stops resending from the next tick on; a tick already past its check
        ' still finishes its ResendFailed call.
        startrsnd = False
        StartResend.Enabled = True
        StopResend.Enabled = False
        StatusStrip.Items(0).Text = "Resend Stopped"
    End Sub

    Private Sub mnugateway_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnugateway.Click
        ObjGateway = New frmSettings
        ObjGateway.MdiParent = Me
        ObjGateway.Show()
    End Sub

    Private Sub mnusetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnusetting.Click
        ObjSetting = New frmSettings1
        ObjSetting.MdiParent = Me
        ObjSetting.Show()
    End Sub

    Private Sub mnudetect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudetect.Click
        ObjDetectDevice = New frmDetectDevices
        ObjDetectDevice.MdiParent = Me
        ObjDetectDevice.Show()
    End Sub

    Private Sub mnusmsdetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnusmsdetail.Click
        ObjStartSMS = New frmStartSMS
        ObjStartSMS.MdiParent = Me
        ObjStartSMS.Show()
    End Sub

    Private Sub mnudeletesms_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudeletesms.Click
        ObjDeleteFromSIm = New frmDeleteFromSIM
        ObjDeleteFromSIm.MdiParent = Me
        ObjDeleteFromSIm.Show()
    End Sub

    Private Sub CheckBalanceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBalanceToolStripMenuItem.Click
        ObjCheckBalance = New frmCheckBalance
        ObjCheckBalance.MdiParent = Me
        ObjCheckBalance.Show()
    End Sub

    Private Sub mnuinit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuinit.Click
        ObjInitialize = New frmInitModem
        ObjInitialize.MdiParent = Me
        ObjInitialize.Show()
    End Sub

    Private Sub mnuimeiinfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuimeiinfo.Click
        ObjIMEICount = New frmIMEIDetail
        ObjIMEICount.MdiParent = Me
        ObjIMEICount.Show()
    End Sub

    Private Sub MapSIMNumberToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MapSIMNumberToolStripMenuItem.Click
        ObjSimMap = New frmSimCardMap
        ObjSimMap.MdiParent = Me
        ObjSimMap.Show()
    End Sub

    ''' <summary>
    ''' ReadInbox polls InURL until incomingflag is set.
    ''' </summary>
    Private Sub mnustartincoming_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnustartincoming.Click
        ' This is the same reset-before-start pattern as the schedule: a leftover True from an
        ' earlier stop would end the new reader thread straight away.
        incomingflag = False
        objRead = New ReadInbox
        thrRead = New Thread(AddressOf objRead.ReadData)
        ' The reader is a background thread, so it does not hold the process open at exit.
        thrRead.IsBackground = True
        thrRead.Start()
        mnustartincoming.Enabled = False
        mnustopincoming.Enabled = True
        StatusStrip.Items(0).Text = "Incoming Service Started"
    End Sub

    Private Sub mnustopincoming_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnustopincoming.Click
        ' Like the schedule stop, this only signals the reader through incomingflag and does not
        ' wait for it to finish.
        incomingflag = True
        mnustartincoming.Enabled = True
        mnustopincoming.Enabled = False
        StatusStrip.Items(0).Text = "Incoming Service Stopped"
    End Sub

    Private Sub manualinboxwebtool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles manualinboxwebtool.Click
        ObjWebInbox = New frmReadFromWeb
        ObjWebInbox.MdiParent = Me
        ObjWebInbox.Show()
    End Sub

    Private Sub mnuoutboxdir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuoutboxdir.Click
        ObjDirOutbox = New frmOutboxDirectory
        ObjDirOutbox.MdiParent = Me
        ObjDirOutbox.Show()
    End Sub

    Private Sub mnuinboxtodir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuinboxtodir.Click
        ObjInboxTodir = New frmInboxToDirectory
        ObjInboxTodir.MdiParent = Me
        ObjInboxTodir.Show()
    End Sub

    Private Sub NotAllowedMessageMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotAllowedMessageMenuItem.Click
        ObjNotAllowMessage = New frmNotAllowedMessage
        ObjNotAllowMessage.MdiParent = Me
        ObjNotAllowMessage.Show()
    End Sub

    Private Sub mnuallowed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuallowed.Click
        ObjAllow = New frmAllowed
        ObjAllow.MdiParent = Me
        ObjAllow.Show()
    End Sub

    Private Sub mnunotallowed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnunotallowed.Click
        ObjNotAllow = New frmNotAllowed
        ObjNotAllow.MdiParent = Me
        ObjNotAllow.Show()
    End Sub

    Private Sub mnuallowedsetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuallowedsetting.Click
        ObjAllowSetting = New frmAllowedSetting
        ObjAllowSetting.MdiParent = Me
        ObjAllowSetting.Show()
    End Sub

    Private Sub mnukeyword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnukeyword.Click
        ObjKeyword = New frmKeyword
        ObjKeyword.MdiParent = Me
        ObjKeyword.Show()
    End Sub

    Private Sub StudentKeywordsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StudentKeywordsToolStripMenuItem.Click
        ObjStudKeyword = New frmStudentKeyword
        ObjStudKeyword.MdiParent = Me
        ObjStudKeyword.Show()
    End Sub

    Private Sub mnuautoreplysetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuautoreplysetting.Click
        ObjReplySetting = New frmAutoReplySettings
        ObjReplySetting.MdiParent = Me
        ObjReplySetting.Show()
    End Sub

    ''' <summary>
    ''' One AutoReply thread serves both rule sets and runs while either is on.
    ''' </summary>
    Private Sub StartAutoReplyThread()
        ' A new thread starts only when none exists or the last one has ended. Starting the
        ' forwarder while auto-reply runs therefore reuses the running thread. autoreplyflag is
        ' cleared only when a new thread is about to start.
        If thrAutoreply(0) Is Nothing OrElse Not thrAutoreply(0).IsAlive Then
            autoreplyflag = False
            objAutoreply(0) = New AutoReply
            thrAutoreply(0) = New Thread(AddressOf objAutoreply(0).Reply)
            thrAutoreply(0).IsBackground = True
            ' The shared thread lives in slot 0 of the thrAutoreply and objAutoreply arrays. Each
            ' check in this routine reads that slot.
            thrAutoreply(0).Start()
        End If
    End Sub

    Private Sub mnustartauto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnustartauto.Click, startautotool.Click
        ' GAutoReply is set before StartAutoReplyThread, so the rule set is already switched on
        ' when a newly created thread begins.
        GAutoReply = True
        StartAutoReplyThread()
        mnustartauto.Enabled = False
        startautotool.Enabled = False
        mnustopauto.Enabled = True
        stopautotool.Enabled = True
        Autoreplylabel.Text = "AutoReply Started"
    End Sub

    Private Sub mnustopauto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnustopauto.Click, stopautotool.Click
        GAutoReply = False
        ' The shared thread is told to stop only when the forwarder is also off. For example:
        ' start auto-reply, which creates the thread; start the forwarder, which reuses it; stop
        ' auto-reply, and the flag stays False because GForward is True; stop the forwarder, and
        ' the flag becomes True because GAutoReply is now False.
        If Not GForward Then autoreplyflag = True
        mnustartauto.Enabled = True
        startautotool.Enabled = True
        mnustopauto.Enabled = False
        stopautotool.Enabled = False
        Autoreplylabel.Text = "AutoReply Stopped"
    End Sub

    Private Sub mnumobileforward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnumobileforward.Click
        ObjForward = New frmForward
        ObjForward.MdiParent = Me
        ObjForward.Show()
    End Sub

    Private Sub mnukeywordforward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnukeywordforward.Click
        ObjKeyForward = New frmKeywordForwarder
        ObjKeyForward.MdiParent = Me
        ObjKeyForward.Show()
    End Sub

    Private Sub mnuforwardallowed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuforwardallowed.Click
        ObjForwardAllowed = New frmForwardAllowed
        ObjForwardAllowed.MdiParent = Me
        ObjForwardAllowed.Show()
    End Sub

    Private Sub mnuforwardnotallowed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuforwardnotallowed.Click
        ObjForwardNotAllowed = New frmForwardNotAllowed
        ObjForwardNotAllowed.MdiParent = Me
        ObjForwardNotAllowed.Show()
    End Sub

    Private Sub mnuforwardallowedsetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuforwardallowedsetting.Click
        ObjForwardAllowSetting = New frmForwardAllowedSetting
        ObjForwardAllowSetting.MdiParent = Me
        ObjForwardAllowSetting.Show()
    End Sub

    Private Sub mnustartforward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnustartforward.Click, startforwardtool.Click
        ' GForward is raised before the shared thread is started or reused, mirroring the
        ' auto-reply start above.
        GForward = True
        StartAutoReplyThread()
        mnustartforward.Enabled = False
        startforwardtool.Enabled = False
        mnustopforward.Enabled = True
        stopforwardtool.Enabled = True
        StatusStrip.Items(0).Text = "Forwarder Started"
    End Sub

    Private Sub mnustopforward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnustopforward.Click, stopforwardtool.Click
        GForward = False
        ' This mirrors the auto-reply stop: the shared thread keeps running while GAutoReply is
        ' still True.
        If Not GAutoReply Then autoreplyflag = True
        mnustartforward.Enabled = True
        startforwardtool.Enabled = True
        mnustopforward.Enabled = False
        stopforwardtool.Enabled = False
        StatusStrip.Items(0).Text = "Forwarder Stopped"
    End Sub

    Private Sub mnusubsetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnusubsetting.Click
        ObjSubSetting = New frmSubScribeSettings
        ObjSubSetting.MdiParent = Me
        ObjSubSetting.Show()
    End Sub

    Private Sub mnucategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnucategory.Click
        ObjCategory = New frmSubCategory
        ObjCategory.MdiParent = Me
        ObjCategory.Show()
    End Sub

    Private Sub mnusubinfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnusubinfo.Click
        ObjSubCatInfo = New frmSubCategoryInfo
        ObjSubCatInfo.MdiParent = Me
        ObjSubCatInfo.Show()
    End Sub

    Private Sub mnusubcompose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnusubcompose.Click
        ObjSubCompose = New frmSubCompose
        ObjSubCompose.MdiParent = Me
        ObjSubCompose.Show()
    End Sub

    Private Sub HTTPStartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HTTPStartToolStripMenuItem.Click
        ObjHttpSettings = New frmHttpSettings
        ObjHttpSettings.MdiParent = Me
        ObjHttpSettings.Show()
    End Sub

    Private Sub UserManagementToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserManagementToolStripMenuItem.Click
        ObjUserMgt = New frmUserManagement
        ObjUserMgt.MdiParent = Me
        ObjUserMgt.Show()
    End Sub

    Private Sub WebSiteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebSiteToolStripMenuItem.Click
        Try
            ' The address is handed to the shell to open. If no handler is registered or the
            ' launch fails, the exception only produces a message box.
            Process.Start("http://www.sms-gateway.example")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub mnuregister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuregister.Click
        ' ShowDialog blocks this handler until the dialog closes. A form shown modally is not
        ' disposed when it closes, so it is disposed explicitly here.
        Dia = New Dialog
        Dia.ShowDialog()
        Dia.Dispose()
    End Sub

    Private Sub mnuunregister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuunregister.Click
        If MsgBox("Really want to unregister?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "UnRegister") = MsgBoxResult.Yes Then
            ' The registration is removed only after a Yes, and the status strip reports it.
            ' Registration was read into isRegisteredUser at load, and that stored value is not
            ' read again in this class.
            RemoveRegistration()
            StatusStrip.Items(0).Text = "Unregistered"
        End If
    End Sub

    Private Sub mnuaboutus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuaboutus.Click
        ObjAboutUs = New frmAboutUs1
        ObjAboutUs.MdiParent = Me
        ObjAboutUs.Show()
    End Sub

    ''' <summary>
    ''' Every worker stops by its flag, then the connections close and the program ends.
    ''' </summary>
    Private Sub mnuexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        ' Every stop flag is raised first, then the HTTP service and the SMS channels are stopped.
        ' Only after that does Timer1 stop and the connections close.
        scheduleflag = True
        autoreplyflag = True
        incomingflag = True
        dOutFlag = True
        WebReadFlag = True
        InboxDirFlag = True
        QueueFlag = True
        ' StopHttp is called, not signalled by a flag, so it runs to completion before
        ' StatusCheckFlag is raised and the channels are stopped.
        StopHttp()
        StatusCheckFlag = True
        SMSClass.StopChannels()
        ' Timer1 stops before the connections close, so no further tick calls ResendFailed or
        ' RefreshCaption once they are closed.
        Timer1.Stop()
        ' All three shared connections are closed explicitly here rather than left to process
        ' shutdown.
        con.Close()
        con1.Close()
        con2.Close()
        ' Application.Exit closes every open form, including all MDI children. It does not wait
        ' for the worker threads, and those threads were all started as background threads, so
        ' they do not keep the process alive.
        Application.Exit()
    End Sub
End Class
