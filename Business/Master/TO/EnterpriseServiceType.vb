Namespace Master.TO

    ''' <summary>
    ''' 総合事業のサービスの種別（タブ）。
    ''' </summary>
    Public Enum EnterpriseServiceType
        ''' <summary>なし（総合事業以外のタブ）</summary>
        なし = 0
        ''' <summary>みなし（種類 A1、A5。分類 "1"）</summary>
        みなし = 1
        ''' <summary>独自（種類 A2、A6、AF。分類 "2"）</summary>
        独自 = 2
        ''' <summary>定率定額（種類 A3、A4、A7～AE。分類は空）</summary>
        定率定額 = 3
    End Enum

End Namespace
