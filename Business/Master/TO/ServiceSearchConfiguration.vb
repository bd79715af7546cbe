Namespace Master.TO

    ''' <summary>
    ''' サービスの検索条件（加算・減算の区分）の設定を表します。
    ''' </summary>
    Public Class ServiceSearchConfiguration
        ''' <summary>特別地域加算</summary>
        Private specialAreaAdder As String = String.Empty
        ''' <summary>中山間地域等の小規模事業所加算</summary>
        Private officedivision As String = String.Empty
        ''' <summary>中山間地域等提供加算</summary>
        Private areadivision As String = String.Empty
        ''' <summary>規模区分</summary>
        Private scaledivision As String = String.Empty
        ''' <summary>小規模事業所加算</summary>
        Private sybsgsn As String = String.Empty
        ''' <summary>同一建物減算</summary>
        Private smbldgsn As String = String.Empty
        ''' <summary>処遇改善加算</summary>
        Private syoguksn As String = String.Empty
        ''' <summary>特定処遇改善加算</summary>
        Private tokuteiSyoguksn As String = String.Empty
        ''' <summary>感染症特例加算</summary>
        Private kaigoKansenTokurei As String = String.Empty
        ''' <summary>感染症対応</summary>
        Private kansenTiaou As String = String.Empty
        ''' <summary>特定(V)</summary>
        Private tokuteiV As String = String.Empty
        ''' <summary>生活機能向上</summary>
        Private seikatuRiha As String = String.Empty
        ''' <summary>移行未定</summary>
        Private ikouMitei As String = String.Empty
        ''' <summary>ベースアップ等支援加算</summary>
        Private baseupSienKsn As String = String.Empty
        ''' <summary>業務継続計画未策定減算</summary>
        Private kaigoGyomuKeikakuMisakutei As String = String.Empty
        ''' <summary>高齢者虐待防止措置未実施減算</summary>
        Private kaigoKsyouService As String = String.Empty
        ''' <summary>サテライト体制</summary>
        Private kaigoSatelliteTaisei As String = String.Empty
        ''' <summary>施設類型</summary>
        Private facilityType As String = String.Empty
        ''' <summary>定員超過・人員欠如</summary>
        Private overLossType As String = String.Empty
        ''' <summary>利用定員</summary>
        Private riyouTeiinType As String = String.Empty
        ''' <summary>所要時間（下限）</summary>
        Private requiredStartTime As Short
        ''' <summary>所要時間（上限）</summary>
        Private requiredEndTime As Short
        ''' <summary>ターミナルケアマネジメント</summary>
        Private tercaremng As String = String.Empty
        ''' <summary>特定事業所加算(IV)</summary>
        Private ttjgsksn4 As String = String.Empty

        ''' <summary>特別地域加算を取得します。</summary>
        Public Function GetSpecialAreaAdder() As String
            ' Returns String.Empty on a new instance. The field initializers and the
            ' Nothing-to-empty setters together mean no string getter in this class returns
            ' Nothing.
            Return Me.specialAreaAdder
        End Function

        ''' <summary>特別地域加算を設定します。</summary>
        Public Sub SetSpecialAreaAdder(ByVal specialAreaAdder As String)
            ' If(x, String.Empty) replaces only Nothing; values such as "", " " and "0" are stored
            ' unchanged. An adder that was never set and one set to an empty string look the same
            ' to callers.
            Me.specialAreaAdder = If(specialAreaAdder, String.Empty)
        End Sub

        ''' <summary>中山間地域等の小規模事業所加算を取得します。</summary>
        Public Function GetOfficedivision() As String
            Return Me.officedivision
        End Function

        ''' <summary>中山間地域等の小規模事業所加算を設定します。</summary>
        Public Sub SetOfficedivision(ByVal officedivision As String)
            ' officedivision and areadivision are separate fields, so setting one leaves the other
            ' as it was.
            Me.officedivision = If(officedivision, String.Empty)
        End Sub

        ''' <summary>中山間地域等提供加算を取得します（SetAreadivision と同じ値。呼び出し側の綴りのまま）。</summary>
        Public Function GetAreaivision() As String
            Return Me.areadivision
        End Function

        ''' <summary>中山間地域等提供加算を設定します。</summary>
        Public Sub SetAreadivision(ByVal areadivision As String)
            Me.areadivision = If(areadivision, String.Empty)
        End Sub

        ''' <summary>規模区分を取得します。</summary>
        Public Function GetScaledivision() As String
            Return Me.scaledivision
        End Function

        ''' <summary>規模区分を設定します。</summary>
        Public Sub SetScaledivision(ByVal scaledivision As String)
            ' Kept as text; nothing maps the scale division to a number or checks it against a
            ' list.
            Me.scaledivision = If(scaledivision, String.Empty)
        End Sub

        ''' <summary>小規模事業所加算を取得します。</summary>
        Public Function GetSybsgsn() As String
            Return Me.sybsgsn
        End Function

        ''' <summary>小規模事業所加算を設定します。</summary>
        Public Sub SetSybsgsn(ByVal sybsgsn As String)
            Me.sybsgsn = If(sybsgsn, String.Empty)
        End Sub

        ''' <summary>同一建物減算を取得します。</summary>
        Public Function GetSmbldgsn() As String
            Return Me.smbldgsn
        End Function

        ''' <summary>同一建物減算を設定します。</summary>
        Public Sub SetSmbldgsn(ByVal smbldgsn As String)
            ' Adders and reductions share one storage form: a string that stays String.Empty until
            ' set. Nothing in storage tells an adder from a reduction.
            Me.smbldgsn = If(smbldgsn, String.Empty)
        End Sub

        ''' <summary>処遇改善加算を取得します。</summary>
        Public Function GetSyoguksn() As String
            Return Me.syoguksn
        End Function

        ''' <summary>処遇改善加算を設定します。</summary>
        Public Sub SetSyoguksn(ByVal syoguksn As String)
            ' Has its own field apart from the specific treatment improvement adder, so setting
            ' one never changes the other.
            Me.syoguksn = If(syoguksn, String.Empty)
        End Sub

        ''' <summary>特定処遇改善加算を取得します。</summary>
        Public Function GetTokuteiSyoguksn() As String
            Return Me.tokuteiSyoguksn
        End Function

        ''' <summary>特定処遇改善加算を設定します。</summary>
        Public Sub SetTokuteiSyoguksn(ByVal tokuteiSyoguksn As String)
            Me.tokuteiSyoguksn = If(tokuteiSyoguksn, String.Empty)
        End Sub

        ''' <summary>感染症特例加算を取得します。</summary>
        Public Function GetKaigoKansenTokurei() As String
            Return Me.kaigoKansenTokurei
        End Function

        ''' <summary>感染症特例加算を設定します。</summary>
        Public Sub SetKaigoKansenTokurei(ByVal kaigoKansenTokurei As String)
            Me.kaigoKansenTokurei = If(kaigoKansenTokurei, String.Empty)
        End Sub

        ''' <summary>感染症対応を取得します。</summary>
        Public Function GetKansenTiaou() As String
            Return Me.kansenTiaou
        End Function

        ''' <summary>感染症対応を設定します。</summary>
        Public Sub SetKansenTiaou(ByVal kansenTiaou As String)
            ' kaigoKansenTokurei and kansenTiaou are independent fields. A value set through one
            ' setter is not visible through the other getter.
            Me.kansenTiaou = If(kansenTiaou, String.Empty)
        End Sub

        ''' <summary>特定(V)を取得します。</summary>
        Public Function GetTokuteiV() As String
            Return Me.tokuteiV
        End Function

        ''' <summary>特定(V)を設定します。</summary>
        Public Sub SetTokuteiV(ByVal tokuteiV As String)
            ' Stored as given apart from the Nothing rule; no check links it to the treatment
            ' improvement values.
            Me.tokuteiV = If(tokuteiV, String.Empty)
        End Sub

        ''' <summary>生活機能向上を取得します。</summary>
        Public Function GetSeikatuRiha() As String
            Return Me.seikatuRiha
        End Function

        ''' <summary>生活機能向上を設定します。</summary>
        Public Sub SetSeikatuRiha(ByVal seikatuRiha As String)
            Me.seikatuRiha = If(seikatuRiha, String.Empty)
        End Sub

        ''' <summary>移行未定を取得します。</summary>
        Public Function GetIkouMitei() As String
            Return Me.ikouMitei
        End Function

        ''' <summary>移行未定を設定します。</summary>
        Public Sub SetIkouMitei(ByVal ikouMitei As String)
            Me.ikouMitei = If(ikouMitei, String.Empty)
        End Sub

        ''' <summary>ベースアップ等支援加算を取得します。</summary>
        Public Function GetBaseupSienKsn() As String
            Return Me.baseupSienKsn
        End Function

        ''' <summary>ベースアップ等支援加算を設定します。</summary>
        Public Sub SetBaseupSienKsn(ByVal baseupSienKsn As String)
            ' Like the other adders, it stays String.Empty until set and keeps any value that is
            ' not Nothing unchanged.
            Me.baseupSienKsn = If(baseupSienKsn, String.Empty)
        End Sub

        ''' <summary>業務継続計画未策定減算を取得します。</summary>
        Public Function GetKaigoGyomuKeikakuMisakutei() As String
            Return Me.kaigoGyomuKeikakuMisakutei
        End Function

        ''' <summary>業務継続計画未策定減算を設定します。</summary>
        Public Sub SetKaigoGyomuKeikakuMisakutei(ByVal kaigoGyomuKeikakuMisakutei As String)
            Me.kaigoGyomuKeikakuMisakutei = If(kaigoGyomuKeikakuMisakutei, String.Empty)
        End Sub

        ''' <summary>高齢者虐待防止措置未実施減算を取得します。</summary>
        Public Function GetKaigoKsyouService() As String
            Return Me.kaigoKsyouService
        End Function

        ''' <summary>高齢者虐待防止措置未実施減算を設定します。</summary>
        Public Sub SetKaigoKsyouService(ByVal kaigoKsyouService As String)
            ' A reduction value is stored in the same way as the adders: Nothing becomes
            ' String.Empty.
            Me.kaigoKsyouService = If(kaigoKsyouService, String.Empty)
        End Sub

        ''' <summary>サテライト体制を取得します。</summary>
        Public Function GetKaigoSatelliteTaisei() As String
            Return Me.kaigoSatelliteTaisei
        End Function

        ''' <summary>サテライト体制を設定します。</summary>
        Public Sub SetKaigoSatelliteTaisei(ByVal kaigoSatelliteTaisei As String)
            Me.kaigoSatelliteTaisei = If(kaigoSatelliteTaisei, String.Empty)
        End Sub

        ''' <summary>施設類型を取得します。</summary>
        Public Function GetFacilityType() As String
            Return Me.facilityType
        End Function

        ''' <summary>施設類型を設定します。</summary>
        Public Sub SetFacilityType(ByVal facilityType As String)
            ' The facility type is free text here, with no check that it fits the service being
            ' searched.
            Me.facilityType = If(facilityType, String.Empty)
        End Sub

        ''' <summary>定員超過・人員欠如を取得します。</summary>
        Public Function GetOverLossType() As String
            Return Me.overLossType
        End Function

        ''' <summary>定員超過・人員欠如を設定します。</summary>
        Public Sub SetOverLossType(ByVal overLossType As String)
            ' Over-capacity and staff shortage share this one string; the class does not split it
            ' into two values.
            Me.overLossType = If(overLossType, String.Empty)
        End Sub

        ''' <summary>利用定員を取得します。</summary>
        Public Function GetRiyouTeiinType() As String
            Return Me.riyouTeiinType
        End Function

        ''' <summary>利用定員を設定します。</summary>
        Public Sub SetRiyouTeiinType(ByVal riyouTeiinType As String)
            ' The capacity type is a String, unlike the numeric time bounds that follow, so it
            ' keeps leading zeros and spaces as given.
            Me.riyouTeiinType = If(riyouTeiinType, String.Empty)
        End Sub

        ''' <summary>所要時間（下限）を取得します。</summary>
        Public Function GetRequiredStartTime() As Short
            ' requiredStartTime is a Short with no initializer, so a new instance returns 0. A
            ' stored 0 cannot be told apart from a bound that was never set.
            Return Me.requiredStartTime
        End Function

        ''' <summary>所要時間（下限）を設定します。</summary>
        Public Sub SetRequiredStartTime(ByVal requiredStartTime As Short)
            ' Short values skip the Nothing rule. Any value from -32768 to 32767 is stored,
            ' negatives included.
            Me.requiredStartTime = requiredStartTime
        End Sub

        ''' <summary>所要時間（上限）を取得します。</summary>
        Public Function GetRequiredEndTime() As Short
            Return Me.requiredEndTime
        End Function

        ''' <summary>所要時間（上限）を設定します。</summary>
        Public Sub SetRequiredEndTime(ByVal requiredEndTime As Short)
            ' No check against the lower bound: SetRequiredStartTime(60) followed by
            ' SetRequiredEndTime(30) stores both values, and the two setters may run in either
            ' order.
            Me.requiredEndTime = requiredEndTime
        End Sub

        ''' <summary>ターミナルケアマネジメントを取得します。</summary>
        Public Function GetTercaremng() As String
            Return Me.tercaremng
        End Function

        ''' <summary>ターミナルケアマネジメントを設定します。</summary>
        Public Sub SetTercaremng(ByVal tercaremng As String)
            ' After the two Short fields, the string rule applies again: Nothing becomes
            ' String.Empty.
            Me.tercaremng = If(tercaremng, String.Empty)
        End Sub

        ''' <summary>特定事業所加算(IV)を取得します。</summary>
        Public Function GetTtjgsksn4() As String
            Return Me.ttjgsksn4
        End Function

        ''' <summary>特定事業所加算(IV)を設定します。</summary>
        Public Sub SetTtjgsksn4(ByVal ttjgsksn4 As String)
            ' The last setter, like every string setter here, keeps any value that is not Nothing
            ' unchanged, including leading or trailing spaces.
            Me.ttjgsksn4 = If(ttjgsksn4, String.Empty)
        End Sub

    End Class

End Namespace
