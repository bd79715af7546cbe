#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Namespace [TO]

    ''' <summary>
    ''' 利用者の住所地特例（期間ごとの施設所在保険者番号）を保持するクラス
    ''' </summary>
    Public Class UserJusyochi

        ''' <summary>適用開始年月日（yyyyMMdd）</summary>
        Private startDate As String = String.Empty
        ''' <summary>適用終了年月日（yyyyMMdd）</summary>
        Private endDate As String = String.Empty
        ''' <summary>施設所在保険者番号</summary>
        Private insuranceNo As String = String.Empty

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
        ''' 施設所在保険者番号を取得します。
        ''' </summary>
        ''' <returns>施設所在保険者番号</returns>
        Public Function GetInsuranceNo() As String
            ' Kept separately from the User's own insurer number. It is an empty string until set.
            Return Me.insuranceNo
        End Function

        ''' <summary>
        ''' 施設所在保険者番号を設定します。
        ''' </summary>
        ''' <param name="insuranceNo">施設所在保険者番号</param>
        Public Sub SetInsuranceNo(ByVal insuranceNo As String)
            ' Stored exactly as passed, with no prefix added and no length check.
            Me.insuranceNo = insuranceNo
        End Sub

    End Class

End Namespace
