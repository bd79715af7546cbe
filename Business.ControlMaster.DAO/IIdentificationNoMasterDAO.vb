Imports System.Data
Imports System.Collections

''' <summary>
''' Returns every row of the identification number master with no filter, so the result grows
''' with the table.
''' </summary>
Public Interface IIdentificationNoMasterDAO
    ''' <summary>
    ''' T0SKB01 テーブルのレコードをすべて抽出する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>識別番号マスタのリスト</returns>
    Function FindAllIdentificationNo(ByRef con As IDbConnection) As IList

End Interface
