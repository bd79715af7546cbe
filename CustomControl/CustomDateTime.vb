Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Util

''' <summary>
''' 和暦の年月を元号・年・月で入力するコントロール
''' </summary>
''' <remarks>和暦の文字列（例：令和06年04月）と西暦（yyyyMM）の変換は DateUtil で行う。</remarks>
Public Class CustomDateTime
    Inherits UserControl

    ''' <summary>
    ''' 表示書式（どの画面も年月の入力のため、すべて同じ値の別名）
    ''' </summary>
    Public Enum FormatType
        ''' <summary>
        ''' All names share the value 0, so a screen may set any of them with the same effect.
        ''' </summary>
        YearMonth = 0
        GG_Y_M = 0
        YYYYMMDD = 0
        年月 = 0
        Month = 0
    End Enum

    ''' <summary> 元号（先頭は空、続いて新しい順） </summary>
    Private ReadOnly cmbGengou As New ComboBox()

    ''' <summary> 年 </summary>
    Private ReadOnly txtYear As New TextBox()

    ''' <summary> 月 </summary>
    Private ReadOnly txtMonth As New TextBox()

    ''' <summary>
    ''' インスタンスを生成する
    ''' </summary>
    Public Sub New()
        ' DropDownList allows only listed entries. The blank entry at index 0 means "not entered",
        ' and JapaneseDate tests this with SelectedIndex < 1.
        cmbGengou.DropDownStyle = ComboBoxStyle.DropDownList
        cmbGengou.Items.Add(String.Empty)
        ' The era names follow the blank entry in the order DateUtil returns them.
        cmbGengou.Items.AddRange(DateUtil.GetEraNames())
        ' The layout uses fixed pixel positions: era 0–64, "年" label at 111, month box at 130 and
        ' "月" label at 161.
        cmbGengou.SetBounds(0, 0, 64, 21)
        txtYear.SetBounds(66, 0, 44, 21)
        ' MaxLength limits typed input to 4 digits for the year and 2 for the month.
        ' Digit_KeyPress filters the characters.
        txtYear.MaxLength = 4
        txtMonth.SetBounds(130, 0, 30, 21)
        txtMonth.MaxLength = 2
        Dim lblYear As New Label() With {.Text = "年", .AutoSize = True, .Location = New Point(111, 3)}
        Dim lblMonth As New Label() With {.Text = "月", .AutoSize = True, .Location = New Point(161, 3)}
        AddHandler txtYear.KeyPress, AddressOf Digit_KeyPress
        AddHandler txtMonth.KeyPress, AddressOf Digit_KeyPress
        Controls.AddRange(New Control() {cmbGengou, txtYear, lblYear, txtMonth, lblMonth})
    End Sub

    ''' <summary> 元号のコンボボックス </summary>
    Public ReadOnly Property Gengou As ComboBox
        Get
            ' The inner combo box is exposed so a screen can read or handle the era selection
            ' directly.
            Return cmbGengou
        End Get
    End Property

    ''' <summary> 暦の種類 </summary>
    Public Property CalendarType As JapaneseCalendarInfo.JapaneseCalendarGetType

    ''' <summary> 表示書式 </summary>
    Public Property Format As FormatType

    ''' <summary> 初期日付（yyyyMMdd） </summary>
    Public Property InitialDate As String

    ''' <summary>
    ''' 元号・年・月の背景色
    ''' </summary>
    Public Property ComboColor As Color
        Get
            ' The getter reports only the combo box's color. The setter colors all three inputs,
            ' so a pink error mark covers the whole date.
            Return cmbGengou.BackColor
        End Get
        Set(ByVal value As Color)
            cmbGengou.BackColor = value
            txtYear.BackColor = value
            txtMonth.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' 和暦の年月（例：令和06年04月。未入力・不正なときは空文字列）
    ''' </summary>
    Public ReadOnly Property JapaneseDate As String
        Get
            Dim year, month As Integer
            ' A year or month that is missing, not a number, or 0 makes the whole date "not
            ' entered".
            If cmbGengou.SelectedIndex < 1 OrElse Not Integer.TryParse(txtYear.Text, year) OrElse Not Integer.TryParse(txtMonth.Text, month) _
                OrElse year < 1 OrElse month < 1 Then
                Return String.Empty
            End If
            ' The year and month are zero-padded. For example, era 令和, year "6" and month "4" give
            ' 令和06年04月.
            Dim text As String = CStr(cmbGengou.SelectedItem) & year.ToString("00") & "年" & month.ToString("00") & "月"
            ' 13 月以上は、期限なしを表す最大の年月（DateUtil.GetMaxDominicalMonth）のときだけ
            If month > 12 AndAlso DateUtil.ToDominicalMonth(text) <> DateUtil.GetMaxDominicalMonth() Then Return String.Empty
            Return text
        End Get
    End Property

    ''' <summary>
    ''' 西暦の年月（yyyyMM）。未入力のときは String.Empty そのもの（Is String.Empty で判定される）
    ''' </summary>
    Public Property DominicalDate As String
        Get
            ' The empty case returns the String.Empty instance itself rather than the converter's
            ' own empty string, so callers that test with Is String.Empty see a match.
            Dim month As String = DateUtil.ToDominicalMonth(JapaneseDate)
            If month.Length = 0 Then Return String.Empty
            Return month
        End Get
        Set(ByVal value As String)
            ' The Japanese form is split into era (non-digits), year and month. For example,
            ' 令和06年04月 gives 令和, 06 and 04.
            Dim m As Match = Regex.Match(DateUtil.ToJapaneseMonth(value), "^(\D+)(\d+)年(\d+)月$")
            If m.Success Then
                cmbGengou.SelectedItem = m.Groups(1).Value
                txtYear.Text = m.Groups(2).Value
                txtMonth.Text = m.Groups(3).Value
            Else
                ' Text that cannot be parsed clears the control: the blank era, with empty year
                ' and month.
                cmbGengou.SelectedIndex = 0
                txtYear.Text = String.Empty
                txtMonth.Text = String.Empty
            End If
        End Set
    End Property

    ''' <summary>
    ''' 入力された年月の初日（未入力のときは Date.MinValue、期限なしのときは Date.MaxValue の日付）
    ''' </summary>
    Public ReadOnly Property DateValue As Date
        Get
            ' An empty month gives Date.MinValue, so comparisons treat "not entered" as earlier
            ' than any date.
            Dim month As String = DominicalDate
            If month.Length = 0 Then Return Date.MinValue
            ' The "no end" month maps to the last day representable, not to a real first-of-month.
            If month = DateUtil.GetMaxDominicalMonth() Then Return Date.MaxValue.Date
            ' The date is the first day of the month. For example, 202404 becomes "20240401".
            Return DateUtil.ToDate(month & "01")
        End Get
    End Property

    ''' <summary>
    ''' Focus is passed on to the era combo box, so entering the control always starts at the era.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        cmbGengou.Focus()
    End Sub

    ''' <summary>
    ''' 年・月には数字だけを入力させる
    ''' </summary>
    Private Sub Digit_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Only 0–9 and control keys such as Backspace get through. This filter acts on key presses
        ' only, not on pasted text.
        e.Handled = Not Char.IsControl(e.KeyChar) AndAlso (e.KeyChar < "0"c OrElse e.KeyChar > "9"c)
    End Sub

End Class
