Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.ControlMaster.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO

''' <summary>
''' コード名称マスタ（T0COD01）DAO。コード種別ごとのコードと名称を CodeName のリストで返す。
''' </summary>
Public Class CodeNameMasterDAO
    Implements ICodeNameMasterDAO

    ''' <summary>シングルトンパターン用インスタンス</summary>
    Private Shared singleton As CodeNameMasterDAO = New CodeNameMasterDAO

    ''' <summary>
    ''' インスタンス取得メソッド
    ''' </summary>
    ''' <returns>シングルトンパターンのインスタンス</returns>
    Public Shared Function GetInstance() As CodeNameMasterDAO
        ' The instance is created once, when the class is first used. It has no fields of its own,
        ' so every caller shares it, and each query works only on the connection passed in.
        Return singleton
    End Function

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' コード種別のコード名称をコード順に検索する
    ''' </summary>
    ''' <param name="type">コード種別</param>
    ''' <returns>CodeName のリスト</returns>
    Public Function FindByType(ByRef con As IDbConnection, ByVal type As String) As IList Implements ICodeNameMasterDAO.FindByType
        ' This returns the type's rows for every validity period. A code can therefore appear more
        ' than once if the table holds several periods for it.
        Return Find(con, "SELECT * FROM T0COD01 WHERE DB_COD1XX_KBN = ? ORDER BY DB_COD1XX_COD", New String() {type})
    End Function

    ''' <summary>
    ''' サービス年月に適用されるコード種別のコード名称をコード順に検索する
    ''' </summary>
    ''' <param name="type">コード種別</param>
    ''' <param name="serviceYM">サービス年月（yyyyMM）</param>
    ''' <returns>CodeName のリスト</returns>
    Public Function FindByType(ByRef con As IDbConnection, ByVal type As String, ByVal serviceYM As String) As IList Implements ICodeNameMasterDAO.FindByType
        ' Both bounds are inclusive, so a row applies from its start month through its end month.
        ' The months are compared as text, which orders yyyyMM values correctly only while every
        ' value has six digits.
        Dim sql As String = "SELECT * FROM T0COD01 WHERE DB_COD1XX_KBN = ? AND DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ? ORDER BY DB_COD1XX_COD"
        ' serviceYM is passed twice because each ? binds one parameter by position: P1 fills the
        ' start bound and P2 fills the end bound.
        Return Find(con, sql, New String() {type, serviceYM, serviceYM})
    End Function

    ''' <summary>
    ''' コード種別のコード名称を順位（DB_IDX_SEQ）の順に検索する
    ''' </summary>
    ''' <param name="type">コード種別</param>
    ''' <returns>CodeName のリスト</returns>
    Public Function FindByTypeId(ByRef con As IDbConnection, ByVal type As String) As IList Implements ICodeNameMasterDAO.FindByTypeId
        ' Rows sort by DB_IDX_SEQ first, and the code only decides the order among rows with an
        ' equal DB_IDX_SEQ.
        Return Find(con, "SELECT * FROM T0COD01 WHERE DB_COD1XX_KBN = ? ORDER BY DB_IDX_SEQ, DB_COD1XX_COD", New String() {type})
    End Function

    ''' <summary>
    ''' SQL を実行して CodeName のリストを作る
    ''' </summary>
    Private Function Find(ByRef con As IDbConnection, ByVal sql As String, ByVal params As String()) As IList
        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            For i As Integer = 0 To params.Length - 1
                ' OLE DB binds ? placeholders by position, not by name, so params must follow the
                ' placeholder order in sql. The names P0, P1, ... are only labels.
                command.Parameters.Add(New OleDbParameter("P" & i, params(i)))
            Next

            Dim list As IList = New ArrayList
            Using dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    ' Each row becomes one CodeName built from four columns. A query with no match
                    ' yields an empty list, not Nothing.
                    list.Add(New CodeName(DBUtil.ToStr(dataReader("DB_COD1XX_COD")), DBUtil.ToStr(dataReader("DB_CODNAM_KNJ")),
                                          DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")), DBUtil.ToStr(dataReader("DB_TKYEND_YMM"))))
                End While
            End Using
            command.Dispose()

            Return list
        Catch ex As OleDbException
            ' Only OleDbException is caught. The SQL and parameter values are logged, then the
            ' error is rethrown as a DAOException with message EKD002 and the original as its
            ' inner exception. Other exceptions pass through unwrapped.
            LogUtil.WriteLog(ex, sql, params)
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

End Class
