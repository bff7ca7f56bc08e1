Imports System.Data.OleDb
Imports System.Threading

''' <summary>
''' The one worker of auto-reply, forwarder and subscriptions. Each pass takes
''' the 'New' Received rows, answers or forwards them, and marks them 'Read'. Keywords are matched
''' against the message's first word, ignoring case.
''' </summary>
Public Class AutoReply
    Dim tcon As New OleDbConnection(ConStr)
    Dim apriority, fpriority, timeout As Integer

    Public Sub New()
        tcon.Open()
    End Sub

    Public Sub Reply()
        Do Until autoreplyflag
            Try
                Pass()
            Catch ex As Exception
            End Try
            Thread.Sleep(500)
        Loop
        tcon.Close()
    End Sub

    Private Function Cmd(ByVal sql As String, ByVal args() As Object) As OleDbCommand
        Dim c As New OleDbCommand(sql, tcon)
        For Each a As Object In args
            c.Parameters.AddWithValue("@p", a)
        Next
        Return c
    End Function

    Private Sub Exec(ByVal sql As String, ByVal ParamArray args() As Object)
        Cmd(sql, args).ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Every row of sql as text; its "?" take args in order.
    ''' </summary>
    Private Function Rows(ByVal sql As String, ByVal ParamArray args() As Object) As List(Of String())
        Dim list As New List(Of String())
        Dim r As OleDbDataReader = Cmd(sql, args).ExecuteReader
        While r.Read
            Dim row(r.FieldCount - 1) As String
            For i As Integer = 0 To r.FieldCount - 1
                row(i) = r(i).ToString
            Next
            list.Add(row)
        End While
        r.Close()
        Return list
    End Function

    ''' <summary>
    ''' The second column of the first row whose first column is key (ignoring case), or Nothing.
    ''' </summary>
    Private Shared Function Find(ByVal list As List(Of String()), ByVal key As String) As String
        For Each r As String() In list
            If String.Equals(Trim(r(0)), key, StringComparison.OrdinalIgnoreCase) Then Return r(1)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The message's first word and the rest.
    ''' </summary>
    Private Shared Function Words(ByVal msg As String) As String()
        Dim w() As String = (Trim(msg) & " ").Split(New Char() {" "c}, 2)
        w(1) = Trim(w(1))
        Return w
    End Function

    Public Sub Pass()
        Dim s() As String = Rows("select apriority, fpriority, ATimeout from settings1")(0)
        apriority = Val(s(0))
        fpriority = Val(s(1))
        timeout = Val(s(2))
        For Each r As String() In Rows("select AutoNo, MobileNo, Message, CreatedDtTime from Received where Status='New' order by AutoNo")
            If Not Expired(r(3)) Then Answer(r(1), r(2))
            Exec("update Received set Status='Read' where AutoNo=?", CInt(r(0)))
        Next
    End Sub

    ''' <summary>
    ''' A message older than the Auto Reply Timeout (minutes, when above 0) gets no answer.
    ''' </summary>
    Public Function Expired(ByVal created As String) As Boolean
        Return timeout > 0 AndAlso IsDate(created) AndAlso CDate(created).AddMinutes(timeout) < Now
    End Function

    Private Sub Answer(ByVal mob As String, ByVal msg As String)
        Dim text As String = Subscribe(mob, msg)
        If text Is Nothing Then
            If GAutoReply Then text = ReplyFor(mob, msg)
            If GForward Then
                For Each n As String In ForwardTo(mob, msg)
                    GenerateSimple(n, msg, fpriority)
                Next
            End If
        End If
        If text <> "" Then
            GenerateSimple(mob, text, apriority)
            Exec("insert into AutoreplyDetails values (?,?,?,?,?)", FindNextANo("AutoreplyDetails"), mob, msg, text, CStr(Now))
        End If
    End Sub

    ''' <summary>
    ''' "SubKeyword category" subscribes mob and gives SubReply, "UnsubKeyword category"
    ''' unsubscribes and gives UnsubReply. Any other message, and a category not in subcategory,
    ''' gives Nothing: the message goes on to the auto-reply and forward rules.
    ''' </summary>
    Public Function Subscribe(ByVal mob As String, ByVal msg As String) As String
        Dim w() As String = Words(msg)
        Dim s() As String = Rows("select SubKeyword, UnsubKeyword, SubReply, UnsubReply from subsettings")(0)
        Dim cat As String = Find(Rows("select Category, Category from subcategory"), w(1))
        Dim subs As Boolean = String.Equals(w(0), s(0), StringComparison.OrdinalIgnoreCase)
        If cat Is Nothing OrElse Not (subs OrElse String.Equals(w(0), s(1), StringComparison.OrdinalIgnoreCase)) Then Return Nothing
        Exec("delete from subscriber where MobileNo=? and Category=?", mob, cat)
        If Not subs Then Return s(3)
        Exec("insert into subscriber values (?,?,?,?)", FindNextANo("subscriber"), mob, cat, CStr(Now))
        Return s(2)
    End Function

    ''' <summary>
    ''' The Not Allowed Message for a sender the allowed rules turn away; else the reply of
    ''' the mobile keyword of this number, else of the keyword, else DefaultReply ("" for none).
    ''' </summary>
    Public Function ReplyFor(ByVal mob As String, ByVal msg As String) As String
        If Not Allowed(mob, "") Then
            Dim m As List(Of String()) = Rows("select top 1 message from notallowedmessage order by recordno")
            Return If(m.Count > 0, m(0)(0), "")
        End If
        Dim w As String = Words(msg)(0)
        Dim r As String = Find(Rows("select Keyword, Reply from studentkeyword where MobileNo=?", mob), w)
        If r Is Nothing Then r = Find(Rows("select Keyword, Reply from keyword"), w)
        If r Is Nothing Then r = Rows("select DefaultReply from autoreplysettings")(0)(0)
        Return r
    End Function

    ''' <summary>
    ''' The allowed rules of auto-reply (prefix "") or of the forwarder (prefix "forward"):
    ''' AllowedOnly turns away a sender not in the allowed list, BlockNotAllowed one in the
    ''' not-allowed list.
    ''' </summary>
    Public Function Allowed(ByVal mob As String, ByVal prefix As String) As Boolean
        Dim s() As String = Rows("select AllowedOnly, BlockNotAllowed from " & prefix & "allowedsetting")(0)
        If s(0) = "True" AndAlso Rows("select MobileNo from " & prefix & "allowed where MobileNo=?", mob).Count = 0 Then Return False
        Return Not (s(1) = "True" AndAlso Rows("select MobileNo from " & prefix & "notallowed where MobileNo=?", mob).Count > 0)
    End Function

    ''' <summary>
    ''' The numbers a message is forwarded to: the ForwardTo lists (comma separated) of its
    ''' sender in forward and of its first word in keywordforward; none when the forward allowed
    ''' rules turn the sender away.
    ''' </summary>
    Public Function ForwardTo(ByVal mob As String, ByVal msg As String) As List(Of String)
        Dim list As New List(Of String)
        If Not Allowed(mob, "forward") Then Return list
        Dim w As String = Words(msg)(0)
        Dim lists As New List(Of String)
        For Each r As String() In Rows("select MobileNo, ForwardTo from forward where MobileNo=?", mob)
            lists.Add(r(1))
        Next
        For Each r As String() In Rows("select Keyword, ForwardTo from keywordforward")
            If String.Equals(Trim(r(0)), w, StringComparison.OrdinalIgnoreCase) Then lists.Add(r(1))
        Next
        For Each n As String In String.Join(",", lists).Split(","c)
            If Trim(n) <> "" AndAlso Not list.Contains(Trim(n)) Then list.Add(Trim(n))
        Next
        Return list
    End Function
End Class
