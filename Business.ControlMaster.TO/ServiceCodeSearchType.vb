''' <summary>
''' サービスコード検索種別（コードと名称）を保持するクラス
''' </summary>
Public Class ServiceCodeSearchType
    Inherits CodeName

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="code">コード</param>
    ''' <param name="name">名称</param>
    Public Sub New(code As String, name As String)
        MyBase.New(code, name)
    End Sub

End Class
