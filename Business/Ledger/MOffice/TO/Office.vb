Namespace Ledger.MOffice.TO

	''' <summary>
	''' 事業所クラス
	''' </summary>
	Public Class Office
		''' <summary>事業所番号</summary>
		Private ReadOnly officeNo As String
		''' <summary>事業所種別（"4"：市町村）</summary>
		Private ReadOnly businessOfficeType As String

		''' <summary>
		''' 事業所を生成します。
		''' </summary>
		''' <param name="officeNo">事業所番号</param>
		''' <param name="businessOfficeType">事業所種別</param>
		Public Sub New(ByVal officeNo As String, ByVal businessOfficeType As String)
			Me.officeNo = officeNo
			Me.businessOfficeType = businessOfficeType
		End Sub

		''' <summary>
		''' 事業所番号を取得します。
		''' </summary>
		''' <returns>事業所番号</returns>
		Public Function GetOfficeNo() As String
			Return Me.officeNo
		End Function

		''' <summary>
		''' 事業所種別を取得します。
		''' </summary>
		''' <returns>事業所種別（"4"：市町村）</returns>
		Public Function GetBusinessOfficeType() As String
			Return Me.businessOfficeType
		End Function
	End Class
End Namespace
