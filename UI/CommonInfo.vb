''' <summary>
''' 画面を開くときに渡す共通情報
''' </summary>
Public Class CommonInfo

    ''' <summary> 画面名（FormName の値） </summary>
    Public Property GamenName As String

    ''' <summary> 参照モードか </summary>
    Public Property IsReference As Boolean

End Class

''' <summary>
''' 画面名
''' </summary>
Public NotInheritable Class FormName

    ''' <summary> 単位数マスタ登録 </summary>
    Public Const FormName_SCR As String = "単位数マスタ登録"

    ''' <summary> 公費マスタ登録 </summary>
    Public Const FormName_KHI As String = "公費マスタ登録"

    Private Sub New()
    End Sub

End Class
