Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test the way the program starts: MDIParent on a fresh database, on its own STA
''' thread. Message boxes are answered by a timer that runs inside their modal loop.
''' </summary>
Public Module UI
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly Messages As New List(Of String)

    Public ReadOnly Property DataFile As String
        Get
            Return Path.Combine(Application.StartupPath, "data", "ExpressManager.accdb")
        End Get
    End Property

    Public Sub Run(ByVal body As Action(Of MDIParent))
        Dim err As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Dim mdi As MDIParent = Nothing
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                Try
                    con.Close()
                    con1.Close()
                    con2.Close()
                    For Each f As String In {DataFile, DataFile & "-wal", DataFile & "-shm"}
                        File.Delete(f)
                    Next
                    ' Connect looks beside the running exe, which under dotnet test is the test host.
                    Directory.CreateDirectory(Path.GetDirectoryName(DataFile))
                    File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "ExpressManager.sql"), Path.Combine(Path.GetDirectoryName(DataFile), "ExpressManager.sql"), True)
                    AutoNoDictionary.Clear()
                    Answers.Clear()
                    Messages.Clear()
                    AddHandler timer.Tick, AddressOf AnswerBox
                    timer.Start()
                    mdi = New MDIParent
                    mdi.Show()
                    Application.DoEvents()
                    body(mdi)
                Catch ex As Exception
                    err = ex
                Finally
                    timer.Stop()
                    ' Exit stops every worker by its flag, so none runs on into the next test.
                    If mdi IsNot Nothing Then
                        mdi.mnuexit.PerformClick()
                        mdi.Dispose()
                    End If
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(180000) Then Throw New TimeoutException("test thread hung")
        If err IsNot Nothing Then Throw New Exception(err.Message & " | boxes: " & String.Join(" / ", Messages), err)
    End Sub

    ''' <summary>
    ''' Queues the answers for the next message boxes; a box with no queued answer gets OK.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray results() As DialogResult)
        For Each r As DialogResult In results
            Answers.Enqueue(r)
        Next
    End Sub

    Private Sub AnswerBox(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the forms handle their events, and waits for workers, for the given time.
    ''' </summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 100)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(20)
        Loop While Now < until
    End Sub

    ''' <summary>
    ''' Waits (pumping events) until the condition holds, up to the given seconds.
    ''' </summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Now < until
            If condition() Then Return True
            Pump(100)
        End While
        Return condition()
    End Function

    ''' <summary>
    ''' Reads the program's database directly, to check what a job stored.
    ''' </summary>
    Public Function Scalar(ByVal sql As String) As Object
        Using c As New SqliteConnection("Data Source=" & DataFile & ";Version=3;Default Timeout=30;Journal Mode=Wal")
            c.Open()
            Using cmd As New SqliteCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Function Count(ByVal table As String, Optional ByVal where As String = "1=1") As Integer
        Return CInt(Scalar("select count(*) from " & table & " where " & where))
    End Function

    ''' <summary>
    ''' A form's control by name, for the controls a designer file keeps private.
    ''' </summary>
    Public Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Adds a row through a table-editing form: New, the named fields' values, Save.
    ''' </summary>
    Public Sub AddRow(ByVal f As frmTableEdit, ByVal ParamArray values() As String)
        f.addtool1.PerformClick()
        For i As Integer = 0 To values.Length - 1 Step 2
            Ctl(Of Control)(f, "txt" & values(i)).Text = values(i + 1)
        Next
        f.savetool1.PerformClick()
    End Sub

    ''' <summary>
    ''' The MDI child of the given type that the last click opened.
    ''' </summary>
    Public Function Child(Of T As Form)(ByVal mdi As MDIParent) As T
        Pump()
        Return mdi.MdiChildren.OfType(Of T)().Last()
    End Function
End Module
