Namespace Master.TO

    ''' <summary>
    ''' サービス種類（サービス種類マスタの1行）を表します。
    ''' </summary>
    Public Class ServiceKind
        ''' <summary>サービス種類コード</summary>
        Private serviceKindCode As String
        ''' <summary>サービス種類名称</summary>
        Private serviceKindName As String
        ''' <summary>サービス提供種別</summary>
        Private serviceType As ServiceType
        ''' <summary>適用終了年月</summary>
        Private endMonth As String
        ''' <summary>基準該当サービス費比率を設定できるか</summary>
        Private baseServiceExpenseRate As Boolean
        ''' <summary>記載を省略できるか</summary>
        Private abbreviation As Boolean
        ''' <summary>外部サービスを利用できるか</summary>
        Private externalService As Boolean
        ''' <summary>福祉用具貸与か</summary>
        Private lendWelfareEquipment As Boolean
        ''' <summary>市町村特別給付か</summary>
        Private municipalityBenefit As Boolean
        ''' <summary>総合事業の定率定額区分（1:定率、2:定額、空:なし）</summary>
        Private sogoRateGakuType As String
        ''' <summary>集計パターン（2:外部サービス利用型）</summary>
        Private summaryPattern As String

        ''' <summary>
        ''' サービス種類マスタの値から新しいインスタンスを生成します。
        ''' </summary>
        Friend Sub New(ByVal serviceKindCode As String, ByVal serviceKindName As String, ByVal serviceType As ServiceType, ByVal endMonth As String,
                       ByVal baseServiceExpenseRate As Boolean, ByVal abbreviation As Boolean, ByVal externalService As Boolean,
                       ByVal lendWelfareEquipment As Boolean, ByVal municipalityBenefit As Boolean, ByVal sogoRateGakuType As String, ByVal summaryPattern As String)
            ' The constructor is Friend, so only code in the same assembly can create a
            ' ServiceKind. No setters exist, so the values stay as they were passed here.
            Me.serviceKindCode = serviceKindCode
            Me.serviceKindName = serviceKindName
            ' Any ServiceType value is accepted without a check, including NULL (0) or an integer
            ' cast from outside the enum.
            Me.serviceType = serviceType
            Me.endMonth = endMonth
            Me.baseServiceExpenseRate = baseServiceExpenseRate
            Me.abbreviation = abbreviation
            Me.externalService = externalService
            Me.lendWelfareEquipment = lendWelfareEquipment
            Me.municipalityBenefit = municipalityBenefit
            ' Strings are stored as passed. Unlike Service and the configuration classes, there is
            ' no Nothing-to-empty rule and the fields have no initializers, so a Nothing argument
            ' comes back as Nothing from its getter.
            Me.sogoRateGakuType = sogoRateGakuType
            Me.summaryPattern = summaryPattern
        End Sub

        ''' <summary>サービス種類コードを取得します。</summary>
        Public Function GetServiceKindCode() As String
            Return Me.serviceKindCode
        End Function

        ''' <summary>サービス種類名称を取得します。</summary>
        Public Function GetServiceKindName() As String
            Return Me.serviceKindName
        End Function

        ''' <summary>サービス提供種別を取得します。</summary>
        Public Function GetServiceType() As ServiceType
            Return Me.serviceType
        End Function

        ''' <summary>適用終了年月（yyyyMM）を取得します。</summary>
        Public Function GetEndMonth() As String
            ' Returned exactly as passed to the constructor, Nothing included, with no format
            ' check.
            Return Me.endMonth
        End Function

        ''' <summary>基準該当サービス費比率を設定できるサービス種類かを返します。</summary>
        Public Function CanSetBseServiceExpenseRate() As Boolean
            Return Me.baseServiceExpenseRate
        End Function

        ''' <summary>記載を省略できるサービス種類かを返します。</summary>
        Public Function CanAbbreviation() As Boolean
            Return Me.abbreviation
        End Function

        ''' <summary>外部サービスを利用できるサービス種類かを返します。</summary>
        Public Function CanUseExternalService() As Boolean
            ' The external-service flag and the summary pattern come from separate constructor
            ' arguments. Nothing ties this flag to a summary pattern of "2".
            Return Me.externalService
        End Function

        ''' <summary>福祉用具貸与のサービス種類かを返します。</summary>
        Public Function IsLendWelfareEquipment() As Boolean
            Return Me.lendWelfareEquipment
        End Function

        ''' <summary>市町村特別給付のサービス種類かを返します。</summary>
        Public Function IsMunicipalityBenefit() As Boolean
            ' municipalityBenefit is its own constructor argument, separate from serviceType.
            ' IsMunicipalityBenefit can therefore disagree with GetServiceType() =
            ' ServiceType.MUNICIPALITY.
            Return Me.municipalityBenefit
        End Function

        ''' <summary>総合事業の定率定額区分（1:定率、2:定額、空:なし）を取得します。</summary>
        Public Function GetSogoRateGakuType() As String
            Return Me.sogoRateGakuType
        End Function

        ''' <summary>集計パターン（1:通常、2:外部サービス利用型）を取得します。</summary>
        Public Function GetSummaryPattern() As String
            ' Returned as passed; the class does not limit the value to the codes named in the
            ' comments.
            Return Me.summaryPattern
        End Function

    End Class

End Namespace
