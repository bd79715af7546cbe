''' <summary>
''' コードと名称を保持するクラス
''' </summary>
''' <remarks></remarks>
Public Class CodeName

    ''' <summary>コード</summary>
    Private code As String
    ''' <summary>名称</summary>
    Private name As String

    ''' <summary>適用開始年月</summary>
    Private startDate As String
    ''' <summary>適用終了年月</summary>
    Private endDate As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="code">コード</param>
    ''' <param name="name">名称</param>
    ''' <remarks></remarks>
    Public Sub New(code As String, name As String)

        ' This overload leaves startDate and endDate unset. They have no initializer, so
        ' GetStartDate and GetEndDate then return Nothing, not an empty string.
        Me.code = code
        Me.name = name

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="code">コード</param>
    ''' <param name="name">名称</param>
    ''' <param name="startDate">適用開始年月</param>
    ''' <param name="endDate">適用終了年月</param>
    ''' <remarks></remarks>
    Public Sub New(code As String, name As String, startDate As String, endDate As String)

        ' The months are stored as given. Nothing here checks their format or that start comes
        ' before end.
        Me.code = code
        Me.name = name
        Me.startDate = startDate
        Me.endDate = endDate

    End Sub

    ''' <summary>
    ''' コードを取得するメソッド
    ''' </summary>
    ''' <returns>コード</returns>
    ''' <remarks></remarks>
    Public Function GetCode() As String

        ' There are no setters, so all four values are fixed once constructed.
        Return code

    End Function

    ''' <summary>
    ''' 名称を取得するメソッド
    ''' </summary>
    ''' <returns>名称</returns>
    ''' <remarks></remarks>
    Public Function GetName() As String

        Return name

    End Function

    ''' <summary>
    ''' 適用開始年月を取得するメソッド
    ''' </summary>
    ''' <returns>適用開始年月</returns>
    ''' <remarks></remarks>
    Public Function GetStartDate() As String

        Return startDate

    End Function

    ''' <summary>
    ''' 適用終了年月を取得するメソッド
    ''' </summary>
    ''' <returns>適用終了年月</returns>
    ''' <remarks></remarks>
    Public Function GetEndDate() As String

        Return endDate

    End Function

End Class
