''' <summary>
''' CSV の項目を編集するクラス
''' </summary>
''' <remarks>
''' To～ は項目の後に区切りのカンマを付け、ToEnd～ は行の最後の項目として付けない。
''' 二重引用符で囲む項目は、中の二重引用符を二つ重ねる。
''' </remarks>
Public NotInheritable Class CSVUtil

    ''' <summary> 区切り文字 </summary>
    Private Const Separator As String = ","

    ''' <summary> 二重引用符 </summary>
    Private Const DoubleQuart As String = """"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' 二重引用符で囲んだ項目（カンマ付き）
    ''' </summary>
    Public Shared Function ToCSV(ByVal value As String) As String
        Return ToEndCSV(value) & Separator
    End Function

    ''' <summary>
    ''' 二重引用符で囲んだ行の最後の項目
    ''' </summary>
    Public Shared Function ToEndCSV(ByVal value As String) As String
        Return DoubleQuart & value.Replace(DoubleQuart, DoubleQuart & DoubleQuart) & DoubleQuart
    End Function

    ''' <summary>
    ''' 二重引用符で囲まない項目（カンマ付き）
    ''' </summary>
    Public Shared Function ToCSVNonDoubleQuart(ByVal value As String) As String
        Return value & Separator
    End Function

    ''' <summary>
    ''' 二重引用符で囲まない行の最後の項目
    ''' </summary>
    Public Shared Function ToEndCSVNonDoubleQuart(ByVal value As String) As String
        Return value
    End Function

    ''' <summary>
    ''' 二重引用符で囲まない数値の項目（カンマ付き。0 も "0" と書く）
    ''' </summary>
    Public Shared Function ToCSVNonDoubleQuartZero(ByVal value As Integer) As String
        Return ToCSVNonDoubleQuart(ToEndCSVNonDoubleQuartZero(value))
    End Function

    ''' <summary>
    ''' 二重引用符で囲まない行の最後の数値の項目（0 も "0" と書く）
    ''' </summary>
    Public Shared Function ToEndCSVNonDoubleQuartZero(ByVal value As Integer) As String
        Return value.ToString()
    End Function

End Class
