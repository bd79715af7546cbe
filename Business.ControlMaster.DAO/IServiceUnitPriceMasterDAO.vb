Imports System.Data

''' <summary>
''' Looks up unit prices by service year-month, passed as a string. Results come back as an
''' untyped IList.
''' </summary>
Public Interface IServiceUnitPriceMasterDAO
    ''' <summary>
    ''' 対象となる T0TNK01 レコードを抽出する。
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="serviceYmm">サービス年月</param>
    ''' <returns>サービス単位数単価マスタのリスト</returns>
    Function FindByServiceMonth(ByRef con As IDbConnection, ByVal serviceYmm As String) As IList

End Interface
