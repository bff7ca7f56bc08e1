Imports System.Data.OleDb

''' <summary>
''' Base of the forms that edit a one-row settings table: one box per field (named "txt" and the
''' field; a field written "?AllowedOnly" is a check box) and a Save button. Saving updates only
''' these columns, so two forms can share one row, then calls Saved.
''' </summary>
Public Class frmRowSettings
    Inherits System.Windows.Forms.Form

    Protected ReadOnly Table As String
    Protected ReadOnly Fields As New List(Of String)
    Protected ReadOnly Boxes As New List(Of Control)
    Friend ToolStrip1 As New ToolStrip
    Friend WithEvents savetool1 As New ToolStripButton("Save", My.Resources.Document_Save)

    Public Sub New(ByVal caption As String, ByVal table As String, ByVal ParamArray fields() As String)
        Me.Text = caption
        Me.Table = table
        For Each f As String In fields
            Dim box As Control
            If f.StartsWith("?") Then
                f = f.Substring(1)
                box = New CheckBox With {.Text = f}
            Else
                box = New TextBox
                Controls.Add(New Label With {.Text = f, .Left = 10, .Top = 40 + 28 * Me.Fields.Count, .AutoSize = True})
            End If
            box.Name = "txt" & f
            box.SetBounds(130, 37 + 28 * Me.Fields.Count, 400, 22)
            Controls.Add(box)
            Me.Fields.Add(f)
            Boxes.Add(box)
        Next
        ToolStrip1.Items.Add(savetool1)
        Controls.Add(ToolStrip1)
        Size = New Size(600, 120 + 28 * fields.Length)
    End Sub

    Private Sub frmRowSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            com = New OleDbCommand("select * from " & Table, con)
            dr = com.ExecuteReader
            If dr.Read Then
                For i As Integer = 0 To Boxes.Count - 1
                    If TypeOf Boxes(i) Is CheckBox Then
                        CType(Boxes(i), CheckBox).Checked = dr(Fields(i)).ToString = "True"
                    Else
                        Boxes(i).Text = dr(Fields(i)).ToString
                    End If
                Next
            End If
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub savetool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savetool1.Click
        Try
            com = New OleDbCommand("update " & Table & " set " & String.Join("=?, ", Fields) & "=?", con)
            For i As Integer = 0 To Boxes.Count - 1
                If TypeOf Boxes(i) Is CheckBox Then
                    com.Parameters.AddWithValue("@" & Fields(i), CType(Boxes(i), CheckBox).Checked)
                Else
                    com.Parameters.AddWithValue("@" & Fields(i), Trim(Boxes(i).Text))
                End If
            Next
            com.ExecuteNonQuery()
            Saved()
            MsgBox("Record Saved.", , "Save")
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs after a save; a form whose values the running program holds copies them here.
    ''' </summary>
    Protected Overridable Sub Saved()
    End Sub
End Class
