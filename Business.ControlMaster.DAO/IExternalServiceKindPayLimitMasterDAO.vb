Imports System.Data

''' <summary>
''' Returns every row (no period filter) of the per-service-kind payment limit master as an untyped
''' IList.
''' </summary>
Public Interface IExternalServiceKindPayLimitMasterDAO

    ''' <summary>
    ''' T0LMT02 レコードを期間で絞らずにすべて抽出する。
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>該当する他サービス種類毎支給限度額マスタのリスト</returns>
    Function FindAllExternalServiceKindPayLimit(ByRef con As IDbConnection) As IList

End Interface
