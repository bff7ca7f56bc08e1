Imports System.Data.OleDb

''' <summary>
''' Queues the text once to every subscriber of the chosen category.
''' </summary>
Public Class frmSubCompose
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled once in the constructor from subcategory, the same way as in frmSubCategoryInfo.
    ''' </summary>
    Friend cmbcategory As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend txtmessage As New TextBox With {.Multiline = True}
    Friend WithEvents cmdsend As New Button With {.Text = "Send"}

    Public Sub New()
        Text = "Subscribe Compose"
        Controls.Add(New Label With {.Text = "Category", .Left = 10, .Top = 13, .AutoSize = True})
        Controls.Add(New Label With {.Text = "Message", .Left = 10, .Top = 43, .AutoSize = True})
        cmbcategory.SetBounds(100, 10, 300, 22)
        txtmessage.SetBounds(100, 40, 300, 100)
        cmdsend.SetBounds(100, 150, 90, 26)
        Controls.AddRange(New Control() {cmbcategory, txtmessage, cmdsend})
        Size = New Size(440, 230)
        frmSubCategoryInfo.FillCategories(cmbcategory)
    End Sub

    Private Sub cmdsend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsend.Click
        ' Empty text means no category was picked, because a DropDownList only shows listed items.
        If cmbcategory.Text = "" Then
            MsgBox("Please Select Category.", vbOKOnly + vbInformation, "Cann't Empty")
            Exit Sub
        End If
        If Trim(txtmessage.Text) = "" Then
            MsgBox("Please Enter Message.", vbOKOnly + vbInformation, "Cann't Empty")
            Exit Sub
        End If
        Try
            ' All numbers are read and dr is closed before any message is queued, so the shared
            ' reader is not left open during the GenerateSimple calls.
            Dim mobiles As New List(Of String)
            ' distinct gives each number one message, even when it subscribed to the category more
            ' than once.
            com = New OleDbCommand("select distinct MobileNo from subscriber where Category=?", con)
            com.Parameters.AddWithValue("@Category", cmbcategory.Text)
            dr = com.ExecuteReader
            While dr.Read
                mobiles.Add(dr(0).ToString)
            End While
            dr.Close()
            For Each m As String In mobiles
                ' The trimmed text is queued once per number; the third argument is always 0 here.
                GenerateSimple(m, Trim(txtmessage.Text), 0)
            Next
            RefreshCaption()
            ' The count is of distinct numbers, e.g. three subscriber rows holding two numbers
            ' shows "2 Messages Queued"; a category with no subscribers shows 0.
            ObjMDI.StatusStrip.Items(0).Text = mobiles.Count & " Messages Queued."
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
End Class
