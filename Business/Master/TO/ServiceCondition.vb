Namespace Master.TO

    ''' <summary>
    ''' 未送信の請求明細を探す条件（サービスと期間）を表します。
    ''' </summary>
    Public Class ServiceCondition
        ''' <summary>サービス種類コード</summary>
        Private serviceKindCode As String = String.Empty
        ''' <summary>サービス項目コード</summary>
        Private serviceItemCode As String = String.Empty
        ''' <summary>開始年月（yyyyMM）</summary>
        Private startDate As String = String.Empty
        ''' <summary>終了年月（yyyyMM）</summary>
        Private endDate As String = String.Empty
        ''' <summary>総合事業の請求明細を探すか</summary>
        Private ysk_banFlg As Boolean

        ''' <summary>サービス種類コードを取得します。</summary>
        Public Function GetServiceKindCode() As String
            Return Me.serviceKindCode
        End Function

        ''' <summary>サービス種類コードを設定します。</summary>
        Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
            ' Only Nothing is replaced by String.Empty; any other value, blank ones included, is
            ' stored unchanged. A caller therefore sees an empty string both when the code was
            ' never set and when it was set to Nothing.
            Me.serviceKindCode = If(serviceKindCode, String.Empty)
        End Sub

        ''' <summary>サービス項目コードを取得します。</summary>
        Public Function GetServiceItemCode() As String
            ' The field starts as String.Empty and the setter turns Nothing into an empty string,
            ' so this never returns Nothing.
            Return Me.serviceItemCode
        End Function

        ''' <summary>サービス項目コードを設定します。</summary>
        Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
            Me.serviceItemCode = If(serviceItemCode, String.Empty)
        End Sub

        ''' <summary>開始年月（yyyyMM）を取得します。</summary>
        Public Function GetStartDate() As String
            Return Me.startDate
        End Function

        ''' <summary>開始年月（yyyyMM）を設定します。</summary>
        Public Sub SetStartDate(ByVal startDate As String)
            ' Holds a six-character yyyyMM month, unlike the yyyyMMdd dates in Service. Nothing
            ' here converts or trims the value, so a yyyyMMdd string passed in keeps all eight
            ' characters.
            Me.startDate = If(startDate, String.Empty)
        End Sub

        ''' <summary>終了年月（yyyyMM）を取得します。</summary>
        Public Function GetEndDate() As String
            Return Me.endDate
        End Function

        ''' <summary>終了年月（yyyyMM）を設定します。</summary>
        Public Sub SetEndDate(ByVal endDate As String)
            ' Not checked against the start month; the two bounds are stored on their own.
            Me.endDate = If(endDate, String.Empty)
        End Sub

        ''' <summary>総合事業の請求明細を探すかを取得します。</summary>
        Public Function GetYsk_banFlg() As Boolean
            Return Me.ysk_banFlg
        End Function

        ''' <summary>総合事業の請求明細を探すかを設定します。</summary>
        Public Sub SetYsk_banFlg(ByVal ysk_banFlg As Boolean)
            ' A Boolean with no initializer, so a new condition holds False until this is called.
            Me.ysk_banFlg = ysk_banFlg
        End Sub

    End Class

End Namespace
