Imports System.Data.OleDb

''' <summary>
''' Base of the folder forms: the newest rows of one table, at most MaxRows of them, and
''' Delete for the selected row. Subclasses add their own buttons to ToolStrip1.
''' </summary>
Public Class frmFolder
    Inherits System.Windows.Forms.Form

    Protected ReadOnly Table As String
    Protected ReadOnly MaxRows As Integer
    Friend ToolStrip1 As New ToolStrip
    Friend WithEvents deletetool1 As New ToolStripButton("Delete", My.Resources.Document_Delete)
    Friend lsvrecords As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .MultiSelect = False}

    Public Sub New(ByVal caption As String, ByVal table As String, ByVal maxRows As Integer)
        Me.Text = caption
        Me.Table = table
        Me.MaxRows = maxRows
        ToolStrip1.Items.Add(deletetool1)
        Controls.Add(lsvrecords)
        Controls.Add(ToolStrip1)
        Size = New Size(760, 520)
    End Sub

    ''' <summary>
    ''' Fills a ListView with the columns and rows of a query.
    ''' </summary>
    Public Shared Sub Fill(ByVal lsv As ListView, ByVal sql As String)
        Try
            lsv.Clear()
            com = New OleDbCommand(sql, con)
            dr = com.ExecuteReader
            For i As Integer = 0 To dr.FieldCount - 1
                lsv.Columns.Add(dr.GetName(i), 150)
            Next
            While dr.Read
                Dim li As New ListViewItem(dr(0).ToString)
                For i As Integer = 1 To dr.FieldCount - 1
                    li.SubItems.Add(dr(i).ToString)
                Next
                lsv.Items.Add(li)
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Friend Sub FillList()
        Fill(lsvrecords, "select top " & MaxRows & " * from " & Table & " order by AutoNo desc")
    End Sub

    ''' <summary>
    ''' The AutoNo of the selected row, or -1.
    ''' </summary>
    Protected Function SelectedNo() As Integer
        If lsvrecords.SelectedItems.Count = 0 Then Return -1
        Return CInt(lsvrecords.SelectedItems(0).Text)
    End Function

    ''' <summary>
    ''' After a change: the list, the folder counts and the status line.
    ''' </summary>
    Protected Sub Changed(ByVal status As String)
        FillList()
        RefreshCaption()
        ObjMDI.StatusStrip.Items(0).Text = status
    End Sub

    Private Sub frmFolder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub deletetool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles deletetool1.Click
        Try
            If SelectedNo() <> -1 AndAlso MessageBox.Show("Really  want to Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                com = New OleDbCommand("delete from " & Table & " where AutoNo=?", con)
                com.Parameters.AddWithValue("@AutoNo", SelectedNo())
                com.ExecuteNonQuery()
                Changed("Record Deleted Successfully.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
End Class
