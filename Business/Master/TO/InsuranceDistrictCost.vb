Namespace Master.TO

	''' <summary>
	''' 保険者地域区分別単価設定クラス。
	''' </summary>
	Public Class InsuranceDistrictCost
		''' <summary>保険者番号</summary>
		Private insuranceNo As String = String.Empty
		''' <summary>サービス種類コード</summary>
		Private serviceKindCode As String = String.Empty
		''' <summary>適用開始年月</summary>
		Private startMonth As String = String.Empty
		''' <summary>適用終了年月</summary>
		Private endMonth As String = String.Empty
		''' <summary>支払区分コード</summary>
		Private payrollTypeCode As String = String.Empty

		''' <summary>
		''' D201介護情報：証記載保険者番号を取得します。
		''' </summary>
		''' <returns>D201介護情報：証記載保険者番号</returns>
		Public Function GetInsuranceNo() As String
			Return Me.insuranceNo
		End Function

		''' <summary>
		''' D701サービス種類コードを取得します。
		''' </summary>
		''' <returns>D701サービス種類コード</returns>
		Public Function GetServiceKindCode() As String
			Return Me.serviceKindCode
		End Function

		''' <summary>
		''' 適用開始年月を取得します。
		''' </summary>
		''' <returns>適用開始年月</returns>
		Public Function GetStartMonth() As String
			Return Me.startMonth
		End Function

		''' <summary>
		''' 適用終了年月を取得します。
		''' </summary>
		''' <returns>適用終了年月</returns>
		Public Function GetEndMonth() As String
			Return Me.endMonth
		End Function

		''' <summary>
		''' 支払区分コードを取得します。
		''' </summary>
		''' <returns>支払区分コード</returns>
		Public Function GetPayrollTypeCode() As String
			Return Me.payrollTypeCode
		End Function

		''' <summary>
		''' D201介護情報：証記載保険者番号を設定します。
		''' </summary>
		''' <param name="insuranceNo">D201介護情報：証記載保険者番号</param>
		Public Sub SetInsuranceNo(ByVal insuranceNo As String)
			' No validation is made. Any string, including Nothing, is stored as given, and every
			' field holds String.Empty until it is set.
			Me.insuranceNo = insuranceNo
		End Sub

		''' <summary>
		''' D701サービス種類コードを設定します。
		''' </summary>
		''' <param name="serviceKindCode">D701サービス種類コード</param>
		Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
			Me.serviceKindCode = serviceKindCode
		End Sub

		''' <summary>
		''' 適用開始年月を設定します。
		''' </summary>
		''' <param name="startMonth">適用開始年月</param>
		Public Sub SetStartMonth(ByVal startMonth As String)
			' Months are kept as plain strings. No format check and no start-before-end check is
			' made here.
			Me.startMonth = startMonth
		End Sub

		''' <summary>
		''' 適用終了年月を設定します。
		''' </summary>
		''' <param name="endMonth">適用終了年月</param>
		Public Sub SetEndMonth(ByVal endMonth As String)
			Me.endMonth = endMonth
		End Sub

		''' <summary>
		''' 支払区分コードを設定します。
		''' </summary>
		''' <param name="payrollTypeCode">支払区分コード</param>
		Public Sub SetPayrollTypeCode(ByVal payrollTypeCode As String)
			Me.payrollTypeCode = payrollTypeCode
		End Sub

		''' <summary>
		''' 保険者地域区分別単価の文字列表現を返します。
		''' </summary>
		''' <returns>文字列表現</returns>
		Public Overrides Function ToString() As String
			Dim sb As Text.StringBuilder = New Text.StringBuilder()
			' Object.ToString gives the full type name, which runs straight into the first field
			' with no line break.
			sb.Append(MyBase.ToString())
			' String concatenation treats a Nothing field as empty text, so this does not throw.
			sb.Append("証記載保険者番号　　　　　：" + Me.insuranceNo + vbNewLine)
			sb.Append("サービス種類コード　　　　：" + Me.serviceKindCode + vbNewLine)
			sb.Append("適用開始年月　　　：" + Me.startMonth + vbNewLine)
			sb.Append("適用終了年月　　　：" + Me.endMonth + vbNewLine)
			' The payroll type code is labeled as the personnel-cost ratio class, and this line
			' ends without a line break, unlike the lines above.
			sb.Append("人件費割合区分　　：" + Me.payrollTypeCode)
			Return sb.ToString()
		End Function

	End Class

End Namespace
