' Stand-in for the Access OLE DB provider's connection (System.Data.OleDb.OleDbConnection):
' declared in the global namespace, it hands the work to SQLite through Mono.Data.Sqlite.
Imports System.Data
Imports Mono.Data.Sqlite

Public Class OleDbConnection
    Implements IDbConnection

    Friend ReadOnly Inner As SqliteConnection

    Public Sub New(ByVal connectionString As String)
        Inner = New SqliteConnection(connectionString)
    End Sub

    Public Sub Open() Implements IDbConnection.Open
        Try
            Inner.Open()
        Catch ex As SqliteException
            Throw New OleDbException(ex)
        End Try
    End Sub

    Public Sub Close() Implements IDbConnection.Close
        Inner.Close()
    End Sub

    Public Function CreateCommand() As IDbCommand Implements IDbConnection.CreateCommand
        Return New OleDbCommand(Me)
    End Function

    Public Function BeginTransaction() As IDbTransaction Implements IDbConnection.BeginTransaction
        Try
            Return New OleDbTransaction(Me, Inner.BeginTransaction())
        Catch ex As SqliteException
            Throw New OleDbException(ex)
        End Try
    End Function

    Public Function BeginTransaction(ByVal il As IsolationLevel) As IDbTransaction Implements IDbConnection.BeginTransaction
        ' Throws in this stub, unlike OleDbConnection, which starts a transaction at the requested
        ' level.
        Throw New NotSupportedException()
    End Function

    Public Property ConnectionString As String Implements IDbConnection.ConnectionString
        Get
            Return Inner.ConnectionString
        End Get
        Set(ByVal value As String)
            Inner.ConnectionString = value
        End Set
    End Property

    Public ReadOnly Property ConnectionTimeout As Integer Implements IDbConnection.ConnectionTimeout
        Get
            ' Fixed 0 here; OleDbConnection reports the connection string's timeout, 15 seconds by
            ' default.
            Return 0
        End Get
    End Property

    Public ReadOnly Property Database As String Implements IDbConnection.Database
        Get
            Return Inner.Database
        End Get
    End Property

    Public ReadOnly Property State As ConnectionState Implements IDbConnection.State
        Get
            Return Inner.State
        End Get
    End Property

    Public Sub ChangeDatabase(ByVal databaseName As String) Implements IDbConnection.ChangeDatabase
        ' Throws here; OleDbConnection.ChangeDatabase switches the open connection's database.
        Throw New NotSupportedException()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Inner.Dispose()
    End Sub

End Class

''' <summary>Stand-in for System.Data.OleDb.OleDbTransaction, over a SQLite transaction.</summary>
Public Class OleDbTransaction
    Implements IDbTransaction

    Private ReadOnly owner As OleDbConnection
    Friend ReadOnly Inner As SqliteTransaction

    Friend Sub New(ByVal owner As OleDbConnection, ByVal inner As SqliteTransaction)
        Me.owner = owner
        Me.Inner = inner
    End Sub

    Public ReadOnly Property Connection As IDbConnection Implements IDbTransaction.Connection
        Get
            Return owner
        End Get
    End Property

    Public ReadOnly Property IsolationLevel As IsolationLevel Implements IDbTransaction.IsolationLevel
        Get
            Return Inner.IsolationLevel
        End Get
    End Property

    Public Sub Commit() Implements IDbTransaction.Commit
        Try
            Inner.Commit()
        Catch ex As SqliteException
            Throw New OleDbException(ex)
        End Try
    End Sub

    Public Sub Rollback() Implements IDbTransaction.Rollback
        Inner.Rollback()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Inner.Dispose()
    End Sub

End Class
