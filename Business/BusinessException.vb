''' <summary>
''' 業務処理に失敗したときにスローされる例外
''' </summary>
Public Class BusinessException
    Inherits Exception

    ''' <summary>
    ''' 新しいBusinessExceptionを生成します。
    ''' </summary>
    ''' <param name="message">エラーメッセージ</param>
    ''' <param name="innerException">原因となった例外</param>
    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

End Class
