Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports CustomControl
Imports Util

''' <summary>
''' 画面の入力値を検証するモジュール
''' </summary>
''' <remarks>
''' 検証に失敗すると、対象の項目をピンクにして InvalidDataException（メッセージコード、パラメータ、項目）をスローする。
''' 年月は西暦の yyyyMM、期間の比較は開始を月の初日、終了を月の末日とした yyyyMMdd で行う。
''' </remarks>
Public Module UIDataValidator

    ''' <summary> {0}以降の年月でない </summary>
    Private Const StartRangeCode As String = "WKB001"

    ''' <summary> 終了年月が{0}以降でない </summary>
    Private Const EndLowerRangeCode As String = "WKB002"

    ''' <summary> 必須項目が未入力 </summary>
    Private Const RequireCode As String = "WKB003"

    ''' <summary> 桁数が違う </summary>
    Private Const DigitNumberCode As String = "WKB004"

    ''' <summary> {0}が{1}より前 </summary>
    Private Const DateRangeCode As String = "WKB005"

    ''' <summary> 終了年月が{0}より後 </summary>
    Private Const EndUpperRangeCode As String = "WKB006"

    ''' <summary> 既存の期間と重複 </summary>
    Private Const OverlappingCode As String = "WKB007"

    ''' <summary> 使えない文字（Shift_JIS にない文字）を含む </summary>
    Private Const UnicodeCode As String = "WKB008"

#Region " 必須・書式 "

    ''' <summary>
    ''' 必須入力を検証する（数値は 0、コンボボックスは空の項目、日付は未入力・不正な年月を未入力とする）
    ''' </summary>
    Public Sub CheckRequire(ByVal target As Control)
        ' What counts as "entered" depends on the control type.
        Dim entered As Boolean
        If TypeOf target Is CustomDateTime Then
            ' An era left blank, an unparsable year or month, or a month above 12 that is not the
            ' "no end" month all give an empty string and fail.
            entered = DirectCast(target, CustomDateTime).DominicalDate.Length > 0
        ElseIf TypeOf target Is CustomNumber Then
            ' A value of 0 counts as missing, so a typed 0 fails as well as an empty or
            ' non-numeric box.
            entered = DirectCast(target, CustomNumber).Value <> 0
        Else
            ' Trim makes blank-only text count as missing.
            entered = target.Text.Trim().Length > 0
        End If
        If Not entered Then Throw Invalid(RequireCode, Nothing, target)
    End Sub

    ''' <summary>
    ''' 先頭が空の項目（選択なし）であるコンボボックスの必須入力を検証する
    ''' </summary>
    Public Sub CheckFirstSpeceRequire(ByVal target As CustomComboBox)
        ' Both -1 (nothing selected) and 0 (the blank first item) fail.
        If target.SelectedIndex < 1 Then Throw Invalid(RequireCode, Nothing, target)
    End Sub

    ''' <summary>
    ''' 桁数（文字数）を検証する
    ''' </summary>
    ''' <param name="digit">桁数</param>
    Public Sub CheckDigitNumber(ByVal target As CustomTextBox, ByVal digit As Integer)
        ' Length counts UTF-16 characters. For example, digit 10 with 9 characters throws WKB004
        ' with parameter "10".
        If target.Text.Length <> digit Then Throw Invalid(DigitNumberCode, New String() {digit.ToString()}, target)
    End Sub

    ''' <summary>
    ''' Shift_JIS で表せない文字（サロゲートペアを含む）があるときに警告を表示し、項目をピンクにする（項目を離れるときに呼ぶ）
    ''' </summary>
    ''' <param name="sender">テキストボックス</param>
    Public Sub CheckUnicodeCharacterInclude2(ByVal sender As Object)
        Dim target As Control = DirectCast(sender, Control)
        ' This is the Shift_JIS code page. A character is flagged if encoding and decoding does
        ' not give it back unchanged.
        Dim sjis As Encoding = Encoding.GetEncoding(932)
        ' Surrogate halves are flagged directly, so characters outside the basic plane are always
        ' reported.
        If target.Text.Any(Function(ch) Char.IsSurrogate(ch) OrElse sjis.GetString(sjis.GetBytes(ch.ToString())) <> ch.ToString()) Then
            target.BackColor = Color.Pink
            ' This only warns and colors the box. It does not throw, so the value stays in place.
            MessageBoxViewer.ShowDialog(UnicodeCode)
        End If
    End Sub

    ''' <summary>
    ''' いずれかのチェックボックスがチェックされているかを返す
    ''' </summary>
    Public Function isChecked(ByVal ParamArray boxes As CheckBox()) As Boolean
        ' With no check boxes passed, the result is False.
        Return boxes.Any(Function(box) box.Checked)
    End Function

#End Region

