Imports CustomControl
Imports Util
Imports Xunit

''' <summary>
''' Each test sets DominicalDate as a yyyyMM string and reads back the other forms that
''' CustomDateTime derives from it.
''' </summary>
Public Class CustomDateTimeTest

    <Fact>
    Public Sub MonthRoundTripsThroughJapaneseDate()
        Dim box As New CustomDateTime()
        ' For each month the box must return the same string, its Japanese form as DateUtil
        ' renders it, and the month's first day as DateValue. Converting back with True therefore
        ' gives yyyyMM plus "01".
        For Each month As String In New String() {"201504", "201904", "202406"}
            box.DominicalDate = month
            Assert.Equal(DateUtil.ToJapaneseMonth(month), box.JapaneseDate)
            Assert.Equal(month, box.DominicalDate)
            Assert.Equal(month & "01", DateUtil.ToDominicalDate(box.JapaneseDate, True))
            Assert.Equal(New Date(CInt(month.Substring(0, 4)), CInt(month.Substring(4, 2)), 1), box.DateValue)
        Next
        ' With False the conversion gives the month's last day, so "202406" becomes "20240630".
        Assert.Equal("20240630", DateUtil.ToDominicalDate(New CustomDateTime() With {.DominicalDate = "202406"}.JapaneseDate, False))
        ' 期限なし（最大の年月）は 99999999 になる
        box.DominicalDate = DateUtil.GetMaxDominicalMonth()
        Assert.Equal("999999", box.DominicalDate)
        Assert.Equal("99999999", DateUtil.ToDominicalDate(box.JapaneseDate, False))
        Assert.Equal(Date.MaxValue.Date, box.DateValue)
    End Sub

    <Fact>
    Public Sub ClearedDateIsTheEmptyStringInstanceAndEraOneIsTheCurrentEra()
        Dim box As New CustomDateTime() With {.DominicalDate = "202404"}
        box.DominicalDate = String.Empty
        ' Is compares references, so clearing must store the String.Empty instance itself. The
        ' check at 33 shows that changing the era selection leaves the value cleared.
        Assert.True(box.DominicalDate Is String.Empty)
        Assert.Equal(String.Empty, box.JapaneseDate)
        box.Gengou.SelectedIndex = 1
        Assert.True(box.DominicalDate Is String.Empty)
        Assert.Equal("令和", box.Gengou.SelectedItem)
    End Sub

End Class
