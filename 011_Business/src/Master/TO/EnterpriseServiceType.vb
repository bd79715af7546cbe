Namespace Master.TO

    ''' <summary>
    ''' 総合事業のサービスの種別（タブ）。
    ''' 同じ値の別名は、画面のファイルごとに付けられた同じ種別の名前です。
    ''' </summary>
    Public Enum EnterpriseServiceType
        ''' <summary>なし（総合事業以外のタブ）</summary>
        なし = 0
        ''' <summary>みなし（種類 A1、A5。分類 "1"）</summary>
        みなし = 1
        c_GunimasterService = 1
        Teikyo = 1
        MINASIDOKODI = 1
        ''' <summary>独自（種類 A2、A6、AF。分類 "2"）</summary>
        独自 = 2
        SogoJigyoShiencyouServiceTab = 2
        c_sougouService = 2
        kihon = 2
        ENTERPRISE = 2
        Jigyosya = 2
        FU_SIHE = 2
        Comprehensive_support_business = 2
        ''' <summary>定率定額（種類 A3、A4、A7～AE。分類は空）</summary>
        定率定額 = 3
        SogoJigyoGensenwaribikiTab = 3
        c_OptionService = 3
        nyusyo = 3
        EXTRA = 3
        Zyugou = 3
        HUMEI = 3
        Preventive_enterprise_service = 3
    End Enum

End Namespace
