''' <summary>
''' 設定値を保持するクラス
''' </summary>
''' <remarks></remarks>
Public Class AllSet

    ''' <summary>執務室台帳利用制限コード</summary>
    Public Const LimitOfficeLedgerUse As String = "0"

    ''' <summary>執務室台帳利用通常コード</summary>
    Public Const NormalOfficeLedgerUse As String = "1"

    ''' <summary>マスタ使用制限コード</summary>
    Public Const LimitMasterUse As String = "0"

    ''' <summary>マスタ使用通常コード</summary>
    Public Const NormalMasterUse As String = "1"

    ''' <summary>被保険者台帳利用制限コード</summary>
    Public Const LimitInsuranceLedgerUse As String = "0"

    ''' <summary>被保険者台帳利用通常コード</summary>
    Public Const NormalInsuranceLedgerUse As String = "1"

    ''' <summary>設定值キー名</summary>
    Private keyName As String = String.Empty

    ''' <summary>項目値</summary>
    Private value As String = String.Empty

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="keyName">設定值キー名称</param>
    ''' <param name="value">項目値</param>
    ''' <remarks></remarks>
    Public Sub New(keyName As String, value As String)
        ' The constructor is the only place that assigns keyName and value, and no setters exist,
        ' so an instance keeps its pair for life. Field initializers run before this body, so
        ' passing Nothing replaces the String.Empty default with Nothing.
        Me.keyName = keyName
        Me.value = value
    End Sub

    ''' <summary>
    ''' キー名を取得するメソッド
    ''' </summary>
    ''' <returns>キー名称を返す</returns>
    ''' <remarks></remarks>
    Public Function GetKeyName() As String
        ' Returns the key exactly as it was passed to the constructor, with no trimming or case
        ' change.
        Return Me.keyName
    End Function

    ''' <summary>
    ''' 項目値を取得するメソッド
    ''' </summary>
    ''' <returns>項目値を返す</returns>
    ''' <remarks></remarks>
    Public Function GetValue() As String
        Return Me.value
    End Function

    ''' <summary>
    ''' このインスタンスの値の文字列表現を返します。
    ''' </summary>
    ''' <returns>このインスタンスの文字列表現</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' Builds a four-line block framed by dashed rules for display.
        Dim str As New System.Text.StringBuilder()

        str.Append("-------------------------------------" + vbCrLf)
        ' Each label is joined to its value with no separator, so key "A" with value "1" prints as
        ' "キー名称A" and "項目値1".
        str.Append("キー名称" & Me.keyName & vbCrLf)
        str.Append("項目値" & Me.value & vbCrLf)
        str.Append("-------------------------------------")

        Return str.ToString()

    End Function

End Class
