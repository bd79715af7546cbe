Imports System.Data

''' <summary>
''' All four filters are strings of the same type, so nothing catches arguments passed in the
''' wrong order.
''' </summary>
Public Interface IServiceCodeSearchTypeMasterDAO
    ''' <summary>
    ''' 対象となる T0SEL01 レコードを抽出する。
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="codeKindNo">コード種類番号</param>
    ''' <param name="groupingCodeKindNo">グルーピングコード種類番号</param>
    ''' <param name="groupingCode">グルーピングコード</param>
    ''' <param name="startDate">開始年月日</param>
    ''' <returns>サービスコード検索種別マスタのリスト</returns>
    Function FindByType(ByRef con As IDbConnection, ByVal codeKindNo As String, ByVal groupingCodeKindNo As String, ByVal groupingCode As String, ByVal startDate As String) As IList

End Interface
