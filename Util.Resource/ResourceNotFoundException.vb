''' <summary>
''' 該当するリソースが見つからないときにスローされる例外
''' </summary>
Public Class ResourceNotFoundException
    Inherits Exception

    ''' <summary> リソースのコード </summary>
    Public ReadOnly Code As String

    Public Sub New(ByVal message As String, ByVal code As String)
        MyBase.New(message)
        ' VB names ignore case, so Me.code is the public Code field, not the parameter.
        Me.code = code
    End Sub

End Class
