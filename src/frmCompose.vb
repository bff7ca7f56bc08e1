Imports System.Data.OleDb

''' <summary>
''' Queues a text to typed numbers, a group's or picked contacts' numbers, at once or at a
''' scheduled time.
''' </summary>
Public Class frmCompose
    Inherits System.Windows.Forms.Form

    Friend txtnumbers As New TextBox
    Friend WithEvents cmbgroup As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents cmbcontact As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents cmbtemplate As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend txtmessage As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical}
    Friend nudpriority As New NumericUpDown With {.Maximum = 99}
    Friend chkschedule As New CheckBox With {.Text = "Schedule at"}
    Friend dtpschedule As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd-MMM-yyyy HH:mm:ss"}
    Friend WithEvents cmdsend As New Button With {.Text = "Send"}
    ''' <summary>
    ''' Mobile numbers in the same order as cmbcontact's items, so an item's index picks its number.
    ''' </summary>
    Dim contactNumbers As New List(Of String)

    Public Sub New()
        Text = "Compose"
        ClientSize = New Size(580, 288)
        ' Each entry is "caption:top". The label goes 3 px below that top, so "Message:100" puts
        ' "Message" at 103.
        For Each l As String In {"Numbers:10", "Group / Contact:40", "Template:70", "Message:100", "Priority:220"}
            Controls.Add(New Label With {.Text = l.Split(":"c)(0), .Left = 10, .Top = CInt(l.Split(":"c)(1)) + 3, .AutoSize = True})
        Next
        txtnumbers.SetBounds(120, 10, 450, 22)
        cmbgroup.SetBounds(120, 40, 215, 22)
        cmbcontact.SetBounds(355, 40, 215, 22)
        cmbtemplate.SetBounds(120, 70, 450, 22)
        txtmessage.SetBounds(120, 100, 450, 110)
        nudpriority.SetBounds(120, 220, 60, 22)
        chkschedule.SetBounds(200, 220, 110, 22)
        dtpschedule.SetBounds(320, 220, 250, 22)
        cmdsend.SetBounds(120, 252, 90, 28)
        Controls.AddRange(New Control() {txtnumbers, cmbgroup, cmbcontact, cmbtemplate, txtmessage, nudpriority, chkschedule, dtpschedule, cmdsend})
        ' A scheduled send defaults to one minute from now.
        dtpschedule.Value = Now.AddMinutes(1)
    End Sub

    ''' <summary>
    ''' Runs sql on the shared con and returns the first column of each row as text. Values fill the
    ''' ? marks by position, so their order must match the query.
    ''' </summary>
    Private Function Column(ByVal sql As String, ByVal ParamArray values() As Object) As List(Of String)
        Dim list As New List(Of String)
        com = New OleDbCommand(sql, con)
        For Each v As Object In values
            com.Parameters.AddWithValue("@p", v)
        Next
        dr = com.ExecuteReader
        While dr.Read
            list.Add(dr(0).ToString)
        End While
        dr.Close()
        Return list
    End Function

    ''' <summary>
    ''' Joins with a comma unless the box is blank. For example, "" plus 98 gives "98", then adding
    ''' 77 gives "98,77".
    ''' </summary>
    Private Sub AddNumber(ByVal mobile As String)
        txtnumbers.Text &= If(Trim(txtnumbers.Text) = "", "", ",") & mobile
    End Sub

    Private Sub frmCompose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cmbgroup.Items.AddRange(Column("select GroupName from groups order by GroupName").ToArray)
            cmbcontact.Items.AddRange(Column("select ContactName from contacts order by ContactName").ToArray)
            ' Uses the same ordering as the cmbcontact query above, so the indexes line up.
            contactNumbers = Column("select MobileNo from contacts order by ContactName")
            cmbtemplate.Items.AddRange(Column("select Message from template order by AutoNo").ToArray)
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Adds every number in the chosen group to what is already typed. Choosing a group again adds
    ''' its numbers again.
    ''' </summary>
    Private Sub cmbgroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.SelectedIndexChanged
        For Each m As String In Column("select MobileNo from contacts where GroupName=?", cmbgroup.Text)
            AddNumber(m)
        Next
    End Sub

    Private Sub cmbcontact_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcontact.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is chosen, and that case is skipped.
        If cmbcontact.SelectedIndex >= 0 Then AddNumber(contactNumbers(cmbcontact.SelectedIndex))
    End Sub

    Private Sub cmbtemplate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtemplate.SelectedIndexChanged
        ' A template replaces the whole message, not just part of it.
        txtmessage.Text = cmbtemplate.Text
    End Sub

    ''' <summary>
    ''' The numbers are split on commas and trimmed, and blanks are dropped, so " 98, ,77" becomes
    ''' 98 and 77. When ChkPrependCode is set, each number goes through PrependCntryCode first.
    ''' </summary>
    Private Sub cmdsend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsend.Click
        Try
            Dim numbers As New List(Of String)
            For Each n As String In txtnumbers.Text.Split(","c)
                If Trim(n) <> "" Then numbers.Add(If(ChkPrependCode, PrependCntryCode(Trim(n)), Trim(n)))
            Next
            ' Both checks run before anything is written, so a rejected send queues nothing.
            If numbers.Count = 0 Then
                MsgBox("Please Enter Mobile Number.", vbOKOnly + vbInformation, "Cann't Empty")
                txtnumbers.Focus()
                Exit Sub
            End If
            If Trim(txtmessage.Text) = "" Then
                MsgBox("Please Enter Message.", vbOKOnly + vbInformation, "Cann't Empty")
                txtmessage.Focus()
                Exit Sub
            End If
            For Each n As String In numbers
                If chkschedule.Checked Then
                    ' There is no column list, so the six values must follow the table's column
                    ' order. FindNextANo is called for each number, so every number gets its own
                    ' AutoNo.
                    com = New OleDbCommand("insert into schedulesms values (?,?,?,?,?,?)", con)
                    com.Parameters.AddWithValue("@AutoNo", FindNextANo("schedulesms"))
                    com.Parameters.AddWithValue("@MobileNo", n)
                    com.Parameters.AddWithValue("@Message", txtmessage.Text)
                    ' Stored as text. ScheduleThread reads it back with CDate, so the text must
                    ' parse under the same culture.
                    com.Parameters.AddWithValue("@ScheduleDtTime", CStr(dtpschedule.Value))
                    com.Parameters.AddWithValue("@Priority", CInt(nudpriority.Value))
                    com.Parameters.AddWithValue("@CreatedDtTime", CStr(Now))
                    com.ExecuteNonQuery()
                Else
                    ' A send without a schedule makes the same GenerateSimple call that
                    ' ScheduleThread makes once a row is due.
                    GenerateSimple(n, txtmessage.Text, CInt(nudpriority.Value))
                End If
            Next
            ' Only the numbers are cleared, so the same message can go to another list.
            txtnumbers.Clear()
            RefreshCaption()
            ObjMDI.StatusStrip.Items(0).Text = numbers.Count & If(chkschedule.Checked, " Message(s) Scheduled.", " Message(s) Queued.")
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
End Class
