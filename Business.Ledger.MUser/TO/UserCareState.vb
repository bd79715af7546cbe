#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Namespace [TO]

    ''' <summary>
    ''' 利用者の要介護認定（認定有効期間ごとの要介護状態区分）を保持するクラス
    ''' </summary>
    Public Class UserCareState

        ''' <summary>適用開始年月日（yyyyMMdd）</summary>
        Private startDate As String = String.Empty
        ''' <summary>適用終了年月日（yyyyMMdd）</summary>
        Private endDate As String = String.Empty
        ''' <summary>要介護状態区分コード</summary>
        Private careStateCode As String = String.Empty

        ''' <summary>
        ''' 適用開始年月日を取得します。
        ''' </summary>
        ''' <returns>適用開始年月日（yyyyMMdd）</returns>
        Public Function GetStartDate() As String
            ' This is an empty string until set. The yyyyMMdd form is not checked, so any stored
            ' string comes back unchanged.
            Return Me.startDate
        End Function

        ''' <summary>
        ''' 適用開始年月日を設定します。
        ''' </summary>
        ''' <param name="startDate">適用開始年月日（yyyyMMdd）</param>
        Public Sub SetStartDate(ByVal startDate As String)
            ' Stored without parsing or validation. Nothing here makes sure the start comes before
            ' the end date.
            Me.startDate = startDate
        End Sub

        ''' <summary>
        ''' 適用終了年月日を取得します。
        ''' </summary>
        ''' <returns>適用終了年月日（yyyyMMdd）</returns>
        Public Function GetEndDate() As String
            ' This is an empty string until set. An empty value comes back as is and is not turned
            ' into Nothing or a default date.
            Return Me.endDate
        End Function

        ''' <summary>
        ''' 適用終了年月日を設定します。
        ''' </summary>
        ''' <param name="endDate">適用終了年月日（yyyyMMdd）</param>
        Public Sub SetEndDate(ByVal endDate As String)
            ' Stored without validation and independently of the start date.
            Me.endDate = endDate
        End Sub

        ''' <summary>
        ''' 要介護状態区分コードを取得します。
        ''' </summary>
        ''' <returns>要介護状態区分コード</returns>
        Public Function GetCareStateCode() As String
            ' This is an empty string until set, so an unassigned code reads as "".
            Return Me.careStateCode
        End Function

        ''' <summary>
        ''' 要介護状態区分コードを設定します。
        ''' </summary>
        ''' <param name="careStateCode">要介護状態区分コード</param>
        Public Sub SetCareStateCode(ByVal careStateCode As String)
            ' Stored as given. The code value is not checked against any list here.
            Me.careStateCode = careStateCode
        End Sub

    End Class

End Namespace
