Imports System.Drawing
Imports System.Windows.Forms
Imports CustomControl
Imports UI
Imports Xunit

' WinForms のコントロールはスレッドをまたいで作れないため、テストを並列に実行しない
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A failing check throws InvalidDataException carrying a message code, its parameters and the
''' offending control. A passing check simply returns.
''' </summary>
Public Class UIDataValidatorTest

    ''' <summary>
    ''' An empty string gives an empty date box.
    ''' </summary>
    Private Shared Function Month(ByVal dominical As String) As CustomDateTime
        Return New CustomDateTime() With {.DominicalDate = dominical}
    End Function

    ''' <summary>
    ''' Assert.Throws requires exactly InvalidDataException. Returning it lets callers inspect the
    ''' code, params and control.
    ''' </summary>
    Private Shared Function Fails(ByVal check As Action) As InvalidDataException
        Return Assert.Throws(Of InvalidDataException)(check)
    End Function

    <Fact>
    Public Sub RequiredFieldsLeftEmptyAreMarkedAndReported()
        ' An empty date fails with WKB003, reports that same box, and turns its combo pink.
        Dim emptyDate As CustomDateTime = Month(String.Empty)
        Dim ex As InvalidDataException = Fails(Sub() CheckRequire(emptyDate))
        Assert.Equal("WKB003", ex.GetCode())
        Assert.Same(emptyDate, ex.GetControl())
        Assert.Equal(Color.Pink, emptyDate.ComboColor)
        ' A CustomNumber holding "0" counts as not entered, while "-5" passes at 74. A text box
        ' holding only spaces also fails.
        Dim units As New CustomNumber() With {.Text = "0"}
        Assert.Equal("WKB003", Fails(Sub() CheckRequire(units)).GetCode())
        Assert.Equal(Color.Pink, units.BackColor)
        Assert.Equal("WKB003", Fails(Sub() CheckRequire(New CustomTextBox() With {.Text = "  "})).GetCode())
        Dim condition As New CustomComboBox()
        condition.Items.AddRange(New Object() {String.Empty, "個別事情"})
        ' Index 0 selects the blank first item, which CheckFirstSpeceRequire rejects.
        condition.SelectedIndex = 0
        Assert.Equal("WKB003", Fails(Sub() CheckFirstSpeceRequire(condition)).GetCode())
        CheckRequire(Month("202404"))
        CheckRequire(New CustomNumber() With {.Text = "-5"})
    End Sub

    <Fact>
    Public Sub DigitNumberCountsCharacters()
        ' Length is counted in characters, so "123" fails for 4 with "4" as the only param, while
        ' "C201" passes although it is not all digits.
        Dim ex As InvalidDataException = Fails(Sub() CheckDigitNumber(New CustomTextBox() With {.Text = "123"}, 4))
        Assert.Equal("WKB004", ex.GetCode())
        Assert.Equal(New String() {"4"}, ex.GetParams())
        CheckDigitNumber(New CustomTextBox() With {.Text = "C201"}, 4)
    End Sub

    <Fact>
    Public Sub MonthBounds()
        ' The bound "20051001" is compared by month: "200509" fails and "200510" passes. The param
        ' is the bound written as a Japanese-era year and month.
        Dim ex As InvalidDataException = Fails(Sub() CheckStartRange(Month("200509"), "20051001"))
        Assert.Equal("WKB001", ex.GetCode())
        Assert.Equal(New String() {"平成17年10月"}, ex.GetParams())
        CheckStartRange(Month("200510"), "20051001")
        Assert.Equal("WKB001", Fails(Sub() ChackDayOfMinYearsFormer3004(Month("201803"))).GetCode())
        ' CheckEndRange201504 takes a yyyyMM bound, and an equal month passes. CheckEndRange at 94
        ' takes a yyyyMMdd bound: "201804" fails against "20180331" while "201803" passes.
        Assert.Equal("WKB002", Fails(Sub() CheckEndRange201504(Month("201503"), "201504")).GetCode())
        CheckEndRange201504(Month("201504"), "201504")
        Assert.Equal("WKB006", Fails(Sub() CheckEndRange(Month("201804"), "20180331")).GetCode())
        CheckEndRange(Month("201803"), "20180331")
    End Sub

    <Fact>
    Public Sub EndBeforeStartNamesBothFields()
        Dim finish As CustomDateTime = Month("202403")
        ' Params come back in the order given, and the end control is the one reported. Equal
        ' months pass at 105.
        Dim ex As InvalidDataException = Fails(Sub() CheckRange(Month("202404"), finish, "終了年月", "開始年月"))
        Assert.Equal("WKB005", ex.GetCode())
        Assert.Equal(New String() {"終了年月", "開始年月"}, ex.GetParams())
        Assert.Same(finish, ex.GetControl())
        CheckRange(Month("202404"), Month("202404"), "終了年月", "開始年月")
    End Sub

    <Fact>
    Public Sub NumberRangeAndLimitUseTheCallersCode()
        ' Below the lower bound, 89 fails with the caller's code, while 100 at the upper bound
        ' passes.
        Assert.Equal("WKW027", Fails(Sub() CheckRange(New CustomNumber() With {.Text = "89"}, 90, 100, "WKW027")).GetCode())
        CheckRange(New CustomNumber() With {.Text = "100"}, 90, 100, "WKW027")
        Dim limit As New CustomNumber() With {.Text = "100"}
        ' A limit of 100 against 200 fails and reports the limit control, while a limit of 0
        ' passes.
        Assert.Same(limit, Fails(Sub() CheckGreaterThan(limit, New CustomNumber() With {.Text = "200"}, "WKN005")).GetControl())
        CheckGreaterThan(New CustomNumber() With {.Text = "0"}, New CustomNumber() With {.Text = "200"}, "WKN005")
    End Sub

    <Fact>
    Public Sub PeriodsAgainstExistingRows()
        ' 既存：平成27年04月～（無期限）
        Dim rowStart As String = "20150401"
        ' With an open end, any new period that reaches 201504 or later touches the existing row.
        Dim rowEnd As String = "99999999"
        ' Starting in the row's first month, or ending in it, fails with WKB007.
        Assert.Equal("WKB007", Fails(Sub() CheckCopyServiceDate(Month("201504"), Month("999999"), rowStart, rowEnd)).GetCode())
        Assert.Equal("WKB007", Fails(Sub() CheckCopyServiceDate(Month("201404"), Month("201504"), rowStart, rowEnd)).GetCode())
        ' 既存の途中から始まる新規は、既存を打ち切って登録できる
        CheckCopyServiceDate(Month("201804"), Month("999999"), rowStart, rowEnd)
        ' True marks a new period that starts inside the open-ended row. False marks one ending
        ' before the row starts. Neither throws in CheckCopyServiceDate.
        Assert.True(CheckServiceDateToMsg(Month("201804"), Month("999999"), rowStart, rowEnd))
        Assert.False(CheckServiceDateToMsg(Month("201404"), Month("201503"), rowStart, rowEnd))
        CheckCopyServiceDate(Month("201404"), Month("201503"), rowStart, rowEnd)

        ' WKB007 is used unless a code is passed last. A period ending at 201503, just before the
        ' row, passes.
        Assert.Equal("WKB007", Fails(Sub() CheckOverlapping(Month("201004"), Month("201504"), rowStart, rowEnd)).GetCode())
        Assert.Equal("WKW014", Fails(Sub() CheckOverlapping(Month("201804"), Month("201903"), rowStart, rowEnd, "WKW014")).GetCode())
        CheckOverlapping(Month("201004"), Month("201503"), rowStart, rowEnd, "WKW014")
    End Sub

    <Fact>
    Public Sub AnyCheckedBox()
        ' True when at least one of the given boxes is checked.
        Assert.False(isChecked(New CheckBox(), New CheckBox()))
        Assert.True(isChecked(New CheckBox(), New CheckBox() With {.Checked = True}))
    End Sub

End Class
