' Stand-in for System.Data.OleDb: OLE DB and SQL Server don't exist here, so the SQL goes to
' SQLite through Mono.Data.Sqlite. The Provider part of the connection string is dropped; SQLite
' reads [bracketed] names itself, and parameters are bound by position to ? as OLE DB does.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Connection As SqliteConnection

        Public Sub New(ByVal ConnectionString As String)
            Dim Builder As New DbConnectionStringBuilder()
            Builder.ConnectionString = ConnectionString
            Builder.Remove("Provider")
            ' Write-ahead logging lets one connection write while another still reads, as SQL Server does.
            Builder("Journal Mode") = "WAL"
            Connection = New SqliteConnection(Builder.ConnectionString)
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Connection.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly Command As SqliteCommand

        Public Sub New(ByVal Query As String, ByVal Connection As OleDbConnection)
            Command = New SqliteCommand(Query, Connection.Connection)
            Parameters = New OleDbParameterCollection(Command)
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Command.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Command.Dispose()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly Command As SqliteCommand

        Friend Sub New(ByVal Command As SqliteCommand)
            Me.Command = Command
        End Sub

        ' The name plays no part: an unnamed SQLite parameter binds to the next ?.
        Public Sub AddWithValue(ByVal Name As String, ByVal Value As Object)
            Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly Reader As SqliteDataReader

        Friend Sub New(ByVal Reader As SqliteDataReader)
            Me.Reader = Reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return Reader(Name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Reader.Dispose()
        End Sub
    End Class

End Namespace
