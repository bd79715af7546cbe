Imports System.Data
Imports Business.ControlMaster.TO

''' <summary>
''' Version records are keyed by object ID plus object type. The ForUpdate read and
''' UpdateVersionManage both take a transaction, so a read, a version change and the write can
''' run in one transaction.
''' </summary>
Public Interface IVersionManageMasterDAO
    ''' <summary>
    ''' １件のバージョン管理マスタレコードを返す。
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="objectID">オブジェクトＩＤ</param>
    ''' <param name="objectType">オブジェクト区分</param>
    ''' <returns>バージョンＴＯ</returns>
    Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal objectID As String, ByVal objectType As String) As Version

    ''' <summary>
    ''' 1件のバージョン管理マスタレコードを返す。(排他制御有り)
    ''' </summary>
    ''' <param name="tx">コネクションオブジェクト</param>
    ''' <param name="objectID">オブジェクトID</param>
    ''' <param name="objectType">オブジェクト区分</param>
    ''' <returns>バージョンオブジェクト</returns>
    Function FindByPrimaryKeyForUpdate(ByRef tx As IDbTransaction, ByVal objectID As String, ByVal objectType As String) As Version

    ''' <summary>
    ''' バージョン管理マスタをアップデートする
    ''' </summary>
    ''' <param name="tx">トランザクションオブジェクト</param>
    ''' <param name="version">バージョン</param>
    Sub UpdateVersionManage(ByRef tx As IDbTransaction, ByVal version As Version)

End Interface
