Imports System.Data
Imports System.IO

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A test class's own database: points the program's DataDirectory at a new temporary folder, so
''' that ConnectionFactory creates a fresh database file there from the shipped schema and seed data.
''' </summary>
Public Class TempDatabase
    Implements IDisposable

    Public ReadOnly Directory As String = Path.Combine(Path.GetTempPath(), "kaigo-test-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar

    Public Sub New()
        System.IO.Directory.CreateDirectory(Directory)
        AppDomain.CurrentDomain.SetData("DataDirectory", Directory)
    End Sub

    ''' <summary>Runs SQL with positional parameters on the test database.</summary>
    Public Sub Exec(ByVal sql As String, ByVal ParamArray values As Object())
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            For Each value As Object In values
                command.Parameters.Add(New OleDbParameter("p", value))
            Next
            command.ExecuteNonQuery()
        Finally
            con.Close()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppDomain.CurrentDomain.SetData("DataDirectory", Nothing)
        Try
            System.IO.Directory.Delete(Directory, True)
        Catch ex As IOException
        End Try
    End Sub

End Class
