Imports System.Data
Imports Business.ControlMaster.TO

''' <summary>
''' Each lookup returns one MasterUseStatus, read from one of two different tables.
''' UpdateRyoJyotai takes a transaction so its write commits together with the caller's other
''' work.
''' </summary>
Public Interface IMasterUseStatusDAO
    ''' <summary>
    ''' マスタ利用状況テーブルの情報を取得する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>マスタ利用状況テーブル情報を格納したMasterUseStatusオブジェクト</returns>
    Function FindMasterUseStatusTable(ByRef con As IDbConnection) As MasterUseStatus

    ''' <summary>
    ''' マスタ利用状況管理テーブルの情報を取得する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>マスタ利用状況管理テーブル情報を格納したMasterUseStatusオブジェクト</returns>
    Function FindMasterUseStatusManageTable(ByRef con As IDbConnection) As MasterUseStatus


    ''' <summary>
    ''' 利用料状態を更新する
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    Sub UpdateRyoJyotai(ByRef tx As IDbTransaction)

End Interface
