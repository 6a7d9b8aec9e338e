' Stand-in for System.Data.OleDb and the Jet provider, which Mono does not have (its OleDb throws
' NotImplementedException and Jet is a Windows DLL). It holds only the members that the program
' calls and hands the work on to Mono.Data.Sqlite: the data file named by the connection string's
' Data Source is a SQLite database, and the program's own Jet SQL runs on it as it is written,
' with the Jet functions that this SQL uses and SQLite lacks (left, mid, len, CInt) added.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetLeft))
            SqliteFunction.RegisterFunction(GetType(JetMid))
            SqliteFunction.RegisterFunction(GetType(JetLen))
            SqliteFunction.RegisterFunction(GetType(JetCInt))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim jet As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim sqlite As New SqliteConnectionStringBuilder
            ' Native SQLite does not see MONO_IOMAP, so the path's backslashes become slashes.
            sqlite.DataSource = CStr(jet("Data Source")).Replace("\", "/")
            sqlite.FailIfMissing = True
            Inner = New SqliteConnection(sqlite.ConnectionString)
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' SQLite's parser takes LEFT only as a join word, so Jet's left( is called by its quoted name.
        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = Regex.Replace(CommandText, "\bleft\s*\(", """left""(", RegexOptions.IgnoreCase)
            Return New SqliteCommand(sql, Connection.Inner)
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Inner As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Inner = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Inner.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Inner(ordinal)
            End Get
        End Property

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly Inner As SqliteDataAdapter

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Inner = New SqliteDataAdapter(selectCommand.ToSqlite())
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.New(New OleDbCommand(selectCommandText, selectConnection))
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return Inner.Fill(dataTable)
        End Function

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Inner.Fill(dataSet)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    ' Jet's left(text, n).
    <SqliteFunction(Name:="left", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetLeft
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Microsoft.VisualBasic.Left(CStr(args(0)), CInt(args(1)))
        End Function
    End Class

    ' Jet's mid(text, start[, length]).
    <SqliteFunction(Name:="mid", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class JetMid
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            If args.Length = 2 Then Return Mid(CStr(args(0)), CInt(args(1)))
            Return Mid(CStr(args(0)), CInt(args(1)), CInt(args(2)))
        End Function
    End Class

    ' Jet's len(text).
    <SqliteFunction(Name:="len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetLen
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return CLng(Len(CStr(args(0))))
        End Function
    End Class

    ' Jet's CInt(value), rounding as Visual Basic does.
    <SqliteFunction(Name:="CInt", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCInt
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return CLng(CInt(args(0)))
        End Function
    End Class

End Namespace
