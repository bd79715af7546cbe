''' <summary>
''' バージョンを表すクラス
''' </summary>
''' <remarks></remarks>
Public Class Version

    ''' <summary> オブジェクトID </summary>
    Private objectID As String = String.Empty

    ''' <summary> オブジェクト区分 </summary>
    Private objectType As String = String.Empty

    ''' <summary> バージョン番号 </summary>
    Private versionNo As String = String.Empty

    ''' <summary> バージョン日付 </summary>
    Private versionDate As String = String.Empty

    ''' <summary> データ日付 </summary>
    Private dataDate As String = String.Empty

    ''' <summary>
    ''' オブジェクトIDを取得するメソッド
    ''' </summary>
    ''' <returns>オブジェクトID</returns>
    Public Function GetObjectID() As String
        ' Every field starts as String.Empty, so a getter on an unset field returns empty, not
        ' Nothing.
        Return objectID
    End Function

    ''' <summary>
    ''' オブジェクト区分を取得するメソッド
    ''' </summary>
    ''' <returns>オブジェクト区分</returns>
    Public Function GetObjectType() As String
        Return objectType
    End Function

    ''' <summary>
    ''' バージョン番号を取得するメソッド
    ''' </summary>
    ''' <returns>バージョン番号</returns>
    Public Function GetVersionNo() As String
        ' The version number is text, so ordering it compares characters: "10" sorts before "9".
        ' Comparing magnitudes needs a numeric conversion first.
        Return versionNo
    End Function

    ''' <summary>
    ''' バージョン日付を取得するメソッド
    ''' </summary>
    ''' <returns>バージョン日付</returns>
    Public Function GetVersionDate() As String
        Return versionDate
    End Function

    ''' <summary>
    ''' データ日付を取得するメソッド
    ''' </summary>
    ''' <returns>データ日付</returns>
    Public Function GetDataDate() As String
        Return dataDate
    End Function

    ''' <summary>
    ''' オブジェクトIDを設定するメソッド
    ''' </summary>
    ''' <param name="objectID">オブジェクトID</param>
    Public Sub SetObjectID(objectID As String)
        ' Setters store any string, Nothing included, without checks.
        Me.objectID = objectID
    End Sub

    ''' <summary>
    ''' オブジェクト区分を設定するメソッド
    ''' </summary>
    ''' <param name="objectType">オブジェクト区分</param>
    Public Sub SetObjectType(objectType As String)
        Me.objectType = objectType
    End Sub

    ''' <summary>
    ''' バージョン番号を設定するメソッド
    ''' </summary>
    ''' <param name="versionNo">バージョン番号</param>
    Public Sub SetVersionNo(versionNo As String)
        Me.versionNo = versionNo
    End Sub

    ''' <summary>
    ''' バージョン日付を設定するメソッド
    ''' </summary>
    ''' <param name="versionDate">バージョン日付</param>
    Public Sub SetVersionDate(versionDate As String)
        Me.versionDate = versionDate
    End Sub

    ''' <summary>
    ''' データ日付を設定するメソッド
    ''' </summary>
    ''' <param name="dataDate">データ日付</param>
    Public Sub SetDataDate(dataDate As String)
        Me.dataDate = dataDate
    End Sub

    ''' <summary>
    ''' オブジェクトを文字列として返します
    ''' </summary>
    ''' <returns>文字列</returns>
    Public Overrides Function ToString() As String
        Dim str As New System.Text.StringBuilder()
        str.Append("-------------------------------------" + vbCrLf)
        ' Each value is wrapped in brackets so an empty or space-padded value stays visible; an
        ' unset ID prints as [オブジェクトID:]. & prints Nothing as empty.
        str.Append("[オブジェクトID:" & objectID & "]" & vbCrLf)
        str.Append("[オブジェクト区分:" & objectType & "]" & vbCrLf)
        str.Append("[バージョン番号:" & versionNo & "]" & vbCrLf)
        str.Append("[バージョン日付:" & versionDate & "]" & vbCrLf)
        str.Append("[データ日付:" & dataDate & "]" & vbCrLf)
        str.Append("-------------------------------------")
        Return str.ToString()
    End Function

End Class
