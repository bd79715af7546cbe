Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' 西暦（yyyyMM / yyyyMMdd）と和暦表示（例：令和06年04月）の変換を行うクラス
''' </summary>
Public NotInheritable Class DateUtil

    ''' <summary> 元号名と開始年月日（新しい順） </summary>
    Private Shared ReadOnly eras As String(,) = {{"令和", "20190501"}, {"平成", "19890108"}, {"昭和", "19261225"}, {"大正", "19120730"}, {"明治", "18680125"}}

    ''' <summary> 最大の年月（期限なし） </summary>
    Private Const MaxDominicalMonth As String = "999999"

    ''' <summary> 最大の年月日（期限なし） </summary>
    Private Const MaxDominicalDate As String = "99999999"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' 西暦の年月（日）を和暦の年月にする
    ''' </summary>
    ''' <param name="dominical">yyyyMM または yyyyMMdd</param>
    ''' <returns>例：令和06年04月（空のときは空文字列）</returns>
    Public Shared Function ToJapaneseMonth(ByVal dominical As String) As String
        ' Needs at least six characters; the day is taken only from eight or more, otherwise the
        ' 1st is assumed for the era lookup.
        If String.IsNullOrEmpty(dominical) Then Return String.Empty
        Dim ymd As String = dominical.Substring(0, 6) & If(dominical.Length >= 8, dominical.Substring(6, 2), "01")
        For i As Integer = 0 To eras.GetLength(0) - 1
            ' Eras run newest first, so the first start date not after ymd wins; ordinal
            ' comparison suits these fixed-width digits. A date before the oldest start takes the
            ' last era.
            If String.CompareOrdinal(ymd, eras(i, 1)) >= 0 OrElse i = eras.GetLength(0) - 1 Then
                ' Era years count from 1: 20240401 gives 2024 - 2019 + 1 = 6, so 令和06年04月, while
                ' 20190430 falls before 20190501 and gives 平成31年04月.
                Dim year As Integer = CInt(ymd.Substring(0, 4)) - CInt(eras(i, 1).Substring(0, 4)) + 1
                Return eras(i, 0) & year.ToString("00") & "年" & ymd.Substring(4, 2) & "月"
            End If
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' 和暦の年月（または西暦の yyyyMM / yyyyMMdd）を西暦の年月日にする
    ''' </summary>
    ''' <param name="japanese">例：令和06年04月</param>
    ''' <param name="isStart">True：月の初日、False：月の末日</param>
    ''' <returns>yyyyMMdd（空のときは空文字列）</returns>
    Public Shared Function ToDominicalDate(ByVal japanese As String, ByVal isStart As Boolean) As String
        Dim month As String = ToDominicalMonth(japanese)
        ' Checked first, which also guarantees japanese is not Nothing when its Length is read.
        If month.Length = 0 Then Return String.Empty
        ' Numeric yyyyMMdd input keeps its own day rather than the month's first or last.
        If japanese.Length = 8 AndAlso IsNumeric(japanese) Then Return japanese
        ' Must come before the day count, since DaysInMonth(9999, 99) would throw.
        If month = MaxDominicalMonth Then Return MaxDominicalDate
        If isStart Then Return month & "01"
        ' Month end from the calendar: 202402 gives 20240229.
        Return month & DateTime.DaysInMonth(CInt(month.Substring(0, 4)), CInt(month.Substring(4, 2))).ToString("00")
    End Function

    ''' <summary>
    ''' 和暦の年月（または西暦の yyyyMM / yyyyMMdd）を西暦の年月にする
    ''' </summary>
    ''' <param name="japanese">例：令和06年04月</param>
    ''' <returns>yyyyMM（空のときは空文字列）</returns>
    Public Shared Function ToDominicalMonth(ByVal japanese As String) As String
        If String.IsNullOrEmpty(japanese) Then Return String.Empty
        ' Digits may be unpadded, as in 令和6年4月, and any text after 月 is ignored.
        Dim m As Match = Regex.Match(japanese.Trim(), "^(\D+)\s*(\d+)年\s*(\d+)月")
        If Not m.Success Then
            ' Gregorian fallback: the first six digits, so 20240415 becomes 202404.
            If japanese.Length >= 6 AndAlso IsNumeric(japanese) Then Return japanese.Substring(0, 6)
            Return String.Empty
        End If
        For i As Integer = 0 To eras.GetLength(0) - 1
            If eras(i, 0) = m.Groups(1).Value Then
                ' Start year plus era year minus 1: 令和06年04月 gives 2019 + 6 - 1 = 2024, so 202404;
                ' an unknown era yields the empty string below.
                Return (CInt(eras(i, 1).Substring(0, 4)) + CInt(m.Groups(2).Value) - 1).ToString("0000") & CInt(m.Groups(3).Value).ToString("00")
            End If
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' 西暦の年月（日）を yyyyMMddHHmmss の数値にする（年月だけのときは月の初日）
    ''' </summary>
    Public Shared Function ToNumberDate(ByVal dominical As String) As Long
        Return ToNumberDate(dominical, True)
    End Function

    ''' <summary>
    ''' 西暦の年月（日）を yyyyMMddHHmmss の数値にする
    ''' </summary>
    ''' <param name="dominical">yyyyMM または yyyyMMdd</param>
    ''' <param name="isStart">年月だけのとき、True：月の初日、False：月の末日</param>
    Public Shared Function ToNumberDate(ByVal dominical As String, ByVal isStart As Boolean) As Long
        If String.IsNullOrEmpty(dominical) Then Return 0
        Return CLng(ToDominicalDate(dominical, isStart)) * 1000000L
    End Function

    ''' <summary>
    ''' 西暦の年月日を日付にする
    ''' </summary>
    ''' <param name="dominical">yyyyMMdd</param>
    Public Shared Function ToDate(ByVal dominical As String) As Date
        ' Invariant culture keeps the Gregorian calendar; anything not a valid yyyyMMdd, 99999999
        ' included, throws FormatException.
        Return DateTime.ParseExact(dominical, "yyyyMMdd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' 最大の年月を返す
    ''' </summary>
    ''' <returns>yyyyMM</returns>
    Public Shared Function GetMaxDominicalMonth() As String
        Return MaxDominicalMonth
    End Function

    ''' <summary>
    ''' 元号名を新しい順に返す
    ''' </summary>
    Public Shared Function GetEraNames() As String()
        ' A new array per call keeps the shared era table unchanged.
        Dim names(eras.GetLength(0) - 1) As String
        For i As Integer = 0 To names.Length - 1
            names(i) = eras(i, 0)
        Next
        Return names
    End Function

    ''' <summary>
    ''' 前月を返す
    ''' </summary>
    ''' <param name="dominicalMonth">yyyyMM</param>
    ''' <returns>yyyyMM</returns>
    Public Shared Function GetPreMonth(ByVal dominicalMonth As String) As String
        ' DateTime rolls the year back: 202401 gives 202312. A month that is not real, such as
        ' 999999, throws.
        Return New DateTime(CInt(dominicalMonth.Substring(0, 4)), CInt(dominicalMonth.Substring(4, 2)), 1).AddMonths(-1).ToString("yyyyMM")
    End Function

End Class
