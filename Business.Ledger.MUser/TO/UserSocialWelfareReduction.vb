#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Namespace [TO]

    ''' <summary>
    ''' 利用者の社会福祉法人等による利用者負担軽減（期間ごとの軽減率）を保持するクラス
    ''' </summary>
    Public Class UserSocialWelfareReduction

        ''' <summary>適用開始年月日（yyyyMMdd）</summary>
        Private startDate As String = String.Empty
        ''' <summary>適用終了年月日（yyyyMMdd）</summary>
        Private endDate As String = String.Empty
        ''' <summary>軽減率（％）</summary>
        Private reductionRate As Short

        ''' <summary>
        ''' 適用開始年月日を取得します。
        ''' </summary>
        ''' <returns>適用開始年月日（yyyyMMdd）</returns>
        Public Function GetStartDate() As String
            ' This is an empty string until set. The yyyyMMdd form is documented but not enforced.
            Return Me.startDate
        End Function

        ''' <summary>
        ''' 適用開始年月日を設定します。
        ''' </summary>
        ''' <param name="startDate">適用開始年月日（yyyyMMdd）</param>
        Public Sub SetStartDate(ByVal startDate As String)
            ' Stored as given, with no parsing.
            Me.startDate = startDate
        End Sub

        ''' <summary>
        ''' 適用終了年月日を取得します。
        ''' </summary>
        ''' <returns>適用終了年月日（yyyyMMdd）</returns>
        Public Function GetEndDate() As String
            ' This is an empty string until set.
            Return Me.endDate
        End Function

        ''' <summary>
        ''' 適用終了年月日を設定します。
        ''' </summary>
        ''' <param name="endDate">適用終了年月日（yyyyMMdd）</param>
        Public Sub SetEndDate(ByVal endDate As String)
            ' Stored as given, with no check against the start date.
            Me.endDate = endDate
        End Sub

        ''' <summary>
        ''' 軽減率（％）を取得します。
        ''' </summary>
        ''' <returns>軽減率（％）</returns>
        Public Function GetReductionRate() As Short
            ' The Short field reads 0 until set. A stored 0 cannot be told apart from an unset
            ' rate.
            Return Me.reductionRate
        End Function

        ''' <summary>
        ''' 軽減率（％）を設定します。
        ''' </summary>
        ''' <param name="reductionRate">軽減率（％）</param>
        Public Sub SetReductionRate(ByVal reductionRate As Short)
            ' Any Short value is accepted. There is no clamp to the 0 to 100 range.
            Me.reductionRate = reductionRate
        End Sub

    End Class

End Namespace
