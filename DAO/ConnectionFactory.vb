Imports System.Configuration
Imports System.Data.Common
Imports System.IO
Imports System.Reflection

''' <summary>
''' データベースへの接続を生成するクラス
''' </summary>
''' <remarks>
''' 接続文字列は設定ファイルの connectionStrings の "Kaigo" から読む。|DataDirectory| は
''' AppDomain の DataDirectory（未設定ならプログラムのフォルダ）に置き換える。
''' データベースファイルが無いときは、このパートに同梱したスキーマと初期データ（Sql\*.sql、名前順）から作る。
''' </remarks>
Public NotInheritable Class ConnectionFactory

    ''' <summary>
    ''' This is the connectionStrings entry that GetOpenConnection reads. If the entry is missing,
    ''' the lookup returns Nothing and the read fails.
    ''' </summary>
    Private Const ConnectionName As String = "Kaigo"

    ''' <summary>
    ''' This is the placeholder prefix replaced in Data Source.
    ''' </summary>
    Private Const DataDirectory As String = "|DataDirectory|"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' オープン済みの接続を取得する
    ''' </summary>
    ''' <returns>オープン済みの接続</returns>
    Public Shared Function GetOpenConnection() As IDbConnection
        Dim builder As New DbConnectionStringBuilder()
        ' The builder splits the configured string into keys, so Data Source can be read and
        ' rewritten without handling the other options.
        builder.ConnectionString = ConfigurationManager.ConnectionStrings(ConnectionName).ConnectionString
        Dim file As String = CStr(builder("Data Source"))
        ' Only a path that starts with the placeholder is rewritten. Any other path is used as
        ' configured.
        If file.StartsWith(DataDirectory) Then
            Dim dir As Object = AppDomain.CurrentDomain.GetData("DataDirectory")
            ' If the AppDomain has no DataDirectory value, the program folder is used instead.
            If dir Is Nothing Then dir = AppDomain.CurrentDomain.BaseDirectory
            file = Path.Combine(CStr(dir), file.Substring(DataDirectory.Length))
            builder("Data Source") = file
        End If
        ' The file's existence is recorded before Open, so the flag reflects whether the database
        ' existed before this call.
        Dim isNew As Boolean = Not System.IO.File.Exists(file)
        Dim con As New OleDbConnection(builder.ConnectionString)
        con.Open()
        ' A new database gets its schema and data on the same open connection before the caller
        ' sees it.
        If isNew Then CreateDatabase(con)
        Return con
    End Function

    ''' <summary>
    ''' スキーマと初期データのスクリプトを名前順に実行する
    ''' </summary>
    Private Shared Sub CreateDatabase(ByVal con As IDbConnection)
        Dim asm As Assembly = GetType(ConnectionFactory).Assembly
        Dim names As New List(Of String)(asm.GetManifestResourceNames())
        ' An ordinal sort makes the run order follow resource names exactly, so scripts need
        ' prefixes that sort in order.
        names.Sort(StringComparer.Ordinal)
        ' All scripts run in one transaction, and only a full run reaches Commit.
        Dim tx As IDbTransaction = con.BeginTransaction()
        For Each name As String In names
            ' Resources that are not .sql are skipped.
            If Not name.EndsWith(".sql") Then Continue For
            Using reader As New StreamReader(asm.GetManifestResourceStream(name))
                Dim command As IDbCommand = con.CreateCommand()
                command.Transaction = tx
                command.CommandText = reader.ReadToEnd()
                ' Each resource is sent as one command, so each file must hold a single statement
                ' the provider accepts.
                command.ExecuteNonQuery()
                command.Dispose()
            End Using
        Next
        tx.Commit()
    End Sub

End Class
