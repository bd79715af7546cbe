' Stand-in for the Access OLE DB provider's parameter (System.Data.OleDb.OleDbParameter):
' a name and a value; the command binds the values by position to the "?" marks.
Public Class OleDbParameter

    Public ReadOnly ParameterName As String
    Public ReadOnly Value As Object

    Public Sub New(ByVal name As String, ByVal value As Object)
        Me.ParameterName = name
        Me.Value = value
    End Sub

End Class

''' <summary>Stand-in for System.Data.OleDb.OleDbException: raised for every SQLite error.</summary>
Public Class OleDbException
    Inherits System.Data.Common.DbException

    Public Sub New(ByVal inner As Exception)
        MyBase.New(inner.Message, inner)
    End Sub

End Class
