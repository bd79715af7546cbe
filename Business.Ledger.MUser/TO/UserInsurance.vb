#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Namespace [TO]

    ''' <summary>
    ''' 利用者の保険給付（期間ごとの給付率）を保持するクラス
    ''' </summary>
    Public Class UserInsurance

        ''' <summary>適用開始年月日（yyyyMMdd）</summary>
        Private startDate As String = String.Empty
        ''' <summary>適用終了年月日（yyyyMMdd）</summary>
        Private endDate As String = String.Empty
        ''' <summary>給付率（％）</summary>
        Private benefitRate As Short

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
        ''' 給付率（％）を取得します。
        ''' </summary>
        ''' <returns>給付率（％）</returns>
        Public Function GetBenefitRate() As Short
            ' The Short field has no initializer, so it reads 0 until set. Because it is a Short,
            ' the percentage is a whole number and a fractional rate cannot be held.
            Return Me.benefitRate
        End Function

        ''' <summary>
        ''' 給付率（％）を設定します。
        ''' </summary>
        ''' <param name="benefitRate">給付率（％）</param>
        Public Sub SetBenefitRate(ByVal benefitRate As Short)
            ' Any Short value is accepted. There is no clamp to the 0 to 100 range.
            Me.benefitRate = benefitRate
        End Sub

    End Class

End Namespace
