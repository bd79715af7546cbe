Imports System.Data

''' <summary>
''' Lookups in the classification payment limit master. Start months are passed as strings.
''' FindRecentStartMonth returns the full records whose start month is the latest one in the table.
''' </summary>
Public Interface IDivisionPayLimitMasterDAO

    ''' <summary>
    ''' 開始年月を条件とし、該当する T0LMT01 レコードをすべて抽出する。
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="startMonth">開始年月</param>
    ''' <returns>該当する区分支給限度額マスタのリスト</returns>
    Function FindByStartMonth(ByRef con As IDbConnection, ByVal startMonth As String) As IList

    ''' <summary>
    ''' 現在有効な区分支給限度額マスタの一覧を取得する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>現在有効な区分支給限度額マスタのリスト</returns>
    Function FindRecentDivisionPayLimit(ByRef con As IDbConnection) As IList

    ''' <summary>
    ''' 開始年月が最新の区分支給限度額マスタのレコードをすべて取得する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>最新の開始年月の区分支給限度額マスタのリスト(レコード全体)</returns>
    Function FindRecentStartMonth(ByRef con As IDbConnection) As IList

End Interface
