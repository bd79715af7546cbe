''' <summary>
''' 外部サービス種類別支給限度額マスタを保持するクラス
''' </summary>
''' <remarks></remarks>
Public Class ExternalServiceKindPayLimit

    ''' <summary> サービス種類コード </summary>
    Private serviceKindCode As String = String.Empty

    ''' <summary> 要介護状態区分コード </summary>
    Private careStateCode As String = String.Empty

    ''' <summary> 開始年月 </summary>
    Private startMonth As String = String.Empty

    ''' <summary> 終了年月 </summary>
    Private endMonth As String = String.Empty

    ''' <summary> 限度単位 </summary>
    Private limitUnitage As Integer = 0

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="careStateCode">ケアレベル</param>
    ''' <param name="startMonth">開始年月</param>
    ''' <remarks></remarks>
    Public Sub New(serviceKindCode As String, careStateCode As String, startMonth As String)

        ' Keyed by service kind, care level and start month. Unlike DivisionPayLimit, the unset
        ' end month starts as String.Empty, so callers test for empty rather than Nothing.
        ' Arguments passed as Nothing still replace the defaults.
        Me.serviceKindCode = serviceKindCode
        Me.careStateCode = careStateCode
        Me.startMonth = startMonth

    End Sub

    ''' <summary>
    ''' サービス種類コードを取得するメソッド
    ''' </summary>
    ''' <returns>サービス種類コードを返す</returns>
    ''' <remarks></remarks>
    Public Function GetServiceKindCode() As String

        Return serviceKindCode

    End Function

    ''' <summary>
    ''' ケアレベルを取得するメソッド
    ''' </summary>
    ''' <returns>ケアレベルを返す</returns>
    ''' <remarks></remarks>
    Public Function GetCareStateCode() As String

        Return careStateCode

    End Function

    ''' <summary>
    ''' 開始年月を取得するメソッド
    ''' </summary>
    ''' <returns>開始年月を返す</returns>
    ''' <remarks></remarks>
    Public Function GetStartMonth() As String

        Return startMonth

    End Function

    ''' <summary>
    ''' 終了年月を取得するメソッド
    ''' </summary>
    ''' <returns>終了年月を返す</returns>
    ''' <remarks></remarks>
    Public Function GetEndMonth() As String

        Return endMonth

    End Function

    ''' <summary>
    ''' 限度単位を取得するメソッド
    ''' </summary>
    ''' <returns>限度単位を返す</returns>
    ''' <remarks></remarks>
    Public Function GetLimitUnitage() As Integer

        ' Returns 0 until SetLimitUnitage is called, so an unset limit reads as zero units.
        Return limitUnitage

    End Function

    ''' <summary>
    ''' 終了年月を設定する
    ''' </summary>
    ''' <param name="endMonth">終了年月</param>
    ''' <remarks></remarks>
    Public Sub SetEndMonth(endMonth As String)

        Me.endMonth = endMonth

    End Sub

    ''' <summary>
    ''' 限度単位を設定する
    ''' </summary>
    ''' <param name="limitUnitage">限度単位</param>
    ''' <remarks></remarks>
    Public Sub SetLimitUnitage(limitUnitage As Integer)

        ' Stored as given, with no range check; negative values are kept.
        Me.limitUnitage = limitUnitage

    End Sub

End Class
