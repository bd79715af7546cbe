#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Namespace [TO]

    ''' <summary>
    ''' 利用者の食費・居住費（期間ごとの負担限度額）を保持するクラス
    ''' </summary>
    Public Class UserFoodResidenceCost

        ''' <summary>適用開始年月日（yyyyMMdd）</summary>
        Private startDate As String = String.Empty
        ''' <summary>適用終了年月日（yyyyMMdd）</summary>
        Private endDate As String = String.Empty
        ''' <summary>食費の負担限度額（日額）</summary>
        Private foodCost As Integer
        ''' <summary>居住費の負担限度額（日額）</summary>
        Private residenceCost As Integer

        ''' <summary>
        ''' 適用開始年月日を取得します。
        ''' </summary>
        ''' <returns>適用開始年月日（yyyyMMdd）</returns>
        Public Function GetStartDate() As String
            ' This is an empty string until set. The yyyyMMdd format is documented but not
            ' enforced.
            Return Me.startDate
        End Function

        ''' <summary>
        ''' 適用開始年月日を設定します。
        ''' </summary>
        ''' <param name="startDate">適用開始年月日（yyyyMMdd）</param>
        Public Sub SetStartDate(ByVal startDate As String)
            ' Stored as given, with no parsing or trimming.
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
        ''' 食費の負担限度額（日額）を取得します。
        ''' </summary>
        ''' <returns>食費の負担限度額（日額）</returns>
        Public Function GetFoodCost() As Integer
            ' The Integer field has no initializer, so it reads 0 until set. A real amount of 0
            ' cannot be told apart from an unset one.
            Return Me.foodCost
        End Function

        ''' <summary>
        ''' 食費の負担限度額（日額）を設定します。
        ''' </summary>
        ''' <param name="foodCost">食費の負担限度額（日額）</param>
        Public Sub SetFoodCost(ByVal foodCost As Integer)
            ' Any Integer is accepted, including negative values, because there is no range check.
            Me.foodCost = foodCost
        End Sub

        ''' <summary>
        ''' 居住費の負担限度額（日額）を取得します。
        ''' </summary>
        ''' <returns>居住費の負担限度額（日額）</returns>
        Public Function GetResidenceCost() As Integer
            ' This also reads 0 until set and is independent of the food amount.
            Return Me.residenceCost
        End Function

        ''' <summary>
        ''' 居住費の負担限度額（日額）を設定します。
        ''' </summary>
        ''' <param name="residenceCost">居住費の負担限度額（日額）</param>
        Public Sub SetResidenceCost(ByVal residenceCost As Integer)
            ' Stored unchecked. Setting one amount never changes the other.
            Me.residenceCost = residenceCost
        End Sub

    End Class

End Namespace
