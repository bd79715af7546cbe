Namespace Master.TO

    ''' <summary>
    ''' 総合事業のサービスを表します。キーは保険者番号、種類、項目、適用開始年月日、略称です。
    ''' </summary>
    Public Class EnterpriseService
        Inherits CareService

        ''' <summary>保険者番号（000000は保険者なし）</summary>
        Private insuranceNo As String = String.Empty
        ''' <summary>給付率</summary>
        Private benefitRate As Short
        ''' <summary>利用者負担額</summary>
        Private userWeightedAmount As Integer
        ''' <summary>事業対象者</summary>
        Private jigyoTaisyo As String = String.Empty
        ''' <summary>総合事業の分類（1:みなし、2:独自、空:定率定額）</summary>
        Private sogoServiceCategoryType As String = String.Empty
        ''' <summary>総合事業の変更区分</summary>
        Private sogoServiceChangeType As String = String.Empty
        ''' <summary>総合事業の定率定額区分</summary>
        Private sogoRateGakuType As String = String.Empty
        ''' <summary>作成年月日</summary>
        Private createYMD As String = String.Empty

        ''' <summary>保険者番号（000000は保険者なし）を取得します。</summary>
        Public Function GetInsuranceNo() As String
            ' Insurer number is one of the values GetExistingEnterpriseServiceForKindCode matches
            ' on, so rows under different insurers are kept apart.
            Return Me.insuranceNo
        End Function

        ''' <summary>保険者番号（000000は保険者なし）を設定します。</summary>
        Public Sub SetInsuranceNo(ByVal insuranceNo As String)
            ' Storing Nothing as String.Empty means an unset insurer reads back as an empty
            ' string, which differs from 000000.
            Me.insuranceNo = If(insuranceNo, String.Empty)
        End Sub

        ''' <summary>給付率を取得します。</summary>
        Public Function GetBenefitRate() As Short
            Return Me.benefitRate
        End Function

        ''' <summary>給付率を設定します。</summary>
        Public Sub SetBenefitRate(ByVal benefitRate As Short)
            ' Benefit rate is a Short, and the setter stores it without a range check.
            Me.benefitRate = benefitRate
        End Sub

        ''' <summary>利用者負担額を取得します。</summary>
        Public Function GetUserWeightedAmount() As Integer
            Return Me.userWeightedAmount
        End Function

        ''' <summary>利用者負担額を設定します。</summary>
        Public Sub SetUserWeightedAmount(ByVal userWeightedAmount As Integer)
            ' The amount is stored as given and can be zero or negative.
            Me.userWeightedAmount = userWeightedAmount
        End Sub

        ''' <summary>事業対象者を取得します。</summary>
        Public Function GetJigyoTaisyo() As String
            Return Me.jigyoTaisyo
        End Function

        ''' <summary>事業対象者を設定します。</summary>
        Public Sub SetJigyoTaisyo(ByVal jigyoTaisyo As String)
            Me.jigyoTaisyo = If(jigyoTaisyo, String.Empty)
        End Sub

        ''' <summary>総合事業の分類（1:みなし、2:独自、空:定率定額）を取得します。</summary>
        Public Function GetSogoServiceCategoryType() As String
            ' GetEnterpriseServiceMaster passes this value to the DAO as its only filter, so an
            ' empty value selects the empty-category group.
            Return Me.sogoServiceCategoryType
        End Function

        ''' <summary>総合事業の分類（1:みなし、2:独自、空:定率定額）を設定します。</summary>
        Public Sub SetSogoServiceCategoryType(ByVal sogoServiceCategoryType As String)
            Me.sogoServiceCategoryType = If(sogoServiceCategoryType, String.Empty)
        End Sub

        ''' <summary>総合事業の変更区分を取得します。</summary>
        Public Function GetSogoServiceChangeType() As String
            ' GetEnterpriseServiceForChangeType returns the newest existing row so this value can
            ' be read from it and carried over.
            Return Me.sogoServiceChangeType
        End Function

        ''' <summary>総合事業の変更区分を設定します。</summary>
        Public Sub SetSogoServiceChangeType(ByVal sogoServiceChangeType As String)
            Me.sogoServiceChangeType = If(sogoServiceChangeType, String.Empty)
        End Sub

        ''' <summary>総合事業の定率定額区分を取得します。</summary>
        Public Function GetSogoRateGakuType() As String
            Return Me.sogoRateGakuType
        End Function

        ''' <summary>総合事業の定率定額区分を設定します。</summary>
        Public Sub SetSogoRateGakuType(ByVal sogoRateGakuType As String)
            Me.sogoRateGakuType = If(sogoRateGakuType, String.Empty)
        End Sub

        ''' <summary>作成年月日を取得します。</summary>
        Public Function GetCreateYMD() As String
            Return Me.createYMD
        End Function

        ''' <summary>作成年月日を設定します。</summary>
        Public Sub SetCreateYMD(ByVal createYMD As String)
            ' Stored as text; nothing in these classes checks it for a yyyyMMdd shape.
            Me.createYMD = If(createYMD, String.Empty)
        End Sub

    End Class

End Namespace
