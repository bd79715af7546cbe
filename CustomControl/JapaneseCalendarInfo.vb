''' <summary>
''' 和暦の暦情報
''' </summary>
Public NotInheritable Class JapaneseCalendarInfo

    ''' <summary>
    ''' 日付入力の暦の種類（どの画面も元号・年・月で入力するため、すべて同じ値の別名）
    ''' </summary>
    Public Enum JapaneseCalendarGetType
        ''' <summary>
        ''' Every name is 0, so any choice compares equal to the others.
        ''' </summary>
        JapaneseDate = 0
        DominicalCalendar = 0
        InputJapaneseCalendar_HEISEI = 0
        JepCalendar_MonthOnly = 0
        Layers = 0
        和暦年応当日 = 0
    End Enum

    ''' <summary>
    ''' The private constructor stops instances from being created, so the class only holds the
    ''' enum.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
