Namespace Ledger.MInsurance.TO

    ''' <summary>
    ''' 保険者が適用する区分支給限度基準額を、要介護状態区分コード（12, 13, 21～25）で引く表です。
    ''' </summary>
    Public Class InsurancePayLimitMap

        ''' <summary>保険者の区分支給限度基準額</summary>
        Private limitBase As InsuranceDivisionPayLimitBase

        ''' <summary>
        ''' 保険者の区分支給限度基準額から新しいインスタンスを生成します。
        ''' </summary>
        ''' <param name="limitBase">保険者の区分支給限度基準額</param>
        Friend Sub New(ByVal limitBase As InsuranceDivisionPayLimitBase)
            ' Keeps the reference, not a copy, so later changes to the base show up in later
            ' lookups.
            Me.limitBase = limitBase
        End Sub

        ''' <summary>
        ''' 要介護状態区分の区分支給限度基準額を取得します。
        ''' </summary>
        ''' <param name="code">要介護状態区分コード</param>
        ''' <returns>区分支給限度基準額</returns>
        Public Function GetDivisionPayLimit(ByVal code As String) As Integer
            ' Keys 12 and 13 give the support-level amounts, 21 to 25 the care-level amounts and
            ' "06" the business-target amount. Any other key returns 0.
            Return Me.limitBase.GetLimitAmount(code)
        End Function

    End Class

End Namespace
