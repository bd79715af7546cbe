' Reads the division pay-limit master table T0LMT01 and turns each result row into a
' DivisionPayLimit object. Callers get the single instance from GetInstance and pass in a
' connection they own. Each public finder follows the same path: it builds fixed SQL in a private
' Create method, binds parameters where needed, reads every row through AssembleDivisionPayLimitTO
' into an ArrayList, and returns that list. An OleDbException is logged with the SQL and then
' rethrown as a DAOException that carries the EKD002 message.
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.ControlMaster.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO


''' <summary>
''' 区分支給限度額マスタDAO
''' </summary>
''' <remarks></remarks>
Public Class DivisionPayLimitMasterDAO
    Implements IDivisionPayLimitMasterDAO

    ''' <summary>シングルトンパターン用インスタンス</summary>
    Private Shared singleton As DivisionPayLimitMasterDAO

    ''' <summary>
    ''' The shared constructor runs once, before the type is first used, so GetInstance never
    ''' returns Nothing. The private constructor stops any other instance from being made. The
    ''' instance holds no fields, so the same object can serve every caller.
    ''' </summary>
    Shared Sub New()
        singleton = New DivisionPayLimitMasterDAO
    End Sub

    ''' <summary>
    ''' インスタンス取得メソッド
    ''' </summary>
    ''' <returns>シングルトンパターンのインスタンス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetInstance() As DivisionPayLimitMasterDAO

        Return singleton

    End Function


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()

    End Sub


    ''' <summary>
    ''' 開始年月をキーに区分支給限度額マスタの検索を行う
    ''' </summary>
    ''' <param name="con">データベースコネクション</param>
    ''' <param name="startMonth">開始年月</param>
    ''' <returns>区分支給限度額オブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindByStartMonth(ByRef con As IDbConnection, ByVal startMonth As String) As IList Implements IDivisionPayLimitMasterDAO.FindByStartMonth

        ' The SQL is built before the Try so that the Catch block can log the exact statement
        ' together with the month argument.
        Dim sql As String = CreateFindByStartMonthSql()

        Try
            ' The connection must already be open. The Using blocks dispose only the command and
            ' the reader; the caller keeps ownership of the connection and its lifetime.
            Using command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                SetFindByStartMonthParameters(command, startMonth)

                Using dataReader As IDataReader = command.ExecuteReader()
                    Dim list As IList = New ArrayList

                    ' Each row becomes one DivisionPayLimit. A query with no matches returns an
                    ' empty list, not Nothing.
                    While dataReader.Read()
                        list.Add(AssembleDivisionPayLimitTO(dataReader))
                    End While
                    dataReader.Close()

                    Return list
                End Using
            End Using
        Catch ex As OleDbException
            ' Only OleDbException is caught here. Other exceptions, such as an
            ' InvalidCastException raised while building an object, pass to the caller without
            ' being logged or wrapped.
            LogUtil.WriteLog(ex, sql, startMonth)
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function

    ''' <summary>
    ''' 区分支給限度額マスタの検索を行う
    ''' （開始年月最大＋種類ごとにグループ化）
    ''' </summary>
    ''' <param name="con">データベースコネクション</param>
    ''' <returns>区分支給限度額オブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindRecentDivisionPayLimit(ByRef con As IDbConnection) As IList Implements IDivisionPayLimitMasterDAO.FindRecentDivisionPayLimit

        ' Takes no parameters. It returns, for each DB_YKGJTI_KBN, the row or rows that have the
        ' latest start month for that value.
        Dim sql As String = CreateFindRecentKindPayLimitSql()

        Try
            Using command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                Using dataReader As IDataReader = command.ExecuteReader()
                    Dim list As IList = New ArrayList

                    While dataReader.Read()
                        list.Add(AssembleDivisionPayLimitTO(dataReader))
                    End While
                    dataReader.Close()

                    Return list
                End Using
            End Using
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function

    ''' <summary>
    ''' 区分支給限度額マスタの検索を行う
    ''' （開始年月最大）
    ''' </summary>
    ''' <param name="con">データベースコネクション</param>
    ''' <returns>区分支給限度額オブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindRecentStartMonth(ByRef con As IDbConnection) As IList Implements IDivisionPayLimitMasterDAO.FindRecentStartMonth

        ' Returns every row whose start month equals the latest start month in the whole table.
        ' The SQL has no ORDER BY, so the query does not fix the order of the list.
        Dim sql As String = CreateFindRecentStartMonthSql()

        Try
            Using command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                Using dataReader As IDataReader = command.ExecuteReader()
                    Dim list As IList = New ArrayList

                    While dataReader.Read()
                        list.Add(AssembleDivisionPayLimitTO(dataReader))
                    End While
                    dataReader.Close()

                    Return list
                End Using
            End Using
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function

    ''' <summary>
    ''' 開始年月検索SQL生成メソッド
    ''' </summary>
    ''' <returns>区分支給限度額マスタ検索SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateFindByStartMonthSql() As String

        Dim builder As New StringBuilder
        ' Selects the rows whose validity range contains the given month, ordered by
        ' DB_YKGJTI_KBN. If the values are six-digit year-month strings, "200610" matches a row
        ' running from "200604" to "200903", because both string comparisons hold. It does not
        ' match a row that starts at "200904".
        builder.Append("SELECT * FROM T0LMT01 ")
        builder.Append("WHERE ")
        builder.Append("    DB_TKYSTA_YMM <= ? ")
        builder.Append("    AND DB_TKYEND_YMM >= ? ")
        builder.Append("ORDER BY DB_YKGJTI_KBN")

        Return builder.ToString

    End Function

    ''' <summary>
    ''' 種類ごとの最新区分支給限度額検索SQL生成メソッド
    ''' </summary>
    ''' <returns>区分支給限度額マスタ検索SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateFindRecentKindPayLimitSql() As String

        Dim builder As New StringBuilder
        builder.Append("SELECT * FROM ")
        ' Derived table X holds the maximum start month for each DB_YKGJTI_KBN, and it is joined
        ' back to A on both columns. For example, if value "1" has rows starting "200004" and
        ' "200604", only the "200604" row is returned. If two rows share the same value and
        ' maximum start month, both are returned.
        builder.Append("    T0LMT01 AS A, ")
        builder.Append("    (SELECT ")
        builder.Append("         DB_YKGJTI_KBN AS TMP_YKGJTI_KBN, ")
        builder.Append("         MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM ")
        builder.Append("     FROM T0LMT01 ")
        builder.Append("     GROUP BY ")
        builder.Append("         DB_YKGJTI_KBN) AS X ")
        builder.Append("WHERE ")
        builder.Append("    A.DB_YKGJTI_KBN = X.TMP_YKGJTI_KBN ")
        builder.Append("    AND A.DB_TKYSTA_YMM = X.TKYSTA_YMM ")
        builder.Append("ORDER BY A.DB_YKGJTI_KBN")

        Return builder.ToString

    End Function

    ''' <summary>
    ''' 最新開始年月検索SQL生成メソッド
    ''' </summary>
    ''' <returns>区分支給限度額マスタ検索SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateFindRecentStartMonthSql() As String

        Dim builder As New StringBuilder
        builder.Append("SELECT * FROM ")
        ' X is a single-row subquery holding the table-wide maximum start month. On an empty
        ' table, MAX yields NULL, the equality never matches, and the list comes back empty.
        builder.Append("    T0LMT01 AS A, ")
        builder.Append("    (SELECT ")
        builder.Append("         MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM ")
        builder.Append("     FROM T0LMT01) AS X ")
        builder.Append("WHERE ")
        builder.Append("    A.DB_TKYSTA_YMM = X.TKYSTA_YMM ")

        Return builder.ToString

    End Function

    ''' <summary>
    ''' 開始年月検索パラメータを設定する
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="startMonth">開始年月</param>
    ''' <remarks></remarks>
    Private Sub SetFindByStartMonthParameters(ByRef command As IDbCommand, ByVal startMonth As String)

        ' OleDb placeholders are positional, and the parameter names are only labels. These Adds
        ' must stay in the same order as the two '?' marks in CreateFindByStartMonthSql. The same
        ' month fills both of them.
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", startMonth))

    End Sub

    ''' <summary>
    ''' 区分支給限度額TOオブジェクトの生成を行う
    ''' </summary>
    ''' <param name="dataReader">検索行</param>
    ''' <returns>区分支給限度額オブジェクト</returns>
    ''' <remarks></remarks>
    Private Function AssembleDivisionPayLimitTO(ByRef dataReader As IDataReader) As DivisionPayLimit

        ' DB_KBNSKUGND_TNI goes through CInt directly, so a DBNull in that column throws
        ' InvalidCastException. The three string columns go through DBUtil.ToStr instead.
        Dim divisionPayLimit As New DivisionPayLimit(DBUtil.ToStr(dataReader("DB_YKGJTI_KBN")), DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
        divisionPayLimit.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
        divisionPayLimit.SetLimitUnitage(CInt(dataReader("DB_KBNSKUGND_TNI")))

        Return divisionPayLimit

    End Function

End Class
