Imports System.Data.OleDb

Public Class frmNotAllowedMessage
    ''' <summary>
    ''' i is the loop counter FillList uses for both its column loop and its field loop.
    ''' </summary>
    Dim i, j, k, count, rec As Integer
    ''' <summary>
    ''' Shared between FillList and SortRecord: FillList leaves it on the last header it built, and
    ''' SortRecord then keeps it on the column currently sorted, reading its ImageKey to decide the
    ''' next direction.
    ''' </summary>
    Dim col As ColumnHeader
    Dim li As ListViewItem
    Dim context, oldautono, oldmessage As String
    ''' <summary>
    ''' exist is the duplicate flag CheckAlready raises for savetool1_Click; first is set by
    ''' FillList so the first sort after a reload does not clear an indicator on the header FillList
    ''' left in col.
    ''' </summary>
    Dim exist, first As Boolean

    ''' <summary>
    ''' Browse mode: a record can be added, edited or deleted, but there is nothing to save or
    ''' cancel.
    ''' </summary>
    Private Sub EnableButton()
        addtool1.Enabled = True
        edittool1.Enabled = True
        savetool1.Enabled = False
        deletetool1.Enabled = True
        canceltool1.Enabled = False
    End Sub
    ''' <summary>
    ''' Editing mode, the mirror of EnableButton; lsvnotallowed_Click checks savetool1.Enabled to
    ''' tell the two modes apart.
    ''' </summary>
    Private Sub DisableButton()
        addtool1.Enabled = False
        edittool1.Enabled = False
        savetool1.Enabled = True
        deletetool1.Enabled = False
        canceltool1.Enabled = True
    End Sub
    ''' <summary>
    ''' txtautono stays disabled in both text states, since the record number comes from the
    ''' database or the list, never from typing.
    ''' </summary>
    Private Sub EnableText()
        txtautono.Enabled = False
        txtmessage.Enabled = True
    End Sub
    Private Sub DisableText()
        txtautono.Enabled = False
        txtmessage.Enabled = False
    End Sub
    Private Sub ClearFields()
        txtautono.Clear()
        txtmessage.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch: Clear removes columns as well as items, so headers are
    ''' recreated from the reader's field names and sort arrows from an earlier sort disappear. Rows
    ''' come newest recordno first.
    ''' </summary>
    Private Sub FillList()
        Try
            first = True
            lsvnotallowed.View = View.Details
            lsvnotallowed.Clear()
            com = New OleDbCommand("select * from notallowedmessage order by recordno desc", con)
            dr = com.ExecuteReader
            For i = 0 To dr.FieldCount - 1
                col = New ColumnHeader()
                col.Text = dr.GetName(i)
                col.Width = 200
                col.TextAlign = HorizontalAlignment.Left
                lsvnotallowed.Columns.Add(col)
            Next
            While dr.Read
                li = New ListViewItem()
                ' The first field becomes the item text; lsvnotallowed_Click relies on the second
                ' field being the message.
                li.Text = dr(0)
                For i = 1 To dr.FieldCount - 1
                    ' VB treats a string compared with Nothing as empty, so a null field (DBNull
                    ' gives "") or an empty one is shown as a single space.
                    If dr(i).ToString <> Nothing Then
                        li.SubItems.Add(dr(i))
                    Else
                        li.SubItems.Add(" ")
                    End If
                Next
                lsvnotallowed.Items.Add(li)
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    
    ''' <summary>
    ''' Runs on every activation, so the form returns to maximized whenever the user switches back
    ''' to it.
    ''' </summary>
    Private Sub frmNotAllowedMessage_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Starts in browse mode with empty, locked fields and a freshly loaded list.
    ''' </summary>
    Private Sub frmNotAllowedMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            EnableButton()
            DisableText()
            ClearFields()
            FillList()
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    Private Sub txtautono_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtautono.Validated
        txtautono.Text = StrConv(txtautono.Text, VbStrConv.ProperCase)
    End Sub
    Private Sub txtmessage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmessage.KeyPress
    End Sub
    Private Sub addtool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addtool1.Click
        EnableText()
        DisableButton()
        ClearFields()
        txtautono.Focus()
        ' savetool1_Click inserts for any context other than "Edit", so this value selects the
        ' insert path.
        context = "Add"
    End Sub
    ''' <summary>
    ''' Only ever sets exist to True, on an exact message match, so the caller must reset it to
    ''' False beforehand. OleDb binds ? placeholders by position, so the parameter name plays no
    ''' part in matching.
    ''' </summary>
    Private Sub CheckAlready()
        com = New OleDbCommand("select * from notallowedmessage where message=?", con)
        com.Parameters.AddWithValue("@message", txtmessage.Text)
        dr = com.ExecuteReader
        If dr.Read = True Then
            MsgBox("Message already Exist.", MsgBoxStyle.OkOnly, "Exist")
            exist = True
        End If
        dr.Close()
    End Sub
    Private Sub savetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetool1.Click
        Try
            ' An empty message is rejected before any database work, leaving the form in editing
            ' mode.
            If txtmessage.Text = "" Then
                MsgBox("Please Enter Message.", vbOKOnly + vbInformation, "Cann't Empty")
                txtmessage.Focus()
                Exit Sub
            End If
            If context <> "Edit" Then
                exist = False
                CheckAlready()
                If exist = False Then
                    com = New OleDbCommand("insert into notallowedmessage(message) values(?)", con)
                    com.Parameters.AddWithValue("@message", txtmessage.Text)
                    com.ExecuteNonQuery()
                Else
                    ' On a duplicate the form stays in editing mode so the message can be changed.
                    txtautono.Focus()
                    Exit Sub
                End If
            Else
                ' Updates by the record number shown in the disabled txtautono; CInt throws if it
                ' is not numeric and the Catch reports it. No duplicate check is made on this
                ' path.
                com = New OleDbCommand("update notallowedmessage set message=? where recordno=?", con)
                com.Parameters.AddWithValue("@message", txtmessage.Text)
                com.Parameters.AddWithValue("@recordno", CInt(txtautono.Text))
                com.ExecuteNonQuery()
            End If
            ' Reached only after a successful insert or update: reset the mode, return to browse
            ' state and reload so the list shows the change.
            context = ""
            ClearFields()
            EnableButton()
            DisableText()
            FillList()
            ToolStrip1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    Private Sub edittool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edittool1.Click
        ' Needs a record picked from the list first, since txtautono is filled only by
        ' lsvnotallowed_Click.
        If txtautono.Text <> "" Then
            context = "Edit"
            DisableButton()
            EnableText()
            oldautono = txtautono.Text
            oldmessage = txtmessage.Text
            txtautono.Focus()
        End If
    End Sub
    Private Sub deletetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletetool1.Click
        DeleteRecord()
    End Sub
    Private Sub DeleteRecord()
        Try
            ' Shared by the toolbar button and the Delete key; does nothing without a selected
            ' record or when the user answers No. The form stays in browse mode throughout.
            If Me.txtautono.Text <> "" Then
                If MessageBox.Show("Really  want to Delete This Record?", "Delete", MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question) = DialogResult.Yes Then
                    com = New OleDbCommand("delete from notallowedmessage where recordno=?", con)
                    com.Parameters.AddWithValue("@recordno", CInt(txtautono.Text))
                    com.ExecuteNonQuery()
                    ClearFields()
                    FillList()
                    ' Reports to the first status strip item of the parent window held in ObjMDI.
                    ObjMDI.StatusStrip.Items(0).Text = "Record Deleted Successfully."
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub canceltool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canceltool1.Click
        ' Discards edits and reloads; context is left as is, since save is reachable only after
        ' add or edit sets it again.
        ClearFields()
        DisableText()
        EnableButton()
        FillList()
        Label2.Focus()
    End Sub
    Private Sub lsvnotallowed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvnotallowed.Click
        ' Only in browse mode, so a click while editing cannot overwrite unsaved text.
        If savetool1.Enabled = False Then
            txtautono.Text = lsvnotallowed.SelectedItems(0).Text
            txtmessage.Text = lsvnotallowed.SelectedItems(0).SubItems(1).Text
        End If
    End Sub

    Private Sub SortRecord(ByVal index As Integer)
        ' Get the new sorting column.
        Dim new_sorting_column As ColumnHeader = lsvnotallowed.Columns(index)

        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        If col Is Nothing Then
            ' New column. Sort ascending.
            sort_order = SortOrder.Ascending
        Else
            ' See if this is the same column.
            If new_sorting_column.Equals(col) Then
                ' Same column. Switch the sort order.
                If col.ImageKey = "arrow-up.gif" Then
                    ' The up arrow marks the current order as ascending, so repeated clicks on one
                    ' column alternate: ascending, descending, ascending.
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            End If

            ' Remove the old sort indicator.
            If Not first Then
                ' Skipped right after FillList, when col is the last header FillList built rather
                ' than a sorted column.
                col.ImageKey = ""
            End If
            first = False
        End If

        ' Display the new sort order.
        col = new_sorting_column
        ' The ImageKey written here is the state read on the next click; ListViewComparer receives
        ' the column index and direction.
        If sort_order = SortOrder.Ascending Then
            col.ImageKey = "arrow-up.gif"
        Else
            col.ImageKey = "arrow-down.gif"
        End If
        ' Create a comparer.
        lsvnotallowed.ListViewItemSorter = New ListViewComparer(index, sort_order)

        ' Sort.
        lsvnotallowed.Sort()
    End Sub

    Private Sub lsvnotallowed_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvnotallowed.ColumnClick
        SortRecord(e.Column)
    End Sub

    Private Sub lsvnotallowed_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvnotallowed.KeyUp
        ' The Delete key goes through the same confirmation as the toolbar button.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
        End If
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

End Class
