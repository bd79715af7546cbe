Imports System.Data

''' <summary>
''' Lookups in the code name master by code type. Results come back as an untyped IList, so
''' callers must cast each element to the row type the implementation returns. The overload with
''' serviceYM narrows the lookup to one service year-month.
''' </summary>
Public Interface ICodeNameMasterDAO
    ''' <summary>
    ''' コード種別一件を検索する
    ''' </summary>
    ''' <param name="type">コード種別</param>
    ''' <returns>該当するコード種別のリスト</returns>
    Function FindByType(ByRef con As IDbConnection, ByVal type As String) As IList

    ''' <summary>
    ''' コード種別一件を検索する
    ''' </summary>
    ''' <param name="type">コード種別</param>
    ''' <param name="serviceYM">サービス年月</param>
    ''' <returns>該当するコード種別のリスト</returns>
    Function FindByType(ByRef con As IDbConnection, ByVal type As String, ByVal serviceYM As String) As IList

    ''' <summary>
    ''' コード種別を指定し、該当するコード名称を順位（DB_IDX_SEQ）の順に検索する
    ''' </summary>
    ''' <param name="type">コード種別</param>
    ''' <returns>該当するコード種別のリスト</returns>
    Function FindByTypeId(ByRef con As IDbConnection, ByVal type As String) As IList

End Interface
