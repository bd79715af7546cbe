Namespace Master.TO

    ''' <summary>
    ''' サービス提供種別（サービス種類マスタの DB_SVS_KBN の値）。
    ''' </summary>
    Public Enum ServiceType
        ''' <summary>なし（総合事業のタブ）</summary>
        NULL = 0
        ''' <summary>介護</summary>
        CARE = 1
        ''' <summary>介護予防</summary>
        PRESERVATION = 2
        ''' <summary>地域密着型</summary>
        COMMUNITY = 3
        ''' <summary>市町村特別給付</summary>
        MUNICIPALITY = 4
        ''' <summary>総合事業</summary>
        SogoJigyoService = 5
    End Enum

End Namespace
