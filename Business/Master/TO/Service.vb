Namespace Master.TO

    ''' <summary>
    ''' サービスマスタの1行の基底（適用期間）を表します。
    ''' </summary>
    Public Class Service
        ''' <summary>適用開始年月日（yyyyMMdd）</summary>
        Private startDate As String = String.Empty
        ''' <summary>適用終了年月日（yyyyMMdd、99999999は期限なし）</summary>
        Private endDate As String = String.Empty

        ''' <summary>適用開始年月日（yyyyMMdd）を取得します。</summary>
        Public Function GetStartDate() As String
            Return Me.startDate
        End Function

        ''' <summary>適用開始年月日（yyyyMMdd）を設定します。</summary>
        Public Sub SetStartDate(ByVal startDate As String)
            ' If(startDate, String.Empty) turns Nothing into an empty string, so GetStartDate
            ' never returns Nothing. No format or length check is made.
            Me.startDate = If(startDate, String.Empty)
        End Sub

        ''' <summary>適用終了年月日（yyyyMMdd、99999999は期限なし）を取得します。</summary>
        Public Function GetEndDate() As String
            Return Me.endDate
        End Function

        ''' <summary>適用終了年月日（yyyyMMdd、99999999は期限なし）を設定します。</summary>
        Public Sub SetEndDate(ByVal endDate As String)
            ' Follows the same rule for Nothing. The end date is not compared with the start date,
            ' so an end before the start is stored as given.
            Me.endDate = If(endDate, String.Empty)
        End Sub

    End Class

End Namespace
