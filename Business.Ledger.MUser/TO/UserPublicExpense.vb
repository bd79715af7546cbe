#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Namespace [TO]

    ''' <summary>
    ''' 利用者の公費（期間ごとの法別番号）を保持するクラス
    ''' </summary>
    Public Class UserPublicExpense

        ''' <summary>適用開始年月日（yyyyMMdd）</summary>
        Private startDate As String = String.Empty
        ''' <summary>適用終了年月日（yyyyMMdd）</summary>
        Private endDate As String = String.Empty
        ''' <summary>法別番号</summary>
        Private lawNo As String = String.Empty

        ''' <summary>
        ''' 適用開始年月日を取得します。
        ''' </summary>
        ''' <returns>適用開始年月日（yyyyMMdd）</returns>
        Public Function GetStartDate() As String
            ' This is an empty string until set. The yyyyMMdd form is documented but not enforced.
            Return Me.startDate
        End Function

        ''' <summary>
        ''' 適用開始年月日を設定します。
        ''' </summary>
        ''' <param name="startDate">適用開始年月日（yyyyMMdd）</param>
        Public Sub SetStartDate(ByVal startDate As String)
            ' Stored as given, with no parsing.
            Me.startDate = startDate
        End Sub

        ''' <summary>
        ''' 適用終了年月日を取得します。
        ''' </summary>
        ''' <returns>適用終了年月日（yyyyMMdd）</returns>
        Public Function GetEndDate() As String
            ' This is an empty string until set.
            Return Me.endDate
        End Function

        ''' <summary>
        ''' 適用終了年月日を設定します。
        ''' </summary>
        ''' <param name="endDate">適用終了年月日（yyyyMMdd）</param>
        Public Sub SetEndDate(ByVal endDate As String)
            ' Stored as given, with no check against the start date.
            Me.endDate = endDate
        End Sub

        ''' <summary>
        ''' 法別番号を取得します。
        ''' </summary>
        ''' <returns>法別番号</returns>
        Public Function GetLawNo() As String
            ' Because the law number is a String, leading zeros are kept; "05" stays two
            ' characters.
            Return Me.lawNo
        End Function

        ''' <summary>
        ''' 法別番号を設定します。
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        Public Sub SetLawNo(ByVal lawNo As String)
            ' Stored as given, with no format check.
            Me.lawNo = lawNo
        End Sub

    End Class

End Namespace
