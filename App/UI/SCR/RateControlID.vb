Namespace UI.SCR

    ''' <summary>
    ''' 割合入力コントロールの表示区分（SetRateControl の kbnPar に渡す値）
    ''' </summary>
    Public Enum RateControlID
        ''' <summary>加算割合</summary>
        MD = 0
        ''' <summary>加算割合（2項目）</summary>
        Syogu = 1
        ''' <summary>加算割合（処遇改善）</summary>
        Shogu = 2
        ''' <summary>減算割合</summary>
        Sybsgsn = 3
    End Enum

End Namespace
