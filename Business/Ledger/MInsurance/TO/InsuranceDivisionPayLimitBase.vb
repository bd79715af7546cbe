Namespace Ledger.MInsurance.TO

    ''' <summary>
    ''' 保険者の区分支給限度基準額です。サービス種類支給限度基準額と同じ項目を持ちます。
    ''' </summary>
    Public Class InsuranceDivisionPayLimitBase
        Inherits InsuranceServiceKindPayLimitBase
    End Class

End Namespace
