Imports System.Data.OleDb

''' <summary>
''' The subscribers of the chosen category; Delete removes the selected one.
''' </summary>
Public Class frmSubCategoryInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DropDownList lets the user pick only names loaded by FillCategories, so the subscriber query
    ''' gets a name taken from subcategory.
    ''' </summary>
    Friend WithEvents cmbcategory As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top}
    Friend WithEvents cmddelete As New Button With {.Text = "Delete", .Dock = DockStyle.Bottom}
    Friend lsvsubscriber As New ListView With {.View = View.Details, .FullRowSelect = True, .Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Subscribe Information"
        lsvsubscriber.Columns.Add("AutoNo", 80)
        lsvsubscriber.Columns.Add("MobileNo", 150)
        lsvsubscriber.Columns.Add("CreatedDtTime", 180)
        ' The Fill list comes first in the array, so the Top combo and the Bottom button dock
        ' before it and the list takes the space left.
        Controls.AddRange(New Control() {lsvsubscriber, cmbcategory, cmddelete})
        Size = New Size(460, 360)
        FillCategories(cmbcategory)
    End Sub

    ''' <summary>
    ''' Shared so frmSubCompose can fill its own combo; it appends without clearing, runs on the
    ''' shared com and dr, and does not catch its own exceptions.
    ''' </summary>
    Friend Shared Sub FillCategories(ByVal cmb As ComboBox)
        com = New OleDbCommand("select Category from subcategory order by Category", con)
        dr = com.ExecuteReader
        While dr.Read
            cmb.Items.Add(dr(0).ToString)
        End While
        dr.Close()
    End Sub

    Private Sub cmbcategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcategory.SelectedIndexChanged
        Try
            ' Cleared first, so a failed query leaves an empty list rather than the previous
            ' category's rows.
            lsvsubscriber.Items.Clear()
            ' Newest subscribers come first; OleDb binds ? by position, so the "@Category" name is
            ' only a label.
            com = New OleDbCommand("select AutoNo, MobileNo, CreatedDtTime from subscriber where Category=? order by AutoNo desc", con)
            com.Parameters.AddWithValue("@Category", cmbcategory.Text)
            dr = com.ExecuteReader
            While dr.Read
                lsvsubscriber.Items.Add(New ListViewItem(New String() {dr(0).ToString, dr(1).ToString, dr(2).ToString}))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmddelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            If lsvsubscriber.SelectedItems.Count > 0 AndAlso MessageBox.Show("Really  want to Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                com = New OleDbCommand("delete from subscriber where AutoNo=?", con)
                ' AutoNo comes from the first column of the selected row; CInt throws on
                ' non-numeric text, and the Catch below reports it.
                com.Parameters.AddWithValue("@AutoNo", CInt(lsvsubscriber.SelectedItems(0).Text))
                com.ExecuteNonQuery()
                ' Re-running the selection handler reloads the list for the same category, so the
                ' deleted row disappears.
                cmbcategory_SelectedIndexChanged(sender, e)
                ObjMDI.StatusStrip.Items(0).Text = "Record Deleted Successfully."
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
End Class
