' Keeps the application's shared state: three OLE DB connections to an Access database, shared
' command and reader variables, open form instances, per-channel arrays with slots 0 to 10, worker
' threads and settings read from the database. Connect must run first, because every database
' member here works on the connections it opens; LoadSettings then fills the gateway and numbering
' globals that MakeWebRequest and PrependCntryCode read. An outgoing message takes one of two
' paths: GenerateSimple either sends it at once over HTTP through MakeWebRequest, which logs the
' result in sent or notsend, or queues it as a Pending row in outbox. New row numbers come from
' FindNextANo, which keeps a per-table counter under a lock. RefreshCaption reads the table counts
' back into the main window's buttons and labels.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Diagnostics
Imports System.Threading
Imports System.Drawing.Color
Imports System.IO
Imports System.Data.SqlClient
Imports System.Net
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Web
Imports System.Reflection

Module MainModule
    ''' <summary>
    ''' con serves the count queries, the sent and notsend inserts, FindNextANo and ResendFailed's
    ''' reads and deletes; con1 carries the outbox inserts, inside a transaction in GenerateSimple.
    ''' </summary>
    Public con As New OleDbConnection
    Public con1 As New OleDbConnection
    Public con2 As New OleDbConnection
    ''' <summary>
    ''' trans is set, committed or rolled back only by GenerateSimple in this module.
    ''' </summary>
    Public trans, trans1, trans2 As Data.OleDb.OleDbTransaction
    ''' <summary>
    ''' These command and reader variables are shared by every method here; each method reassigns
    ''' them before use, so two methods running at the same moment can overwrite each other's
    ''' command.
    ''' </summary>
    Public com, com1, com2, com5 As OleDbCommand
    Public dr, dr1, dr2, dr5 As OleDbDataReader
    Public da As OleDbDataAdapter
    Public Dia As Dialog
    Public Dia1 As Dialog1
    Public Dia2 As Dialog2
    ''' <summary>
    ''' Each array declared with (10) has 11 elements, indexed 0 to 10.
    ''' </summary>
    Public ObjPBSignal(10) As String
    Public ObjMobNo(10) As String
    Public isRegisteredUser As Boolean
    Public ObjStartSMS As frmStartSMS
    Public ObjDetectDevice As frmDetectDevices
    Public ObjContact As frmContact
    Public ObjGroup As frmGroup
    Public ObjCompose As frmCompose
    Public ObjFormat As frmFormats
    Public ObjFileFormat As frmFileFormats
    Public ObjInbox As frmInbox
    Public ObjOutbox As frmOutbox
    Public ObjSent As frmSent
    Public ObjFailure As frmFailure
    Public ObjSchedule As frmSchedule
    Public ObjWebInbox As frmReadFromWeb
    Public ObjInboxTodir As frmInboxToDirectory
    Public ObjAllow As frmAllowed
    Public ObjAllowSetting As frmAllowedSetting
    Public ObjNotAllow As frmNotAllowed
    Public ObjTemplate As frmTemplate
    Public ObjKeyword As frmKeyword
    Public ObjStudKeyword As frmStudentKeyword
    Public ObjReplyDetails As frmAutoreply
    Public ObjReplySetting As frmAutoReplySettings
    Public ObjCheckBalance As frmCheckBalance
    Public ObjStatusCheck As StatusCheck
    Public ThrStatusCheck As System.Threading.Thread
    Public ObjForward As frmForward
    Public ObjKeyForward As frmKeywordForwarder
    Public ObjForwardAllowSetting As frmForwardAllowedSetting
    Public ObjForwardAllowed As frmForwardAllowed
    Public ObjForwardNotAllowed As frmForwardNotAllowed
    Public ObjSubSetting As frmSubScribeSettings
    Public ObjCategory As frmSubCategory
    Public ObjSubCatInfo As frmSubCategoryInfo
    Public ObjSubCompose As frmSubCompose
    Public ObjGateway As frmSettings
    Public ObjSetting As frmSettings1
    Public ObjDirOutbox As frmOutboxDirectory
    Public ObjPortSetting As frmPortSetting
    Public ObjDeleteFromSIm As frmDeleteFromSIM
    Public ObjIMEICount As frmIMEIDetail
    Public ObjInitialize As frmInitModem
    Public ObjHttpSettings As frmHttpSettings
    Public ObjUserMgt As frmUserManagement
    Public ObjNotAllowMessage As frmNotAllowedMessage
    Public ObjSimMap As frmSimCardMap
    Public ObjAboutUs As frmAboutUs1
    Public ObjMDI As MDIParent
    Public thrSMSCall(10) As System.Threading.Thread
    Public objSMSCallClass(10) As SMSClass
    Public SMSLog(10) As String
    Public StartInboxDir As Boolean
    Public StartOutboxDir As Boolean
    Public StartReadWeb As Boolean
    Public SMSflag(10) As Boolean
    Public MobNo(10) As String
    Public InOut(10) As String
    Public Stype(10) As String
    Public Status(10) As String
    Public Mode As String
    Public SCount(10) As Integer
    Public FCount(10) As Integer
    Public RCount(10) As Integer
    Public SendSpeed(10) As Integer
    Public FormatIndex As Integer
    Public DailyCount As Integer
    Public MainMobile As String
    Public MainMessage As String
    Public scheduleflag As Boolean
    Public autoreplyflag As Boolean
    Public incomingflag As Boolean
    Public dOutFlag As Boolean
    Public WebReadFlag As Boolean
    Public InboxDirFlag As Boolean

    Public ConStr, AppPath As String
    Public GNo, SNo, FNo, AAno As String
    Public gflag As Boolean
    Public WebReq As WebRequest
    Public Response As HttpWebResponse
    Public st As Stream
    Public sr As StreamReader
    Public URL, InURL As String
    Public ResponseAnswer As String
    Public MobileFormat, CountryCodes, PhoneLen As String
    Public ThruInternet As Boolean
    Public InThruInternet As Boolean
    Public AutoReplyOn As Boolean
    Public MobileRequest As Integer
    Public ThreadCount As Integer
    Public InLastCount As Integer
    Public InDelay As Integer
    Public UName, PWord As String
    Public InUName, InPWord As String
    Public WRUName, WRPWord, WRGlobalText As String
    Public WRFSize, WRQSize, WRQDelay, WRWDelay As Integer
    Public GForward As Boolean
    Public GAutoReply As Boolean
    Public Search As Boolean
    Public SaveSent As Boolean
    Public MaintainIMEI As Boolean
    Public ChkPostPaid As Boolean
    Public ChkPrependCode As Boolean
    Public ProcessLog As String
    Public ChannelStr, ReadChannelStr As String
    Public thr_process As Thread
    Public thrSchedule As Thread
    Public objSchThr As ScheduleThread
    Public thrRead As Thread
    Public objRead As ReadInbox
    Public thrDOutbox As Thread
    Public objDOutbox As DirOutboxClass
    Public thrInboxDir As Thread
    Public objInboxDir As InboxToDirectory
    Public ObjPduDec As PDUdecoder
    Public http_flag As Boolean = False
    Public thrAutoreply(10) As Threading.Thread
    Public objAutoreply(10) As AutoReply
    Public thrWebRead(10) As System.Threading.Thread
    Public objWebRead(10) As WebRead
    Public AutoStart As Boolean
    Public FAuto, SAuto, IAuto, OAuto As Integer
    Public mno As Integer
    Public sw As StreamWriter
    Public InCount As Integer
    Public OutCount As Integer
    Public SentCount As Integer
    Public FailCount As Integer
    Public AutoReplyCount As Integer
    Public atimeout As Integer
    Public webTimeout As Integer
    Public thrProcessQ As System.Threading.Thread
    Public ArrayListRequestQueue As New ArrayList
    Public QueueFlag As Boolean
    Public QueueHttpMessage As Boolean
    Public StatusCheckFlag As Boolean
    ''' <summary>
    ''' Maps a table name to the last row number FindNextANo handed out for it; AutoNolocker guards
    ''' every read and change of it.
    ''' </summary>
    Public AutoNoDictionary As New Dictionary(Of String, Integer)
    Public AutoNolocker As New Object()
    ''' <summary>
    ''' Can be called again: connections that are already open are closed first, then all three
    ''' reopen with the current path.
    ''' </summary>
    Public Sub Connect()
        If con.State = ConnectionState.Open Then
            con.Close()
        End If
        If con1.State = ConnectionState.Open Then
            con1.Close()
        End If
        If con2.State = ConnectionState.Open Then
            con2.Close()
        End If

        Dim dbPath As String
        AppPath = Application.StartupPath
        ' The replacement ignores case, so a start path ending in "\bin\Debug" is cut back to the
        ' project folder. For example "D:\Proj\bin\Debug" becomes "D:\Proj", and the database is
        ' "D:\Proj\data\ExpressManager.accdb".
        AppPath = Replace(AppPath, "\bin\debug", "", 1, , CompareMethod.Text)
        dbPath = AppPath + "\data\ExpressManager.accdb"
        ConStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + dbPath

        con.ConnectionString = ConStr
        con.Open()

        con1.ConnectionString = ConStr
        con1.Open()

        con2.ConnectionString = ConStr
        con2.Open()

        ' GNo is the object that GenerateSimple and ResendFailed lock on around outbox inserts, so
        ' it must be set before either runs.
        GNo = New String("2")
        SNo = New String("2")
        FNo = New String("2")
        AAno = New String("2")

        AutoStart = False
        ' Only the first settings1 row is read. A null or empty chkauto gives an empty string,
        ' which compares equal to Nothing, so AutoStart stays False and CBool is never called.
        com1 = New OleDbCommand("select * from settings1", con)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            If dr1.Item("chkauto").ToString <> Nothing Then
                AutoStart = CBool(dr1.Item("chkauto"))
            End If
        End If
        dr1.Close()
    End Sub
    ''' <summary>
    ''' The caller passes a preallocated string as the buffer, and the function returns the number
    ''' of characters copied into it.
    ''' </summary>
    Public Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32
    ''' <summary>
    ''' The ANSI form fills the unmanaged buffer with section names, each ending in a null
    ''' character, with one more null after the last.
    ''' </summary>
    Public Declare Function GetPrivateProfileSectionNames Lib "kernel32.dll" Alias "GetPrivateProfileSectionNamesA" (ByVal lpReturnedString As IntPtr, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal: "it's"
    ''' becomes "it''s".
    ''' </summary>
    Public Function Rep(ByVal s As String) As String
        Return s.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Each count query writes one button or label; a zero count shows the bare caption. Any
    ''' exception ends the method silently, so the captions after the failing query keep their old
    ''' text.
    ''' </summary>
    Public Sub RefreshCaption()
        Try

            Dim count As Integer
            com = New OleDbCommand("select count(*) from notsend", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.cmdfailure.Text = "Failure (" & count & ")"
            Else
                ObjMDI.cmdfailure.Text = "Failure"
            End If

            com = New OleDbCommand("select count(*) from sent", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.cmdsent.Text = "Sent (" & count & ")"
            Else
                ObjMDI.cmdsent.Text = "Sent"
            End If

            com = New OleDbCommand("select count(*) from Received", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.cmdinbox.Text = "Inbox (" & count & ")"
            Else
                ObjMDI.cmdinbox.Text = "Inbox"
            End If

            com = New OleDbCommand("select count(*) from schedulesms", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.cmdschedule.Text = "Schedule (" & count & ")"
            Else
                ObjMDI.cmdschedule.Text = "Schedule"
            End If

            com = New OleDbCommand("select count(*) from outbox", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.cmdoutbox.Text = "Outbox (" & count & ")"
            Else
                ObjMDI.cmdoutbox.Text = "Outbox"
            End If

            com = New OleDbCommand("select count(*) from AutoreplyDetails", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.cmdAutoReplyEntry.Text = "A.Reply(" & count & ")"
            Else
                ObjMDI.cmdAutoReplyEntry.Text = "Auto Reply"
            End If

            ' The "Today" queries compare Access's Short Date text with .NET's ToShortDateString,
            ' so they only match when both produce the same date format.
            com = New OleDbCommand("select count(*) from outbox where Format (CreatedDtTime, 'Short Date') ='" & Now.Date.ToShortDateString & "'", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.lblout.Text = "Today (" & count & ")"
            Else
                ObjMDI.lblout.Text = "Today"
            End If
            com = New OleDbCommand("select count(*) from Received where Format (CreatedDtTime, 'Short Date') ='" & Now.Date.ToShortDateString & "'", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.lblin.Text = "Today (" & count & ")"
            Else
                ObjMDI.lblin.Text = "Today"
            End If

            com = New OleDbCommand("select count(*) from NotSend where Format (CreatedDtTime, 'Short Date') ='" & Now.Date.ToShortDateString & "'", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.lblfail.Text = "Today (" & count & ")"
            Else
                ObjMDI.lblfail.Text = "Today"
            End If
            com = New OleDbCommand("select count(*) from Sent where Format (CreatedDtTime, 'Short Date') ='" & Now.Date.ToShortDateString & "'", con)
            count = com.ExecuteScalar
            If count <> 0 Then
                ObjMDI.lblsuc.Text = "Today (" & count & ")"
            Else
                ObjMDI.lblsuc.Text = "Today"
            End If

            com = New OleDbCommand("select count(*) from AutoreplyDetails where Format (MessageDateTime, 'Short Date') ='" & Now.Date.ToShortDateString & "'", con)
            count = com.ExecuteScalar

            If count <> 0 Then
                ObjMDI.lblAutoReply.Text = "Today (" & count & ")"
            Else
                ObjMDI.lblAutoReply.Text = "Today"
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the last 10 characters and puts "91" in front of them: "09876543210" becomes
    ''' "919876543210", and a shorter "12345" becomes "9112345".
    ''' </summary>
    Public Function Add91(ByVal mobno As String) As String
        Dim k As String
        If mobno.Length > 10 Then
            k = mobno.Substring(mobno.Length - 10)
        Else
            k = mobno
        End If
        k = "91" & k
        Return k
    End Function
    ''' <summary>
    ''' PhoneLen is text from settings1 and is converted to a number in the comparison, so it must
    ''' hold a number. With PhoneLen "8" and CountryCodes "65", "0012345678" becomes "6512345678".
    ''' </summary>
    Public Function PrependCntryCode(ByVal mobno As String) As String
        Dim k As String
        If mobno.Length > PhoneLen Then
            k = mobno.Substring(mobno.Length - PhoneLen)
        Else
            k = mobno
        End If
        k = CountryCodes & k
        Return k
    End Function
    ''' <summary>
    ''' Sends one GET to the gateway and files the message per number: in sent as Pending when the
    ''' reply contains ResponseAnswer, otherwise in notsend. An empty mobstr does nothing.
    ''' </summary>
    Public Sub MakeWebRequest(ByVal mobstr As String, ByVal message As String)
        Dim strarr() As String
        strarr = New String(200) {}
        Dim respstr As String
        Dim c, mno As Integer
        Dim rstr As String
        ' This local mno hides the module-level mno, so numbers taken here never change the shared
        ' one.
        mno = -1


        If mobstr <> "" Then
            ' Line breaks are reduced to bare LF: CRLF becomes LF, and any CR left over is
            ' removed.
            message = Trim(message)
            message = message.Replace(vbCrLf, Chr(10))
            message = message.Replace(Chr(13), "")

            ' The footer is added before URL encoding, so it is also part of the text stored in
            ' sent or notsend.
            If isRegisteredUser = False Then
                message = message & " Powered by www.sms-gateway.example"
            End If

            rstr = URL
            rstr = rstr.Replace("<username>", HttpUtility.UrlEncode(UName))
            rstr = rstr.Replace("<password>", HttpUtility.UrlEncode(PWord))
            ' The number list goes into the URL unencoded, so a comma-separated list reaches the
            ' gateway exactly as passed; the other values are URL-encoded.
            rstr = rstr.Replace("<mobileno>", mobstr)
            rstr = rstr.Replace("<message>", HttpUtility.UrlEncode(message))
            Try
                Dim objResponse As System.Net.HttpWebResponse
                Dim req As System.Net.HttpWebRequest
                ' The result is used as an HttpWebRequest, so the configured URL must use http or
                ' https.
                req = System.Net.WebRequest.Create(rstr)

                req.Method = "GET"
                req.AllowAutoRedirect = True
                ' The timeout is in milliseconds; LoadSettings sets 5000 unless settings1 holds
                ' another non-zero value.
                req.Timeout = webTimeout

                req.PreAuthenticate = True
                req.KeepAlive = True
                req.ContentType = "application/x-www-form-urlencoded"
                req.Credentials = CredentialCache.DefaultCredentials
                req.UserAgent = "Mozilla/5.0 (Windows NT 6.1; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/57.0.2987.133 Safari/537.36"

                ' A timeout or an error status from the server throws here, and the Catch block
                ' then logs the numbers as failed.
                objResponse = req.GetResponse()

                st = objResponse.GetResponseStream()
                sr = New StreamReader(st)
                respstr = sr.ReadToEnd()
                sr.Close()

                respstr = Trim(respstr)
                If Not respstr.Contains(ResponseAnswer) Then
                    ' Each number in a comma-separated list gets its own row and its own number
                    ' from FindNextANo. For example, "111,222" gives two notsend rows.
                    If mobstr.Contains(",") Then
                        strarr = Split(mobstr, ",")
                        For c = 0 To UBound(strarr, 1)
                            mno = FindNextANo("notsend")
                            ' The notsend values are row number, mobile, message, time as text,
                            ' then "Web" twice, in the table's column order.
                            com = New OleDbCommand("insert into notsend values (" & mno & ",'" & Rep(strarr(c)) & "','" & Rep(message) & "','" & Now & "','" & "Web" & "','Web') ", con)
                            com.ExecuteNonQuery()
                        Next
                    Else
                        mno = FindNextANo("notsend")
                        com = New OleDbCommand("insert into notsend values (" & mno & ",'" & Rep(mobstr) & "','" & Rep(message) & "','" & Now & "','" & "Web" & "','Web') ", con)
                        com.ExecuteNonQuery()
                    End If
                Else
                    If mobstr.Contains(",") Then
                        strarr = Split(mobstr, ",")
                        For c = 0 To UBound(strarr, 1)
                            mno = FindNextANo("sent")
                            ' sent rows have one more column than notsend, the status, written as
                            ' "Pending".
                            com = New OleDbCommand("insert into sent values (" & mno & ",'" & Rep(strarr(c)) & "','" & Rep(message) & "','" & Now & "','" & "Web" & "','Web','" & "Pending" & "') ", con)
                            com.ExecuteNonQuery()
                        Next
                    Else
                        mno = FindNextANo("sent")
                        com = New OleDbCommand("insert into sent values (" & mno & ",'" & Rep(mobstr) & "','" & Rep(message) & "','" & Now & "','" & "Web" & "','Web','" & "Pending" & "') ", con)
                        com.ExecuteNonQuery()
                    End If
                End If
            Catch ex As Exception
                ' A reply that held ResponseAnswer means the gateway took the message, so it is not
                ' logged as failed when only the sent row could not be stored.
                If respstr Is Nothing OrElse Not respstr.Contains(ResponseAnswer) Then
                    ' If an insert in this block fails, its exception goes on to the caller,
                    ' because nothing catches it here.
                    If mobstr.Contains(",") Then
                        strarr = Split(mobstr, ",")
                        For c = 0 To UBound(strarr, 1)
                            mno = FindNextANo("notsend")
                            com = New OleDbCommand("insert into notsend values (" & mno & ",'" & Rep(strarr(c)) & "','" & Rep(message) & "','" & Now & "','" & "Web" & "','Web') ", con)
                            com.ExecuteNonQuery()
                        Next
                    Else
                        mno = FindNextANo("notsend")
                        com = New OleDbCommand("insert into notsend values (" & mno & ",'" & Rep(mobstr) & "','" & Rep(message) & "','" & Now & "','" & "Web" & "','Web') ", con)
                        com.ExecuteNonQuery()
                    End If
                End If
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Writes the message to text files rather than sending it. For unregistered users it cuts the
    ''' text to 130 characters and adds the footer. Text still over 160 characters is split into
    ''' pieces, and each piece goes to Generate, which adds the footer again for unregistered users.
    ''' </summary>
    Public Sub GenerateSMS(ByVal path As String, ByVal filename As String, ByVal message As String)
        Try

            Dim spltmessage As String
            If isRegisteredUser = False Then
                If message.Length > 130 Then
                    ' Remove(130) keeps the first 130 characters, so Insert at 130 adds the footer
                    ' at the end.
                    message = message.Remove(130)
                    message = message.Insert(130, " Powered by www.sms-gateway.example")
                Else
                    message = message & " Powered by www.sms-gateway.example"
                End If
            End If

            If message.Length > 160 Then
                spltmessage = message
                Dim smstext As String
                Dim spc As Integer
                While spltmessage.Length > 0
                    If spltmessage.Length > 160 Then
                        ' A piece ends at the last space within the first 159 characters. For a
                        ' 400-character text whose last such space is at index 150, the piece is
                        ' characters 0 to 149, and the rest starts with that space. With no usable
                        ' space, the cut falls at 159.
                        smstext = spltmessage.Substring(0, 159)
                        spc = smstext.LastIndexOf(" ")
                        If spc <= 0 Then spc = 159
                        smstext = spltmessage.Substring(0, spc)
                        spltmessage = spltmessage.Substring(spc)
                    Else
                        smstext = spltmessage
                        spltmessage = ""
                    End If
                    Generate(path, filename, smstext)
                End While
            Else
                Generate(path, filename, message)
            End If
        Catch ex As Exception
            ' Errors are shown in a message box instead of going to the caller.
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Dim count As Integer = 1
    ''' <summary>
    ''' Writes one file named path &amp; fname &amp; ".txt"; path is joined directly, so it must end
    ''' with a separator. If that name exists, the first free name with "_1", "_2" and so on is
    ''' used. With a.txt and a_1.txt present, the text goes to a_2.txt.
    ''' </summary>
    Public Sub Generate(ByVal path As String, ByVal fname As String, ByVal message As String)
        ' This local starts at 0 on every call, so the search for a free name always begins at
        ' "_1".
        Dim count As Integer = 0
        If isRegisteredUser = False Then
            If message.Length > 130 Then
                message = message.Remove(130)
                message = message.Insert(130, " Powered by www.sms-gateway.example")
            Else
                message = message & " Powered by www.sms-gateway.example"
            End If
        End If
        Dim flg As Boolean
        If fileexist(path & fname & ".txt") = True Then
            count = count + 1
            flg = False
            While flg = False
                If fileexist(path & fname & "_" & count & ".txt") = False Then
                    Dim Stream As New StreamWriter(path & fname & "_" & count & ".txt")
                    Stream.Write(message)
                    flg = True
                    Stream.Close()
                Else
                    count = count + 1
                End If
            End While
        Else
            Dim Stream As New StreamWriter(path & fname & ".txt")
            Stream.Write(message)
            Stream.Close()
        End If
    End Sub

    ''' <summary>
    ''' ThruInternet sends at once through MakeWebRequest, adding "91" first when MobileFormat is
    ''' "International". Otherwise the message is queued in outbox with priority prior, status
    ''' Pending and channel "Any".
    ''' </summary>
    Public Sub GenerateSimple(ByVal mobile As String, ByVal message As String, ByVal prior As Integer)
        Dim mobstr As String
        If ThruInternet Then
            If MobileFormat = "International" Then
                mobstr = Add91(mobile)
            Else
                mobstr = mobile
            End If
            MakeWebRequest(mobstr, message)
            mobstr = ""
        Else
            ' Locking on GNo keeps this insert from overlapping ResendFailed's outbox inserts,
            ' which take the same lock.
            SyncLock GNo

                trans = Nothing
                Try
                    trans = con1.BeginTransaction(IsolationLevel.ReadCommitted)
                    mno = FindNextANo("outbox")
                    com1 = New OleDbCommand("insert into outbox values(" & mno & ",'" & Rep(mobile) & "','" & Rep(message) & "','" & Now & "','" & "Any" & "'," & prior & ",'" & "Pending" & "',0) ", con1, trans)
                    com1.ExecuteNonQuery()
                    trans.Commit()
                Catch ex As Exception
                    ' The insert is undone and the exception is thrown again, so the caller sees
                    ' the failure and no half-written transaction is left on con1.
                    If trans IsNot Nothing Then trans.Rollback()
                    Throw
                End Try
            End SyncLock
        End If
    End Sub
    ''' <summary>
    ''' FileInfo.Exists is False for a directory with that name, so Generate can write over a name
    ''' that is only used by a folder.
    ''' </summary>
    Public Function fileexist(ByVal f As String) As Boolean
        Dim finfo As New IO.FileInfo(f)
        If finfo.Exists Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Strips every CR and LF so the text becomes one line: "a" &amp; vbCrLf &amp; "b" becomes
    ''' "ab".
    ''' </summary>
    Public Function RepSplChar(ByVal s As String) As String
        s = s.Replace(Chr(13), "")
        s = s.Replace(Chr(10), "")
        s = s.Replace(vbCrLf, "")
        Return s
    End Function
    ''' <summary>
    ''' On the first request for a table, reads its highest autono through con, or 0 if the table is
    ''' empty, and caches that value plus 1. Later requests add 1 to the cache without touching the
    ''' database, so rows written elsewhere after the first read are not counted. Nothing in this
    ''' module clears the cache.
    ''' </summary>
    Public Function FindNextANo(ByVal tblname As String) As Integer
        Dim c As Integer

        ' com5 and dr5 are used only inside this lock, so two callers never share the reader.
        ' Returning inside SyncLock still releases the lock.
        SyncLock AutoNolocker

            If Not AutoNoDictionary.ContainsKey(tblname) Then
                ' tblname is placed into the SQL directly, so it must be a plain table name.
                com5 = New OleDbCommand("select top 1 autono from " & tblname & " order by autono desc", con)
                dr5 = com5.ExecuteReader
                If dr5.Read = False Then
                    c = 0
                Else
                    c = dr5.Item("autono")
                End If
                dr5.Close()
                c = c + 1
                Call AutoNoDictionary.Add(tblname, c)
            Else
                c = AutoNoDictionary.Item(tblname) + 1
                ' Removing the key and adding it again has the same effect as overwriting the
                ' stored number.
                AutoNoDictionary.Remove(tblname)
                AutoNoDictionary.Add(tblname, c)
            End If
            Return c

        End SyncLock
    End Function

    ''' <summary>
    ''' Meant to run as the user types in a ComboBox. The text up to the caret is compared, ignoring
    ''' case, with the start of each item. The first match fills in the whole item and puts the
    ''' caret back where it was; with no match, the character just before the caret is removed.
    ''' </summary>
    Public Sub AutoCompleteCombo(ByVal sender As Object)
        Dim cbo As ComboBox = CType(sender, ComboBox)
        Dim txt As String = cbo.Text
        Dim selStart As Integer = cbo.SelectionStart
        Dim x As Integer
        If selStart = 0 Then Exit Sub
        Dim bFound As Boolean = False
        For x = 0 To cbo.Items.Count - 1
            ' With items "Alpha" and "Beta", typing "al" with the caret at 2 shows "Alpha" with
            ' the caret at 2, while "Bx" with the caret at 2 becomes "B" with the caret at 1.
            If UCase(Mid(cbo.Items(x), 1, selStart)) = UCase(Mid(txt, 1, selStart)) Then
                cbo.Text = cbo.Items(x)
                cbo.SelectionStart = selStart
                bFound = True
                Exit For
            End If
        Next
        If Not bFound Then
            cbo.Text = Mid(txt, 1, selStart - 1) & Mid(txt, selStart + 1)
            cbo.SelectionStart = selStart - 1
        End If
    End Sub
    ''' <summary>
    ''' Loads the settings1 and settings rows into the globals that frmSettings1 and
    ''' frmSettings set when they save. Empty values take the defaults that frmSettings1 uses.
    ''' </summary>
    Public Sub LoadSettings()
        ' These counts stay at 100 unless DisplayMsg holds a non-zero number, and webTimeout stays
        ' at 5000 ms unless WebTimeout does. Val returns 0 for empty or non-numeric text, so such
        ' values keep the defaults.
        FailCount = 100
        InCount = 100
        SentCount = 100
        OutCount = 100
        AutoReplyCount = 100
        webTimeout = 5000
        com = New OleDbCommand("select * from settings1", con)
        dr = com.ExecuteReader
        If dr.Read Then
            DailyCount = Val(dr("smscounter").ToString)
            ' A flag is set only when the column's text is exactly "True"; null or any other text
            ' gives False.
            ChkPostPaid = dr("ChkPostPaid").ToString = "True"
            QueueHttpMessage = dr("ChkQueMsg").ToString = "True"
            ChkPrependCode = dr("PrependCode").ToString = "True"
            SaveSent = dr("chksavesent").ToString = "True"
            MaintainIMEI = dr("chkimeicount").ToString = "True"
            CountryCodes = dr("CountryCode").ToString
            ' PhoneLen is kept as text and converted when PrependCntryCode compares lengths.
            PhoneLen = dr("PhoneLength").ToString
            atimeout = Val(dr("ATimeout").ToString)
            ' One DisplayMsg value sets all five counts: "50" makes every count 50.
            If Val(dr("DisplayMsg").ToString) <> 0 Then
                OutCount = Val(dr("DisplayMsg").ToString)
                InCount = OutCount
                SentCount = OutCount
                FailCount = OutCount
                AutoReplyCount = OutCount
            End If
            If Val(dr("WebTimeout").ToString) <> 0 Then webTimeout = Val(dr("WebTimeout").ToString)
        End If
        dr.Close()
        ' URL is the template that holds the <username>, <password>, <mobileno> and <message>
        ' markers that MakeWebRequest replaces. Only the first settings row is read.
        com = New OleDbCommand("select * from settings", con)
        dr = com.ExecuteReader
        If dr.Read Then
            URL = dr("URL").ToString
            UName = dr("UserName").ToString
            PWord = dr("Password").ToString
            ResponseAnswer = dr("ResponseAnswer").ToString
            ThruInternet = dr("ThruInternet").ToString = "True"
            MobileFormat = dr("MobileFormat").ToString
            InURL = dr("InURL").ToString
            InUName = dr("InUserName").ToString
            InPWord = dr("InPassword").ToString
            InThruInternet = dr("InThruInternet").ToString = "True"
            InDelay = Val(dr("InDelay").ToString)
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Puts the failed messages (all, or the one numbered autono) back into outbox as
    ''' Pending and removes them from notsend.
    ''' </summary>
    Public Sub ResendFailed(Optional ByVal autono As Integer = -1)
        ' All failed rows are read into memory and the reader is closed before any insert or
        ' delete runs, including the read FindNextANo makes when it is first used for outbox.
        Dim rows As New List(Of Object())
        ' OLE DB binds the ? markers by position, in the order the parameters are added, and
        ' ignores their names. For autono 7 the condition is "AutoNo=7 or 7=-1", which picks row 7
        ' only; the default -1 makes the second part true for every row.
        com = New OleDbCommand("select AutoNo, MobileNo, Message from notsend where AutoNo=? or ?=-1", con)
        com.Parameters.AddWithValue("@AutoNo", autono)
        com.Parameters.AddWithValue("@all", autono)
        dr = com.ExecuteReader
        While dr.Read
            rows.Add(New Object() {dr(0), dr(1).ToString, dr(2).ToString})
        End While
        dr.Close()
        For Each row As Object() In rows
            SyncLock GNo
                ' The fixed values match GenerateSimple's outbox row: channel "Any", priority 0,
                ' status "Pending" and a final 0.
                com1 = New OleDbCommand("insert into outbox values(?,?,?,?,'Any',0,'Pending',0)", con1)
                com1.Parameters.AddWithValue("@AutoNo", FindNextANo("outbox"))
                com1.Parameters.AddWithValue("@MobileNo", row(1))
                com1.Parameters.AddWithValue("@Message", row(2))
                ' The time is stored as text, in the same form as the time in the inserts this
                ' module builds as SQL strings.
                com1.Parameters.AddWithValue("@CreatedDtTime", CStr(Now))
                com1.ExecuteNonQuery()
            End SyncLock
            ' Each notsend row is deleted only after its outbox copy is inserted, so a failed
            ' insert leaves that row and the ones after it in notsend.
            com = New OleDbCommand("delete from notsend where AutoNo=?", con)
            com.Parameters.AddWithValue("@AutoNo", row(0))
            com.ExecuteNonQuery()
        Next
    End Sub
End Module
