' Reads and updates the master usage-status tables T9KNR01 and TTKNR01. The single instance comes
' from GetInstance. The two finders run the same steps against different tables: they read at most
' the first row into a MasterUseStatus and return it. UpdateRyoJyotai runs inside a transaction
' supplied by the caller, which remains responsible for committing or rolling back. Database
' errors surface as a DAOException with the EKD002 message.
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.ControlMaster.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO


''' <summary>
''' マスタ利用状況管理DAO
''' </summary>
''' <remarks></remarks>
Public Class MasterUseStatusDAO
    Implements IMasterUseStatusDAO

    ''' <summary>シングルトンパターン用インスタンス</summary>
    Private Shared singleton As MasterUseStatusDAO

    ''' <summary>
    ''' The shared constructor builds the only instance, before first use. The private constructor
    ''' prevents any other instance.
    ''' </summary>
    Shared Sub New()
        singleton = New MasterUseStatusDAO
    End Sub

    ''' <summary>
    ''' インスタンス取得メソッド
    ''' </summary>
    ''' <returns>シングルトンパターンのインスタンス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetInstance() As MasterUseStatusDAO

        Return singleton

    End Function


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()

    End Sub


    ''' <summary>
    ''' マスタ利用状況テーブルの検索を行う
    ''' </summary>
    ''' <param name="con">データベースコネクション</param>
    ''' <returns>マスタ利用状況オブジェクト</returns>
    ''' <remarks></remarks>
    Public Function FindMasterUseStatusTable(ByRef con As IDbConnection) As MasterUseStatus Implements IMasterUseStatusDAO.FindMasterUseStatusTable

        Dim sql As String = CreateFindMasterUseStatusSql()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con

            ' The result object is created before the read. If the table has no rows, the caller
            ' receives a MasterUseStatus on which no setter was called.
            Dim MasterUseStatus As New MasterUseStatus

            ' SingleResult limits the reader to the first result set, and the If reads only its
            ' first row. Any further rows in T9KNR01 are ignored.
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

            If dataReader.Read() Then
                MasterUseStatus.SetRyoJyotaiCd(DBUtil.ToStr(dataReader("DB_RYO_JYOTAI_CD")))
                MasterUseStatus.SetTtkYmd(DBUtil.ToStr(dataReader("DB_TTK_YMD")))
                MasterUseStatus.SetTsdYmd(DBUtil.ToStr(dataReader("DB_TSD_YMD")))
            End If
            ' The reader is closed and the command disposed explicitly, because neither is held in
            ' a Using block. An exception thrown before these lines skips them.
            dataReader.Close()
            command.Dispose()

            Return MasterUseStatus
        Catch ex As OleDbException
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function

    ''' <summary>
    ''' マスタ利用状況管理テーブルの検索を行う
    ''' </summary>
    ''' <param name="con">データベースコネクション</param>
    ''' <returns>マスタ利用状況オブジェクト</returns>
    ''' <remarks></remarks>
    Public Function FindMasterUseStatusManageTable(ByRef con As IDbConnection) As MasterUseStatus Implements IMasterUseStatusDAO.FindMasterUseStatusManageTable

        ' It follows the same steps as FindMasterUseStatusTable, but queries TTKNR01. The same
        ' three columns must exist in that table.
        Dim sql As String = CreateFindMasterUseStatusManageSql()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con

            Dim MasterUseStatus As New MasterUseStatus

            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

            ' Only the first row is mapped. An empty table returns an object with no values set.
            If dataReader.Read() Then
                MasterUseStatus.SetRyoJyotaiCd(DBUtil.ToStr(dataReader("DB_RYO_JYOTAI_CD")))
                MasterUseStatus.SetTtkYmd(DBUtil.ToStr(dataReader("DB_TTK_YMD")))
                MasterUseStatus.SetTsdYmd(DBUtil.ToStr(dataReader("DB_TSD_YMD")))
            End If
            dataReader.Close()
            command.Dispose()

            Return MasterUseStatus
        Catch ex As OleDbException
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function

    ''' <summary>
    ''' 利用状況管理テーブルの検診通知フラグを0：通知なしに更新する
    ''' </summary>
    ''' <param name="tx">データベーストランザクション</param>
    ''' <remarks></remarks>
    Public Sub UpdateRyoJyotai(ByRef tx As IDbTransaction) Implements IMasterUseStatusDAO.UpdateRyoJyotai

        Dim sql As String = CreateUpdateRyoJyotaiSql()

        Try
            ' The command is created from the transaction's connection and enlisted in tx, so the
            ' update commits or rolls back with whatever else the caller does in that transaction.
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = sql
            command.Transaction = tx
            ' The number of affected rows is discarded, so updating zero rows is not reported to
            ' the caller.
            command.ExecuteNonQuery()

        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' マスタ利用状況テーブル検索SQL生成メソッド
    ''' </summary>
    ''' <returns>マスタ利用状況テーブル検索SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateFindMasterUseStatusSql() As String

        Dim builder As New StringBuilder
        builder.Append("SELECT * FROM T9KNR01 ")


        Return builder.ToString

    End Function

    ''' <summary>
    ''' マスタ利用状況管理テーブル検索SQL生成メソッド
    ''' </summary>
    ''' <returns>マスタ利用状況管理テーブル検索SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateFindMasterUseStatusManageSql() As String

        Dim builder As New StringBuilder
        builder.Append("SELECT * FROM TTKNR01 ")


        Return builder.ToString

    End Function

    ''' <summary>
    ''' 利用状況管理テーブル更新SQL生成メソッド
    ''' </summary>
    ''' <returns>利用状況管理テーブル更新SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateUpdateRyoJyotaiSql() As String

        Dim builder As New StringBuilder

        ' The statement has no WHERE clause, so every row of T9KNR01 gets DB_RYO_JYOTAI_CD set to
        ' '0'.
        builder.Append("UPDATE T9KNR01  ")
        builder.Append("SET DB_RYO_JYOTAI_CD = '0' ")

        Return builder.ToString

    End Function

    ''' <summary>
    ''' マスタ利用状況TOオブジェクトの生成を行う
    ''' </summary>
    ''' <param name="dataReader">検索行</param>
    ''' <returns>マスタ利用状況オブジェクト</returns>
    ''' <remarks></remarks>
    Private Function AssembleMasterUseStatus(ByVal dataReader As IDataReader) As MasterUseStatus

        Dim MasterUseStatus As MasterUseStatus = Nothing
        MasterUseStatus.SetRyoJyotaiCd(DBUtil.ToStr(dataReader("DB_RYO_JYOTAI_CD")))
        MasterUseStatus.SetTtkYmd(DBUtil.ToStr(dataReader("DB_TTK_YMD")))
        MasterUseStatus.SetTsdYmd(DBUtil.ToStr(dataReader("DB_TSD_YMD")))

        Return Nothing

    End Function

End Class
