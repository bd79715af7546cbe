Namespace Ledger.MInsurance.TO
	''' <summary>
	''' 保険者番号が無効な場合にスローされます。
	''' </summary>
	Public Class InvalidInsuranceNoException
		Inherits Exception

		''' <summary>
		''' 新しいInvalidInsuranceNoExceptionを生成します。
		''' </summary>
		''' <param name="message">エラーメッセージ</param>
		Public Sub New(ByVal message As String)
			' Only a message is kept; no inner exception can be attached.
			MyBase.New(message)
		End Sub
	End Class
End Namespace
