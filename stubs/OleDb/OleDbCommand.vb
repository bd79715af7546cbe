' Stand-in for the Access OLE DB provider's command (System.Data.OleDb.OleDbCommand): it rewrites
' Jet's "SELECT TOP n" into SQLite's LIMIT, binds the parameters by position and runs the statement
' on SQLite, raising every SQLite error as an OleDbException.
Imports System.Data
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class OleDbCommand
    Implements IDbCommand

    Private owner As OleDbConnection
    Private tx As OleDbTransaction
    Private inner As SqliteCommand
    Private ReadOnly params As New OleDbParameterCollection()

    Friend Sub New(ByVal owner As OleDbConnection)
        Me.owner = owner
    End Sub

    Public Property CommandText As String Implements IDbCommand.CommandText

    Public Property Connection As IDbConnection Implements IDbCommand.Connection
        Get
            Return owner
        End Get
        Set(ByVal value As IDbConnection)
            owner = CType(value, OleDbConnection)
        End Set
    End Property

    Public Property Transaction As IDbTransaction Implements IDbCommand.Transaction
        Get
            Return tx
        End Get
        Set(ByVal value As IDbTransaction)
            tx = CType(value, OleDbTransaction)
        End Set
    End Property

    Public ReadOnly Property Parameters As IDataParameterCollection Implements IDbCommand.Parameters
        Get
            Return params
        End Get
    End Property

    Public Function ExecuteReader() As IDataReader Implements IDbCommand.ExecuteReader
        Return ExecuteReader(CommandBehavior.Default)
    End Function

    Public Function ExecuteReader(ByVal behavior As CommandBehavior) As IDataReader Implements IDbCommand.ExecuteReader
        Try
            Return CreateInner().ExecuteReader(behavior)
        Catch ex As SqliteException
            Throw New OleDbException(ex)
        End Try
    End Function

    Public Function ExecuteNonQuery() As Integer Implements IDbCommand.ExecuteNonQuery
        Try
            Return CreateInner().ExecuteNonQuery()
        Catch ex As SqliteException
            Throw New OleDbException(ex)
        End Try
    End Function

    Public Function ExecuteScalar() As Object Implements IDbCommand.ExecuteScalar
        ' This stub always throws, unlike OleDbCommand, which returns the first column of the
        ' first row.
        Throw New NotSupportedException()
    End Function

    ''' <summary>
    ''' Defaults to 0 and is never applied here; OleDbCommand defaults to 30 seconds.
    ''' </summary>
    Public Property CommandTimeout As Integer Implements IDbCommand.CommandTimeout
    Public Property CommandType As CommandType Implements IDbCommand.CommandType
    Public Property UpdatedRowSource As UpdateRowSource Implements IDbCommand.UpdatedRowSource

    Public Sub Cancel() Implements IDbCommand.Cancel
        ' Throws in this stub; OleDbCommand.Cancel does nothing when there is nothing to cancel.
        Throw New NotSupportedException()
    End Sub

    Public Sub Prepare() Implements IDbCommand.Prepare
    End Sub

    Public Function CreateParameter() As IDbDataParameter Implements IDbCommand.CreateParameter
        ' Throws here, unlike OleDbCommand, which returns a new OleDbParameter.
        Throw New NotSupportedException()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If inner IsNot Nothing Then inner.Dispose()
        inner = Nothing
    End Sub

    ''' <summary>The SQLite command for the current text, transaction and parameters.</summary>
    Private Function CreateInner() As SqliteCommand
        Dispose()
        inner = New SqliteCommand(ToSqlite(CommandText), owner.Inner)
        ' No check here; OleDbCommand throws InvalidOperationException when its connection has a
        ' pending transaction the command was not given.
        If tx IsNot Nothing Then inner.Transaction = tx.Inner
        For Each p As OleDbParameter In params
            Dim value As Object = p.Value
            If value Is Nothing Then value = DBNull.Value
            inner.Parameters.Add(New SqliteParameter() With {.Value = value})
        Next
        Return inner
    End Function

    ''' <summary>
    ''' Rewrites every "SELECT TOP n" into "SELECT ... LIMIT n", the LIMIT placed at the end of that
    ''' SELECT: before the parenthesis that closes it, or at the end of the text.
    ''' </summary>
    Friend Shared Function ToSqlite(ByVal sql As String) As String
        Dim matches As MatchCollection = Regex.Matches(sql, "\bSELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
        For i As Integer = matches.Count - 1 To 0 Step -1
            Dim m As Match = matches(i)
            Dim depth As Integer = 0
            Dim endAt As Integer = sql.Length
            For j As Integer = m.Index + m.Length To sql.Length - 1
                If sql(j) = "("c Then depth += 1
                If sql(j) = ")"c Then depth -= 1
                If depth < 0 Then
                    endAt = j
                    Exit For
                End If
            Next
            sql = sql.Substring(0, endAt) & " LIMIT " & m.Groups(1).Value & " " & sql.Substring(endAt)
            sql = sql.Substring(0, m.Index) & "SELECT " & sql.Substring(m.Index + m.Length)
        Next
        Return sql
    End Function

End Class

''' <summary>The parameters of an OleDbCommand, bound by position.</summary>
Public Class OleDbParameterCollection
    Inherits ArrayList
    Implements IDataParameterCollection

    Default Public Overloads Property Item(ByVal parameterName As String) As Object Implements IDataParameterCollection.Item
        Get
            Return MyBase.Item(IndexOf(parameterName))
        End Get
        Set(ByVal value As Object)
            MyBase.Item(IndexOf(parameterName)) = value
        End Set
    End Property

    Public Overloads Function Contains(ByVal parameterName As String) As Boolean Implements IDataParameterCollection.Contains
        Return IndexOf(parameterName) >= 0
    End Function

    Public Overloads Function IndexOf(ByVal parameterName As String) As Integer Implements IDataParameterCollection.IndexOf
        For i As Integer = 0 To Count - 1
            If CType(MyBase.Item(i), OleDbParameter).ParameterName = parameterName Then Return i
        Next
        Return -1
    End Function

    Public Overloads Sub RemoveAt(ByVal parameterName As String) Implements IDataParameterCollection.RemoveAt
        MyBase.RemoveAt(IndexOf(parameterName))
    End Sub

End Class
