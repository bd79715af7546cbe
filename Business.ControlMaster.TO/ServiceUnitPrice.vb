''' <summary>
''' サービス事業所単価マスタを保持するクラス
''' </summary>
''' <remarks></remarks>
Public Class ServiceUnitPrice

    ''' <summary>サービス種類コード</summary>
    Private serviceKindCode As String

    ''' <summary>地域区分</summary>
    Private areaType As String

    ''' <summary>単位数</summary>
    Private unitPrice As Integer

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="areaType">地域区分</param>
    ''' <param name="unitPrice">単位数</param>
    ''' <remarks></remarks>
    Public Sub New(serviceKindCode As String, areaType As String, unitPrice As Integer)

        ' Values are fixed at construction; there are no setters. No field has an initializer, so
        ' a Nothing argument stays Nothing.
        Me.serviceKindCode = serviceKindCode
        Me.areaType = areaType
        Me.unitPrice = unitPrice

    End Sub

    ''' <summary>
    ''' サービス種類コードを取得するメソッド
    ''' </summary>
    ''' <returns>サービス種類コード</returns>
    ''' <remarks></remarks>
    Public Function GetServiceKindCode() As String

        Return serviceKindCode

    End Function

    ''' <summary>
    ''' 地域区分を取得するメソッド
    ''' </summary>
    ''' <returns>地域区分</returns>
    ''' <remarks></remarks>
    Public Function GetAreaType() As String

        Return areaType

    End Function

    ''' <summary>
    ''' 単位数を取得するメソッド
    ''' </summary>
    ''' <returns>単位数</returns>
    ''' <remarks></remarks>
    Public Function GetUnitPrice() As Integer

        ' The documented meaning is 単位数. Being an Integer, it holds whole units only.
        Return unitPrice

    End Function

End Class
