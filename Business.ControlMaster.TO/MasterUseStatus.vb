''' <summary>
''' マスタ利用状況を表すクラス
''' </summary>
''' <remarks></remarks>
Public Class MasterUseStatus

#Region "定数定義"

    ''' <summary>利用状態コード：制限なし（正規登録）</summary>
    Public Const RyoJyotaiCdSeikiSConst As String = "1"

    ''' <summary>利用状態コード：制限なし（試用期間中）</summary>
    Public Const RyoJyotaiCdTryConst As String = "9"

    ''' <summary>利用状態コード：制限なし（その他）</summary>
    Public Const RyoJyotaiCdOtherConst As String = "0"

#End Region

#Region "メンバー変数定義"

    ''' <summary>利用状態コード</summary>
    Private ryoJyotaiCd As String = String.Empty

    ''' <summary>試用版提供年月日</summary>
    Private ttkYmd As String = String.Empty

    ''' <summary>試用版終了年月日</summary>
    Private tsdYmd As String = String.Empty

#End Region

#Region "メソッド"
    ''' <summary>
    ''' 利用状態コードを取得するメソッド
    ''' </summary>
    ''' <returns>利用状態コード</returns>
    Public Function GetRyoJyotaiCd() As String
        ' Returns the code as stored. This class never checks it against the three RyoJyotaiCd
        ' constants, so any string set earlier comes back unchanged.
        Return ryoJyotaiCd
    End Function

    ''' <summary>
    ''' 試用版提供年月日を取得するメソッド
    ''' </summary>
    ''' <returns>試用版提供年月日</returns>
    Public Function GetTtkYmd() As String
        Return ttkYmd
    End Function

    ''' <summary>
    ''' 試用版終了年月日を取得するメソッド
    ''' </summary>
    ''' <returns>試用版終了年月日</returns>
    Public Function GetTsdYmd() As String
        Return tsdYmd
    End Function

    ''' <summary>
    ''' 利用状態コードを設定するメソッド
    ''' </summary>
    ''' <param name="ryoJyotaiCd">利用状態コード</param>
    Public Sub SetRyoJyotaiCd(ryoJyotaiCd As String)
        ' Any string is accepted, including values other than "1", "9" and "0".
        Me.ryoJyotaiCd = ryoJyotaiCd
    End Sub

    ''' <summary>
    ''' 試用版提供年月日を設定するメソッド
    ''' </summary>
    ''' <param name="ttkYmd">試用版提供年月日</param>
    Public Sub SetTtkYmd(ttkYmd As String)
        ' The date is kept as an unparsed string, and no format or range is checked here.
        Me.ttkYmd = ttkYmd
    End Sub

    ''' <summary>
    ''' 試用版終了年月日を設定するメソッド
    ''' </summary>
    ''' <param name="tsdYmd">試用版終了年月日</param>
    Public Sub SetTsdYmd(tsdYmd As String)
        ' As with the start date, nothing checks that this end date falls after the date set
        ' through SetTtkYmd.
        Me.tsdYmd = tsdYmd
    End Sub

    ''' <summary>
    ''' オブジェクトを文字列として返します
    ''' </summary>
    ''' <returns>文字列</returns>
    Public Overrides Function ToString() As String
        ' Produces a dashed frame around three labelled lines. The code line uses plain
        ' concatenation, so a Nothing code prints as empty. The two date lines call ToString on
        ' the getter's result, which throws NullReferenceException if Nothing was stored through
        ' SetTtkYmd or SetTsdYmd. With the String.Empty defaults they print as empty values.
        Dim str As New System.Text.StringBuilder()
        str.Append("-------------------------------------" + vbCrLf)
        str.Append("利用状態コード：" & GetRyoJyotaiCd() & vbCrLf)
        str.Append("試用版提供年月日：" & GetTtkYmd().ToString() & vbCrLf)
        str.Append("試用版終了年月日：" & GetTsdYmd().ToString() & vbCrLf)
        str.Append("-------------------------------------")
        Return str.ToString()
    End Function

#End Region

End Class