#Region " 数値 "

    ''' <summary>
    ''' 数値が最小値から最大値の範囲にあるかを検証する
    ''' </summary>
    ''' <param name="code">範囲外のときのメッセージコード</param>
    Public Sub CheckRange(ByVal target As CustomNumber, ByVal min As Integer, ByVal max As Integer, ByVal code As String)
        ' Both bounds are inclusive. An empty box reads as 0, so it passes whenever min ≤ 0 ≤ max.
        If target.Value < min OrElse target.Value > max Then Throw Invalid(code, Nothing, target)
    End Sub

    ''' <summary>
    ''' 上限（0 は上限なし）が値以上かを検証する
    ''' </summary>
    ''' <param name="limit">上限の項目（例：限度単位数）</param>
    ''' <param name="target">値の項目（例：単位数）</param>
    ''' <param name="code">上限が値より小さいときのメッセージコード</param>
    Public Sub CheckGreaterThan(ByVal limit As CustomNumber, ByVal target As CustomNumber, ByVal code As String)
        ' For example, a limit of 100 with a target of 120 throws and highlights the limit. A
        ' limit of 0 is never compared.
        If limit.Value <> 0 AndAlso limit.Value < target.Value Then Throw Invalid(code, Nothing, limit)
    End Sub

#End Region

