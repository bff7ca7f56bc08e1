Imports System.Data.OleDb

''' <summary>
''' Base of the plain table-editing forms: a tool bar with add/save/edit/delete/cancel as in
''' frmNotAllowedMessage, one box per field (named "txt" and the field) and the table's rows,
''' newest first. New rows are numbered with FindNextANo. A field written "GroupName=groups" is
''' picked from that column of the other table.
''' </summary>
Public Class frmTableEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table and field names are joined into the SQL text, while the values go in as ? parameters.
    ''' </summary>
    Protected ReadOnly Table As String
    ''' <summary>
    ''' Fields(i) and Boxes(i) stay parallel in constructor order: the column name before any "="
    ''' and its control; saving and row-picking both rely on that index.
    ''' </summary>
    Protected ReadOnly Fields As New List(Of String)
    Protected ReadOnly Boxes As New List(Of Control)
    Friend ToolStrip1 As New ToolStrip
    Friend WithEvents addtool1 As New ToolStripButton("New", My.Resources.Document_Add)
    Friend WithEvents savetool1 As New ToolStripButton("Save", My.Resources.Document_Save)
    Friend WithEvents edittool1 As New ToolStripButton("Edit", My.Resources.Document_Edit)
    Friend WithEvents deletetool1 As New ToolStripButton("Delete", My.Resources.Document_Delete)
    Friend WithEvents canceltool1 As New ToolStripButton("Cancel", My.Resources.Document_Cancel)
    Friend WithEvents lsvrecords As New ListView
    Friend txtautono As New TextBox
    ''' <summary>
    ''' "Add", "Edit" or empty; savetool1_Click runs an update only for "Edit" and an insert
    ''' otherwise.
    ''' </summary>
    Dim context As String

    Public Sub New(ByVal caption As String, ByVal table As String, ByVal ParamArray fields() As String)
        Me.Text = caption
        Me.Table = table
        ' 28 pixels per field plus 12 of margin, e.g. three fields give a 96-pixel panel.
        Dim panel As New Panel With {.Dock = DockStyle.Top, .Height = 12 + 28 * fields.Length}
        For Each f As String In fields
            ' E.g. "IMEINo=ports" splits into the column IMEINo and the table ports; the combo
            ' then lists ports.IMEINo sorted, and the box is named txtIMEINo.
            Dim part() As String = f.Split("="c)
            Dim box As Control
            If part.Length > 1 Then
                Dim cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
                ' The lookup runs in the constructor on the shared connection, so con must already
                ' be open, and the combo's items stay fixed for the life of the form.
                com = New OleDbCommand("select " & part(0) & " from " & part(1) & " order by " & part(0), con)
                dr = com.ExecuteReader
                While dr.Read
                    cmb.Items.Add(dr(0).ToString)
                End While
                dr.Close()
                box = cmb
            Else
                box = New TextBox
            End If
            box.Name = "txt" & part(0)
            ' Me.Fields.Count is the number of boxes placed so far, so each new box goes one
            ' 28-pixel row lower.
            box.SetBounds(130, 8 + 28 * Me.Fields.Count, 400, 22)
            panel.Controls.Add(New Label With {.Text = part(0), .Left = 10, .Top = box.Top + 3, .AutoSize = True})
            panel.Controls.Add(box)
            Me.Fields.Add(part(0))
            Boxes.Add(box)
        Next
        lsvrecords.Dock = DockStyle.Fill
        lsvrecords.View = View.Details
        lsvrecords.FullRowSelect = True
        ToolStrip1.Items.AddRange(New ToolStripItem() {addtool1, savetool1, edittool1, deletetool1, canceltool1})
        Controls.Add(lsvrecords)
        Controls.Add(panel)
        ' Docking goes in reverse add order: ToolStrip1 takes the top, the panel sits under it,
        ' and lsvrecords fills the rest.
        Controls.Add(ToolStrip1)
        Size = New Size(760, 520)
    End Sub

    ''' <summary>
    ''' True is the browsing state (New, Edit and Delete on; Save, Cancel and the boxes off) and
    ''' False the editing state; row-picking tells the two apart by savetool1.Enabled.
    ''' </summary>
    Private Sub EnableButton(ByVal browsing As Boolean)
        addtool1.Enabled = browsing
        edittool1.Enabled = browsing
        deletetool1.Enabled = browsing
        savetool1.Enabled = Not browsing
        canceltool1.Enabled = Not browsing
        For Each b As Control In Boxes
            b.Enabled = Not browsing
        Next
    End Sub

    Private Sub ClearFields()
        ' txtautono is never added to the form; it only holds the AutoNo of the picked row or of
        ' the row being inserted.
        txtautono.Clear()
        For Each b As Control In Boxes
            b.Text = ""
        Next
    End Sub

    Protected Sub FillList()
        ' lsvrecords_SelectedIndexChanged takes the first column as AutoNo and matches the other
        ' headers to Fields by name, so the headers Fill sets must carry the column names.
        frmFolder.Fill(lsvrecords, "select * from " & Table & " order by AutoNo desc")
    End Sub

    Private Sub frmTableEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EnableButton(True)
        ClearFields()
        FillList()
    End Sub

    Private Sub addtool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles addtool1.Click
        ClearFields()
        EnableButton(False)
        context = "Add"
    End Sub

    Private Sub edittool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles edittool1.Click
        ' Edit needs a picked row; after New, txtautono is empty until the insert sets it.
        If txtautono.Text <> "" Then
            EnableButton(False)
            context = "Edit"
        End If
    End Sub

    Private Sub savetool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savetool1.Click
        Try
            For i As Integer = 0 To Boxes.Count - 1
                ' Every field is required: the first blank one, e.g. a Reply of only spaces, is
                ' named in the message and focused, and nothing is written.
                If Trim(Boxes(i).Text) = "" Then
                    MsgBox("Please Enter " & Fields(i) & ".", vbOKOnly + vbInformation, "Cann't Empty")
                    Boxes(i).Focus()
                    Exit Sub
                End If
            Next
            If context = "Edit" Then
                ' E.g. Keyword, MobileNo, Reply give "update studentkeyword set Keyword=?,
                ' MobileNo=?, Reply=? where AutoNo=?".
                com = New OleDbCommand("update " & Table & " set " & String.Join("=?, ", Fields) & "=? where AutoNo=?", con)
            Else
                ' For three fields, "???" becomes "?, ?, ?, " and the final "?" is appended,
                ' giving "values (?, ?, ?, ?)" with AutoNo last, the same order as the parameters
                ' below.
                com = New OleDbCommand("insert into " & Table & " (" & String.Join(", ", Fields) & ", AutoNo) values (" & New String("?"c, Fields.Count).Replace("?", "?, ") & "?)", con)
                txtautono.Text = FindNextANo(Table)
            End If
            ' OleDb binds ? by position, so the values go in Fields order with AutoNo last, which
            ' fits both statements.
            For i As Integer = 0 To Boxes.Count - 1
                com.Parameters.AddWithValue("@" & Fields(i), Trim(Boxes(i).Text))
            Next
            com.Parameters.AddWithValue("@AutoNo", CInt(txtautono.Text))
            com.ExecuteNonQuery()
            ' The form resets only after a successful write; on an error the typed values and the
            ' editing state stay so the user can retry.
            context = ""
            ClearFields()
            EnableButton(True)
            FillList()
            ObjMDI.StatusStrip.Items(0).Text = "Record Saved Successfully."
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub deletetool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles deletetool1.Click
        Try
            ' Deletes the last picked row while browsing; the message box must be answered Yes.
            If txtautono.Text <> "" AndAlso MessageBox.Show("Really  want to Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                com = New OleDbCommand("delete from " & Table & " where AutoNo=?", con)
                com.Parameters.AddWithValue("@AutoNo", CInt(txtautono.Text))
                com.ExecuteNonQuery()
                ClearFields()
                FillList()
                ObjMDI.StatusStrip.Items(0).Text = "Record Deleted Successfully."
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub canceltool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles canceltool1.Click
        ' Nothing is written; the typed values are discarded.
        context = ""
        ClearFields()
        EnableButton(True)
    End Sub

    ''' <summary>
    ''' Picking a row shows it in the boxes, ready for Edit or Delete.
    ''' </summary>
    Private Sub lsvrecords_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvrecords.SelectedIndexChanged
        ' Picking is ignored while Save is enabled, i.e. while adding or editing, so a click
        ' cannot overwrite typed values.
        If savetool1.Enabled = False AndAlso lsvrecords.SelectedItems.Count > 0 Then
            Dim li As ListViewItem = lsvrecords.SelectedItems(0)
            txtautono.Text = li.Text
            For i As Integer = 0 To Boxes.Count - 1
                For c As Integer = 0 To lsvrecords.Columns.Count - 1
                    ' Headers are matched case-insensitively; a field with no matching column
                    ' keeps its box unchanged.
                    If String.Equals(lsvrecords.Columns(c).Text, Fields(i), StringComparison.OrdinalIgnoreCase) Then
                        Boxes(i).Text = li.SubItems(c).Text
                    End If
                Next
            Next
        End If
    End Sub
End Class
