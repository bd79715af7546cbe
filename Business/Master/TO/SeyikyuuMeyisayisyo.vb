Namespace Master.TO

    ''' <summary>
    ''' 未送信の請求明細の1行を表します。
    ''' </summary>
    Public Class SeyikyuuMeyisayisyo
        ''' <summary>事業所番号</summary>
        Private officeNo As String = String.Empty
        ''' <summary>事業所名称</summary>
        Private jgsnam_knj As String = String.Empty
        ''' <summary>サービス提供年月（yyyyMM）</summary>
        Private svstky_ymm As String = String.Empty
        ''' <summary>様式名称</summary>
        Private styleName As String = String.Empty
        ''' <summary>利用者氏名</summary>
        Private knjName As String = String.Empty
        ''' <summary>様式番号</summary>
        Private ysk_ban As String = String.Empty

        ''' <summary>事業所番号を取得します。</summary>
        Public Function GetOfficeNo() As String
            ' The getter never returns Nothing, because the field starts as String.Empty and the
            ' setter turns Nothing into String.Empty.
            Return Me.officeNo
        End Function

        ''' <summary>事業所番号を設定します。</summary>
        Public Sub SetOfficeNo(ByVal officeNo As String)
            ' If(officeNo, String.Empty) replaces Nothing with an empty string, so callers can
            ' read Length or compare the value without a null check. The same rule holds for every
            ' setter in this class.
            Me.officeNo = If(officeNo, String.Empty)
        End Sub

        ''' <summary>事業所名称を取得します。</summary>
        Public Function GetJgsnam_knj() As String
            Return Me.jgsnam_knj
        End Function

        ''' <summary>事業所名称を設定します。</summary>
        Public Sub SetJgsnam_knj(ByVal jgsnam_knj As String)
            Me.jgsnam_knj = If(jgsnam_knj, String.Empty)
        End Sub

        ''' <summary>サービス提供年月（yyyyMM）を取得します。</summary>
        Public Function GetSvstky_ymm() As String
            ' The value is returned exactly as stored. The setter does not check the yyyyMM form,
            ' so any string set here, including an empty one, comes back unchanged.
            Return Me.svstky_ymm
        End Function

        ''' <summary>サービス提供年月（yyyyMM）を設定します。</summary>
        Public Sub SetSvstky_ymm(ByVal svstky_ymm As String)
            ' Only Nothing is replaced. Blank or malformed month text is kept as given.
            Me.svstky_ymm = If(svstky_ymm, String.Empty)
        End Sub

        ''' <summary>様式名称を取得します。</summary>
        Public Function GetStyleName() As String
            Return Me.styleName
        End Function

        ''' <summary>様式名称を設定します。</summary>
        Public Sub SetStyleName(ByVal styleName As String)
            Me.styleName = If(styleName, String.Empty)
        End Sub

        ''' <summary>利用者氏名を取得します。</summary>
        Public Function GetKnjName() As String
            Return Me.knjName
        End Function

        ''' <summary>利用者氏名を設定します。</summary>
        Public Sub SetKnjName(ByVal knjName As String)
            ' The name is stored without trimming, so leading or trailing spaces from the source
            ' stay in the value.
            Me.knjName = If(knjName, String.Empty)
        End Sub

        ''' <summary>様式番号を取得します。</summary>
        Public Function GetYsk_ban() As String
            Return Me.ysk_ban
        End Function

        ''' <summary>様式番号を設定します。</summary>
        Public Sub SetYsk_ban(ByVal ysk_ban As String)
            ' The form number is kept as text, so leading zeros survive and sorting by it is
            ' ordinal, not numeric.
            Me.ysk_ban = If(ysk_ban, String.Empty)
        End Sub

    End Class

End Namespace