#Region " 年月の範囲 "

    ''' <summary>
    ''' 年月が下限以降かを検証する
    ''' </summary>
    ''' <param name="minDate">下限（yyyyMMdd）</param>
    Public Sub CheckStartRange(ByVal target As CustomDateTime, ByVal minDate As String)
        ' Only the first six characters of minDate (yyyyMM) are used.
        CheckLowerMonth(target, minDate, StartRangeCode)
    End Sub

    ''' <summary>
    ''' 開始年月が平成24年4月以降かを検証する
    ''' </summary>
    Public Sub ChackDayOfMinYearsFormer24(ByVal target As CustomDateTime)
        ' 20120401 becomes 201204, so 201203 fails.
        CheckStartRange(target, "20120401")
    End Sub

    ''' <summary>
    ''' 開始年月が平成30年4月以降かを検証する
    ''' </summary>
    Public Sub ChackDayOfMinYearsFormer3004(ByVal target As CustomDateTime)
        ' This uses the same check with a fixed lower bound of 201804.
        CheckStartRange(target, "20180401")
    End Sub

    ''' <summary>
    ''' 開始年月が平成27年4月以降かを検証する
    ''' </summary>
    Public Sub ChackSODayOfMinYearsFormer(ByVal target As CustomDateTime)
        ' This uses the same check with a fixed lower bound of 201504.
        CheckStartRange(target, "20150401")
    End Sub

    ''' <summary>
    ''' 開始年月が平成28年4月以降かを検証する
    ''' </summary>
    Public Sub CheckStartRange20160401(ByVal target As CustomDateTime)
        ' This uses the same check with a fixed lower bound of 201604.
        CheckStartRange(target, "20160401")
    End Sub

    ''' <summary>
    ''' 終了年月が下限以降かを検証する
    ''' </summary>
    ''' <param name="minMonth">下限（yyyyMM）</param>
    Public Sub CheckEndRange201504(ByVal target As CustomDateTime, ByVal minMonth As String)
        ' When minMonth is exactly six characters, Substring(0, 6) takes the whole value.
        CheckLowerMonth(target, minMonth, EndLowerRangeCode)
    End Sub

    ''' <summary>
    ''' 終了年月が下限以降かを検証する
    ''' </summary>
    ''' <param name="minDate">下限（yyyyMMdd）</param>
    Public Sub CheckEndRange3(ByVal target As CustomDateTime, ByVal minDate As String)
        ' This shares the lower-bound logic but reports it with the end-date message code.
        CheckLowerMonth(target, minDate, EndLowerRangeCode)
    End Sub

    ''' <summary>
    ''' 終了年月が上限以前かを検証する
    ''' </summary>
    ''' <param name="maxDate">上限（yyyyMMdd）</param>
    Public Sub CheckEndRange(ByVal target As CustomDateTime, ByVal maxDate As String)
        ' For example, maxDate 20240331 gives 202403, so 202404 throws. An empty end date sorts
        ' before any month and passes.
        If String.CompareOrdinal(target.DominicalDate, maxDate.Substring(0, 6)) > 0 Then
            Throw Invalid(EndUpperRangeCode, New String() {DateUtil.ToJapaneseMonth(maxDate)}, target)
        End If
    End Sub

    ''' <summary>
    ''' 終了年月が開始年月以降かを検証する
    ''' </summary>
    ''' <param name="names">メッセージに入る項目名（終了、開始の順）</param>
    Public Sub CheckRange(ByVal startDate As CustomDateTime, ByVal endDate As CustomDateTime, ByVal ParamArray names As String())
        ' Ordinal comparison works because both sides are yyyyMM of equal length. A filled start
        ' with an empty end compares greater and throws.
        If String.CompareOrdinal(startDate.DominicalDate, endDate.DominicalDate) > 0 Then Throw Invalid(DateRangeCode, names, endDate)
    End Sub

    ''' <summary>
    ''' 年月が下限（yyyyMM または yyyyMMdd の年月）以降かを検証する
    ''' </summary>
    Private Sub CheckLowerMonth(ByVal target As CustomDateTime, ByVal min As String, ByVal code As String)
        ' An empty month sorts before any bound, so an unentered date fails this check.
        If String.CompareOrdinal(target.DominicalDate, min.Substring(0, 6)) < 0 Then
            ' The parameter is the bound shown as a Japanese era month.
            Throw Invalid(code, New String() {DateUtil.ToJapaneseMonth(min)}, target)
        End If
    End Sub

#End Region

#Region " 既存の期間との比較 "

    ''' <summary>
    ''' 新規・複写の期間が、同じサービスの既存の期間に登録できるかを検証する
    ''' （既存の開始以前に始まり、既存の開始以降まで続く期間は登録できない。既存より後に始まる期間は、既存を打ち切って登録できる）
    ''' </summary>
    ''' <param name="rowStart">既存の開始（yyyyMMdd）</param>
    ''' <param name="rowEnd">既存の終了（yyyyMMdd）</param>
    Public Sub CheckCopyServiceDate(ByVal startDate As CustomDateTime, ByVal endDate As CustomDateTime, ByVal rowStart As String, ByVal rowEnd As String)
        ' For example, with an existing start of 20150401, a new period 201503–201504 (20150301 to
        ' 20150430) throws. A new period starting at 201505 passes.
        If String.CompareOrdinal(GetStart(startDate), rowStart) <= 0 AndAlso String.CompareOrdinal(GetEnd(endDate), rowStart) >= 0 Then
            Throw Overlapping(OverlappingCode, startDate, endDate)
        End If
    End Sub

    ''' <summary>
    ''' 期間が既存の期間と重ならないかを検証する
    ''' </summary>
    ''' <param name="rowStart">既存の開始（yyyyMMdd）</param>
    ''' <param name="rowEnd">既存の終了（yyyyMMdd）</param>
    ''' <param name="code">重なるときのメッセージコード</param>
    Public Sub CheckOverlapping(ByVal startDate As CustomDateTime, ByVal endDate As CustomDateTime, ByVal rowStart As String, ByVal rowEnd As String, Optional ByVal code As String = OverlappingCode)
        ' Both ends are inclusive. The check throws when the new period starts on or before the
        ' existing end and ends on or after the existing start.
        If String.CompareOrdinal(GetStart(startDate), rowEnd) <= 0 AndAlso String.CompareOrdinal(GetEnd(endDate), rowStart) >= 0 Then
            Throw Overlapping(code, startDate, endDate)
        End If
    End Sub

    ''' <summary>
    ''' 新規・複写の期間が既存の期間の途中から始まる（既存をその前月で打ち切る）かを返す
    ''' </summary>
    ''' <param name="rowStart">既存の開始（yyyyMMdd）</param>
    ''' <param name="rowEnd">既存の終了（yyyyMMdd）</param>
    Public Function CheckServiceDateToMsg(ByVal startDate As CustomDateTime, ByVal endDate As CustomDateTime, ByVal rowStart As String, ByVal rowEnd As String) As Boolean
        Dim start As String = GetStart(startDate)
        ' True only when the new start is strictly after the existing start and no later than the
        ' existing end.
        Return String.CompareOrdinal(rowStart, start) < 0 AndAlso String.CompareOrdinal(start, rowEnd) <= 0
    End Function

    ''' <summary> 画面の開始（月の初日、yyyyMMdd） </summary>
    Private Function GetStart(ByVal startDate As CustomDateTime) As String
        ' True asks for the first day of the month as yyyyMMdd.
        Return DateUtil.ToDominicalDate(startDate.JapaneseDate, True)
    End Function

    ''' <summary> 画面の終了（月の末日、yyyyMMdd） </summary>
    Private Function GetEnd(ByVal endDate As CustomDateTime) As String
        ' False asks for the last day of the month, so an end month covers its whole month.
        Return DateUtil.ToDominicalDate(endDate.JapaneseDate, False)
    End Function

    ''' <summary>
    ''' 期間の重複の例外を作る（開始・終了の両方をピンクにし、開始を対象にする）
    ''' </summary>
    Private Function Overlapping(ByVal code As String, ByVal startDate As CustomDateTime, ByVal endDate As CustomDateTime) As InvalidDataException
        ' The end date is colored here, and Invalid colors the start date, so both show as wrong.
        endDate.ComboColor = Color.Pink
        Return Invalid(code, Nothing, startDate)
    End Function

#End Region

    ''' <summary>
    ''' 項目をピンクにして、検証の例外を作る
    ''' </summary>
    Private Function Invalid(ByVal code As String, ByVal params As String(), ByVal target As Control) As InvalidDataException
        ' A CustomDateTime is colored through ComboColor, which covers the era box and both number
        ' boxes.
        If TypeOf target Is CustomDateTime Then
            DirectCast(target, CustomDateTime).ComboColor = Color.Pink
        Else
            target.BackColor = Color.Pink
        End If
        ' The exception is returned, not thrown. Each caller uses Throw, and the target control is
        ' kept so the screen can reach it.
        Return New InvalidDataException(code, params, target)
    End Function

End Module
