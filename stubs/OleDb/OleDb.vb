' Stand-in for the System.Data.OleDb classes the program calls. Microsoft's Access engine does not
' exist on this machine and Mono's OLE DB is not implemented, so these classes keep the data in
' SQLite (Mono.Data.Sqlite). They turn the Access SQL the program writes into SQLite, and create
' the data file from ExpressManager.sql (beside it) when it is missing. Compiled into the program:
' a source type wins over the framework's one of the same name.
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private Shared ReadOnly CreateLock As New Object()
        Friend Inner As SqliteConnection
        Public Property ConnectionString As String

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(AccessFormat))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        ''' <summary>
        ''' Reads "Data Source" from the Access connection string, maps "\" to the system's
        ''' separator, and builds the database from the schema script when the file is missing.
        ''' </summary>
        Public Sub Open()
            Dim m As Match = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            Dim file As String = m.Groups(1).Value.Replace("\", Path.DirectorySeparatorChar)
            SyncLock CreateLock
                Dim create As Boolean = Not IO.File.Exists(file)
                Inner = New SqliteConnection("Data Source=" & file & ";Version=3;Default Timeout=30;Journal Mode=Wal")
                Inner.Open()
                Run("PRAGMA busy_timeout=30000")
                If create Then
                    Run(IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(file), "ExpressManager.sql")))
                End If
            End SyncLock
        End Sub

        Private Sub Run(ByVal sql As String)
            Using c As New SqliteCommand(sql, Inner)
                c.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function BeginTransaction(ByVal level As IsolationLevel) As OleDbTransaction
            Return New OleDbTransaction(Inner.BeginTransaction(IsolationLevel.ReadCommitted))
        End Function

        Public Function BeginTransaction() As OleDbTransaction
            Return BeginTransaction(IsolationLevel.ReadCommitted)
        End Function
    End Class

    Public Class OleDbTransaction
        Friend Inner As SqliteTransaction

        Friend Sub New(ByVal inner As SqliteTransaction)
            Me.Inner = inner
        End Sub

        Public Sub Commit()
            Inner.Commit()
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    ''' <summary>
    ''' OLE DB binds "?" by position and ignores the names; so does this collection.
    ''' </summary>
    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .Value = value}
            Items.Add(p)
            Return p
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal con As OleDbConnection)
            CommandText = sql
            Connection = con
        End Sub

        Public Sub New(ByVal sql As String, ByVal con As OleDbConnection, ByVal trans As OleDbTransaction)
            Me.New(sql, con)
            Transaction = trans
        End Sub

        ''' <summary>
        ''' Access's "select top N" becomes SQLite's "limit N"; Format() is a function registered
        ''' on every connection (AccessFormat).
        ''' </summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim m As Match = Regex.Match(sql, "^\s*select\s+top\s+(\d+)\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then
                sql = "select " & m.Groups(2).Value.TrimEnd().TrimEnd(";"c) & " limit " & m.Groups(1).Value
            End If
            Return sql
        End Function

        Private Function Build() As SqliteCommand
            Dim c As New SqliteCommand(Translate(CommandText), Connection.Inner)
            If Transaction IsNot Nothing Then c.Transaction = Transaction.Inner
            For Each p As OleDbParameter In Parameters.Items
                Dim v As Object = p.Value
                ' Dates are kept as the text the program writes with Now.
                If TypeOf v Is Date Then v = v.ToString()
                c.Parameters.Add(New SqliteParameter() With {.Value = If(v, DBNull.Value)})
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Build()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using c As SqliteCommand = Build()
                Return c.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Build().ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly Inner As SqliteDataReader

        Friend Sub New(ByVal inner As SqliteDataReader)
            Me.Inner = inner
        End Sub

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return Inner.GetValue(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Inner.GetValue(Inner.GetOrdinal(name))
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return Inner.FieldCount
            End Get
        End Property

        Public Function GetName(ByVal index As Integer) As String
            Return Inner.GetName(index)
        End Function

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
    End Class

    ''' <summary>
    ''' Access's Format(value, 'Short Date') for the dates the program stores as text.
    ''' </summary>
    <SqliteFunction(Name:="Format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class AccessFormat
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As Date
            If Not Date.TryParse(Convert.ToString(args(0)), d) Then Return Nothing
            If String.Equals(Convert.ToString(args(1)), "Short Date", StringComparison.OrdinalIgnoreCase) Then
                Return d.ToShortDateString()
            End If
            Return Microsoft.VisualBasic.Format(d, Convert.ToString(args(1)))
        End Function
    End Class
End Namespace
