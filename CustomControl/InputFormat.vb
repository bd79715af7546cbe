''' <summary>
''' 入力書式（Format）で、1文字ずつ入力できるかを判定するモジュール
''' </summary>
''' <remarks>
''' 書式の文字：9 = 半角数字、A = 半角英大文字、H = 半角文字、Ｚ = 全角文字。
''' ^ より後ろの文字は入力できない（例：A9^IOQ は I, O, Q を除く英大文字と数字）。空の書式は何でも入力できる。
''' </remarks>
Friend Module InputFormat

    ''' <summary>
    ''' 文字を入力できるかを判定する
    ''' </summary>
    ''' <param name="ch">入力された文字</param>
    ''' <param name="format">入力書式</param>
    ''' <param name="allowSpace">空白（半角・全角）を入力できるか</param>
    Friend Function IsAllowed(ByVal ch As Char, ByVal format As String, ByVal allowSpace As Boolean) As Boolean
        ' Spaces are decided here first, so no format letter or ^ exclusion can admit or reject
        ' them.
        If ch = " "c OrElse ch = "　"c Then Return allowSpace
        ' A null or empty format admits every non-space character.
        If String.IsNullOrEmpty(format) Then Return True
        Dim excluded As Integer = format.IndexOf("^"c)
        If excluded >= 0 Then
            ' An exclusion after ^ wins over the allowed classes. For example, with "A9^IOQ", 'I'
            ' is rejected and 'J' is accepted.
            If format.IndexOf(ch, excluded + 1) >= 0 Then Return False
            format = format.Substring(0, excluded)
        End If
        ' A character passes if any one class in the format admits it. "Ｚ" admits everything that
        ' IsHalfWidth rejects.
        Return (format.Contains("9") AndAlso ch >= "0"c AndAlso ch <= "9"c) _
            OrElse (format.Contains("A") AndAlso ch >= "A"c AndAlso ch <= "Z"c) _
            OrElse (format.Contains("H") AndAlso IsHalfWidth(ch)) _
            OrElse (format.Contains("Ｚ") AndAlso Not IsHalfWidth(ch))
    End Function

    ''' <summary>
    ''' 半角文字（ASCII、半角カナ）かを判定する
    ''' </summary>
    Friend Function IsHalfWidth(ByVal ch As Char) As Boolean
        ' Half-width means the ASCII range up to '~' plus the half-width katakana block
        ' U+FF61–U+FF9F.
        Return ch <= "~"c OrElse (ch >= ChrW(&HFF61) AndAlso ch <= ChrW(&HFF9F))
    End Function

    ''' <summary>
    ''' 半角の英数字・記号・空白を全角にする（それ以外はそのまま）
    ''' </summary>
    Friend Function ToWide(ByVal ch As Char) As Char
        If ch = " "c Then Return "　"c
        ' '!' to '~' shift by 0xFEE0 into the full-width forms. For example, 'A' (0x41) becomes
        ' 'Ａ' (0xFF21).
        If ch > " "c AndAlso ch <= "~"c Then Return ChrW(AscW(ch) + &HFEE0)
        Return ch
    End Function

End Module
