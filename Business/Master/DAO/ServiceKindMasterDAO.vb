Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.Master.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO

Namespace Master.DAO

    ''' <summary>
    ''' サービス種類マスタDAO（T0SVK01、外部サービス種類 T0SVK02）
    ''' </summary>
    Public Class ServiceKindMasterDAO

        ''' <summary>シングルトンパターン用インスタンス</summary>
        Private Shared singleton As ServiceKindMasterDAO = New ServiceKindMasterDAO()

        ''' <summary>
        ''' インスタンス取得メソッド
        ''' </summary>
        ''' <returns>シングルトンパターンのインスタンス</returns>
        Public Shared Function GetInstance() As ServiceKindMasterDAO
            ' Returns the single instance created at type initialisation; the class has no
            ' instance fields, so it carries nothing between calls.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' すべてのサービス種類を検索する
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <returns>サービス種類のリスト</returns>
        Public Function FindAllServiceKinds(ByRef con As IDbConnection) As IList
            ' An empty array adds no parameters; the rows for one code appear in start-month order
            ' across their periods.
            Return FindServiceKinds(con, "SELECT * FROM T0SVK01 ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM", New String() {})
        End Function

        ''' <summary>
        ''' サービス提供種別のサービス種類を検索する
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <param name="serviceType">サービス提供種別</param>
        ''' <returns>サービス種類のリスト</returns>
        Public Function FindByServiceType(ByRef con As IDbConnection, ByVal serviceType As ServiceType) As IList
            ' The enum is bound as the text of its numeric value; for example, a ServiceType whose
            ' value is 2 is compared as "2".
            Return FindServiceKinds(con, "SELECT * FROM T0SVK01 WHERE DB_SVS_KBN = ? ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM", New String() {CStr(CInt(serviceType))})
        End Function

        ''' <summary>
        ''' サービス種類コードの最新（適用開始年月が最大）のサービス種類を検索する
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービス種類（無いときは Nothing）</returns>
        Public Function FindRecentServiceKind(ByRef con As IDbConnection, ByVal serviceKindCode As String) As ServiceKind
            ' Sorting by descending start month puts the latest period first, so FirstOf returns
            ' it; an unknown code returns Nothing.
            Return FirstOf(FindServiceKinds(con, "SELECT * FROM T0SVK01 WHERE DB_SVSSYU_COD = ? ORDER BY DB_TKYSTA_YMM DESC", New String() {serviceKindCode}))
        End Function

        ''' <summary>
        ''' 指定年月に有効なサービス種類を検索する
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <param name="serviceType">サービス提供種別</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>サービス種類（無いときは Nothing）</returns>
        Public Function FindServiceKind(ByRef con As IDbConnection, ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal yyyymm As String) As ServiceKind
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T0SVK01 WHERE DB_SVS_KBN = ? AND DB_SVSSYU_COD = ? ")
            ' The month is bound twice, as the upper limit for the start and the lower limit for
            ' the end, so a row matches when start <= month <= end; if periods overlap, the
            ' descending order makes FirstOf pick the one that started last.
            sql.Append("AND DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ? ORDER BY DB_TKYSTA_YMM DESC")
            ' The parameters follow the placeholders' order: type, code, month, month.
            Return FirstOf(FindServiceKinds(con, sql.ToString(), New String() {CStr(CInt(serviceType)), serviceKindCode, yyyymm, yyyymm}))
        End Function

        ''' <summary>
        ''' サービス種類が利用できる外部サービス種類を検索する
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <param name="serviceKindCode">親サービス種類コード</param>
        ''' <returns>外部サービス種類のリスト</returns>
        Public Function FindExternalServiceKinds(ByRef con As IDbConnection, ByVal serviceKindCode As String) As IList
            Dim sql As New StringBuilder
            ' T0SVK02 maps a parent code to external codes, and each external code brings all of
            ' its T0SVK01 periods, so one external kind can appear several times.
            sql.Append("SELECT K.* FROM T0SVK02 G, T0SVK01 K ")
            sql.Append("WHERE G.DB_SVSSYU_COD = ? AND K.DB_SVSSYU_COD = G.DB_GAIBUSVSSYU_COD ")
            sql.Append("ORDER BY K.DB_SVSSYU_COD, K.DB_TKYSTA_YMM")
            ' Only the parent code is bound; the external codes come from the join.
            Return FindServiceKinds(con, sql.ToString(), New String() {serviceKindCode})
        End Function

        ''' <summary>
        ''' SQL を実行してサービス種類のリストを作る
        ''' </summary>
        Private Function FindServiceKinds(ByRef con As IDbConnection, ByVal sql As String, ByVal params As String()) As IList
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' The names P0, P1, and so on only keep the parameters distinct; OleDb binds them
                ' to the "?" marks by position.
                For i As Integer = 0 To params.Length - 1
                    command.Parameters.Add(New OleDbParameter("P" & i, params(i)))
                Next

                ' All rows are copied into the list before the reader closes, so the returned list
                ' no longer depends on the reader.
                Dim dataReader As IDataReader = command.ExecuteReader()
                Dim list As IList = New ArrayList
                While dataReader.Read()
                    list.Add(AssembleServiceKind(dataReader))
                End While
                dataReader.Close()
                command.Dispose()

                Return list
            Catch ex As OleDbException
                ' The argument array is logged with the failing SQL before the error is wrapped as
                ' EKD002.
                LogUtil.WriteLog(ex, sql, params)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function

        ''' <summary>
        ''' リストの先頭（空のときは Nothing）を返す
        ''' </summary>
        Private Function FirstOf(ByVal list As IList) As ServiceKind
            ' Returns the first row in the order set by the caller's SQL, which is why the
            ' single-row finders sort by start month descending.
            If list.Count = 0 Then Return Nothing
            Return DirectCast(list(0), ServiceKind)
        End Function

        ''' <summary>
        ''' サービス種類TOオブジェクトの生成を行う
        ''' </summary>
        ''' <param name="dataReader">検索行</param>
        ''' <returns>サービス種類</returns>
        Private Function AssembleServiceKind(ByRef dataReader As IDataReader) As ServiceKind
            ' Columns are read by name; DB_SVS_KBN is converted to an integer and then cast to the
            ' enum, and each flag is True only when its column reads "1".
            Return New ServiceKind(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")),
                                   DBUtil.ToStr(dataReader("DB_SVSSYUNAM_KNJ")),
                                   CType(DBUtil.ToInt(dataReader("DB_SVS_KBN")), ServiceType),
                                   DBUtil.ToStr(dataReader("DB_TKYEND_YMM")),
                                   DBUtil.ToStr(dataReader("DB_KJNGAITO_FLG")) = "1",
                                   DBUtil.ToStr(dataReader("DB_KISAISYRYK_FLG")) = "1",
                                   DBUtil.ToStr(dataReader("DB_GAIBUSVS_FLG")) = "1",
                                   DBUtil.ToStr(dataReader("DB_FKSYGTAIYO_FLG")) = "1",
                                   DBUtil.ToStr(dataReader("DB_SCSTKBKYF_FLG")) = "1",
                                   DBUtil.ToStr(dataReader("DB_TEIRITUTEIGAKU_KBN")),
                                   DBUtil.ToStr(dataReader("DB_SYUKEI_PTN")))
        End Function

    End Class

End Namespace
