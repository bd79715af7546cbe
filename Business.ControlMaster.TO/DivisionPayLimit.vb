''' <summary>
''' 区分別支給限度管理マスタを保持するクラス
''' </summary>
''' <remarks></remarks>
Public Class DivisionPayLimit

    ''' <summary> 要介護状態区分コード </summary>
    Private needOfCareStateCode As String

    ''' <summary> 開始年月 </summary>
    Private startMonth As String

    ''' <summary> 終了年月 </summary>
    Private endMonth As String

    ''' <summary> 限度単位 </summary>
    Private limitUnitage As Integer

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="needOfCareStateCode">要介護状態区分コード</param>
    ''' <param name="startMonth">開始年月</param>
    ''' <remarks></remarks>
    Public Sub New(needOfCareStateCode As String, startMonth As String)

        ' Only the key fields are set here. endMonth stays Nothing and limitUnitage stays 0 until
        ' SetEndMonth and SetLimitUnitage are called.
        Me.needOfCareStateCode = needOfCareStateCode
        Me.startMonth = startMonth

    End Sub

    ''' <summary>
    ''' 要介護状態区分コードを取得するメソッド
    ''' </summary>
    ''' <returns>要介護状態区分コードを返す</returns>
    ''' <remarks></remarks>
    Public Function GetNeedOfCareStateCode() As String

        Return needOfCareStateCode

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

        ' Returns Nothing until SetEndMonth is called.
        Return endMonth

    End Function

    ''' <summary>
    ''' 限度単位を取得するメソッド
    ''' </summary>
    ''' <returns>限度単位を返す</returns>
    ''' <remarks></remarks>
    Public Function GetLimitUnitage() As Integer

        ' A 0 here cannot be told apart from a limit that was never set.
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

        ' Stored as given, with no range check.
        Me.limitUnitage = limitUnitage

    End Sub

End Class
