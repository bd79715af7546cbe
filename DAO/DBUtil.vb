''' <summary>
''' データベースの値と TO の値を変換するクラス
''' </summary>
Public NotInheritable Class DBUtil

    Private Sub New()
    End Sub

    ''' <summary>
    ''' 列の値を文字列にする（NULL は空文字列）
    ''' </summary>
    Public Shared Function ToStr(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
        Return CStr(value)
    End Function

    ''' <summary>
    ''' 列の値を文字列にする（NULL は Nothing）
    ''' </summary>
    Public Shared Function NoToStr(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
        Return CStr(value)
    End Function

    ''' <summary>
    ''' 列の値を整数にする（NULL は 0）
    ''' </summary>
    Public Shared Function ToInt(ByVal value As Object) As Integer
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        Return Convert.ToInt32(value)
    End Function

    ''' <summary>
    ''' 列の値を短整数にする（NULL は 0）
    ''' </summary>
    Public Shared Function ToShort(ByVal value As Object) As Short
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        Return Convert.ToInt16(value)
    End Function

    ''' <summary>
    ''' 文字列をパラメータの値にする（Nothing は NULL）
    ''' </summary>
    Public Shared Function ToObj(ByVal value As String) As Object
        If value Is Nothing Then Return DBNull.Value
        Return value
    End Function

End Class
