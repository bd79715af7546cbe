' Models long-term care insurance service kinds and the per-level payment limits each kind
' carries. InsuranceService resolves its kind from the service-kind master, picks a base-service
' expense rate, and copies limit amounts from an insurer's InsurancePayLimitMap into its own
' InsuranceServiceKindPayLimitBase. Whether those amounts go to the care levels or the support
' levels depends on the kind code and its service type. InsuranceServiceList builds one
' InsuranceService per kind code into a SortedList keyed by that code, and callers fetch or
' replace entries there. Limits are settled at construction and change afterwards only through the
' setters or by swapping in a whole new service.
Imports Business.Master.TO


Namespace Ledger.MInsurance.TO
	''' <summary>
	''' 介護保険サービスを表します。
	''' </summary>
	Public Class InsuranceService
		''' <summary>
		''' サービス種類設定クラス。
		''' </summary>
		Private currentServiceKind As ServiceKind

		''' <summary>
		''' 基準該当サービス費比率設定値。
		''' </summary>
		Private baseServiceExpenseRate As Short = 0

		''' <summary>
		''' 種類支給限度基準額クラス。
		''' </summary>
		Private kindPayLimitBase As InsuranceServiceKindPayLimitBase = New InsuranceServiceKindPayLimitBase()

#Region " サービス種類判定 "

		' 訪問介護
		''' <summary>11 : 訪問介護</summary>
		Friend Const ServiceKindCode11 As String = "11"

		' 訪問入浴介護
		''' <summary>12 : 訪問入浴介護</summary>
		Friend Const ServiceKindCode12 As String = "12"

		' 訪問看護
		''' <summary>13 : 訪問看護</summary>
		Friend Const ServiceKindCode13 As String = "13"

		' 訪問リハビリテーション
		''' <summary>14 : 訪問リハビリテーション</summary>
		Friend Const ServiceKindCode14 As String = "14"

		' 医師の居宅療養管理指導
		''' <summary>15 : 居宅療養管理指導</summary>
		Friend Const ServiceKindCode15 As String = "15"

		' 訪問マッサージ
		''' <summary>16 : 訪問マッサージ</summary>
		Friend Const ServiceKindCode16 As String = "16"

		' 通院等乗降介助
		''' <summary>17 : 通院等乗降介助</summary>
		Friend Const ServiceKindCode17 As String = "17"

		' 通所介護
		''' <summary>21 : 通所介護</summary>
		Friend Const ServiceKindCode21 As String = "21"

		' 通所リハビリテーション
		''' <summary>22 : 通所リハビリテーション</summary>
		Friend Const ServiceKindCode22 As String = "22"

		' 介護予防通所リハビリテーション
		''' <summary>2A : 介護予防通所リハビリテーション</summary>
		Friend Const ServiceKindCode2A As String = "2A"

		' 介護老人保健施設短期入所療養介護
		''' <summary>43 : 介護老人保健施設短期入所療養介護</summary>
		Friend Const ServiceKindCode43 As String = "43"

		' 認知症高齢者グループホーム短期入所生活介護
		''' <summary>71 : 認知症高齢者グループホーム短期入所生活介護</summary>
		Friend Const ServiceKindCode71 As String = "71"

		' 認知症高齢者グループホーム特定短期入所生活介護
		''' <summary>72 : 認知症高齢者グループホーム特定短期入所生活介護</summary>
		Friend Const ServiceKindCode72 As String = "72"

		' 居宅支援事業者（ケアプラン）
		''' <summary>61 : 居宅支援事業者（ケアプラン）</summary>
		Friend Const ServiceKindCode61 As String = "61"

		' 訪問介護予防事業
		''' <summary>62 : 訪問介護予防事業</summary>
		Friend Const ServiceKindCode62 As String = "62"

		' 通所介護予防事業
		''' <summary>63 : 通所介護予防事業</summary>
		Friend Const ServiceKindCode63 As String = "63"

		' 介護予防支援事業
		''' <summary>64 : 介護予防支援事業</summary>
		Friend Const ServiceKindCode64 As String = "64"

		' 介護予防居宅支援事業
		''' <summary>65 : 介護予防居宅支援事業</summary>
		Friend Const ServiceKindCode65 As String = "65"

        ' 基本チェックリスト
        ''' <summary>67 : 基本チェックリスト</summary>
        Friend Const ServiceKindCode67 As String = "67"

		' 特定施設入居者生活介護
		''' <summary>24 : 特定施設入居者生活介護</summary>
		Friend Const ServiceKindCode24 As String = "24"

		' 介護予防特定施設入居者生活介護
		''' <summary>25 : 介護予防特定施設入居者生活介護</summary>
		Friend Const ServiceKindCode25 As String = "25"

		' 介護複合型サービス（短期滞在）
		''' <summary>74 : 介護複合型サービス（短期滞在）</summary>
		Friend Const ServiceKindCode74 As String = "74"

		' 介護療養型医療施設
		''' <summary>46 : 介護療養型医療施設</summary>
		Friend Const ServiceKindCode46 As String = "46"

		' 訪問介護（区分等）（基準該当）
		''' <summary>23 : 訪問介護（区分等）（基準該当）</summary>
		Friend Const ServiceKindCode23 As String = "23"

		' 通所介護（区分等）（基準該当）
		''' <summary>26 : 通所介護（区分等）（基準該当）</summary>
		Friend Const ServiceKindCode26 As String = "26"

		' 訪問入浴介護（区分等）（基準該当）
		''' <summary>38 : 訪問入浴介護（区分等）（基準該当）</summary>
		Friend Const ServiceKindCode38 As String = "38"

		' 訪問リハビリテーション（区分等）（基準該当）
		''' <summary>39 : 訪問リハビリテーション（区分等）（基準該当）</summary>
		Friend Const ServiceKindCode39 As String = "39"

		' 短期入所生活介護
		''' <summary>27 : 短期入所生活介護</summary>
		Friend Const ServiceKindCode27 As String = "27"

		' 短期入所療養介護
		''' <summary>28 : 短期入所療養介護</summary>
		Friend Const ServiceKindCode28 As String = "28"

		' 介護予防短期入所生活介護
		''' <summary>76 : 介護予防短期入所生活介護</summary>
		Friend Const ServiceKindCode76 As String = "76"

		' 介護予防短期入所療養介護
		''' <summary>77 : 介護予防短期入所療養介護</summary>
		Friend Const ServiceKindCode77 As String = "77"

		'2013/03/05 AuthKind 復元対応 Add Start
        ' 認知症対応型共同生活介護
        ''' <summary>78 : 認知症対応型共同生活介護サービス種類コード</summary>
        Friend Const ServiceKindCode78 As String = "78"
		'2013/03/05 AuthKind 復元対応 Add End

		'2017/09/05 処遇改善加算情報の対応 Add Start
		' ２A : 介護予防通所リハビリテーション
		' ２B : 介護予防訪問リハビリテーション
		'　５５：介護予防居宅療養管理指導
		'　２６：通所介護（区分等）（基準該当）
		'　３９：訪問リハビリテーション（区分等）（基準該当）
		'　４３：介護老人保険施設短期入所療養介護（概算報酬額を計上）
		Friend Const ServiceKindCode2B As String = "2B"
		Friend Const ServiceKindCode55 As String = "55"
		'2017/09/05 処遇改善加算情報の対応 Add End

#End Region

		''' <summary>
		''' 事業所が実施できるサービスの種類コードであることを確認する静的なメソッド。
		''' </summary>
		''' <param name="serviceKindCode">種類コード</param>
		Public Shared Function CanUseServiceKindCode(ByVal serviceKindCode As String) As Boolean

			' Matching uses String.Equals, which is ordinal and case-sensitive, so "2a" is
			' rejected while "2A" passes. A Nothing argument throws NullReferenceException here
			' instead of returning False. Of the kind constants, 27, 28, 76, 77, 78 and 55 are
			' absent from this chain, so they return False even though InsuranceServiceList builds
			' entries for 27, 28 and 78.
			If serviceKindCode.Equals(ServiceKindCode11) OrElse _
			   serviceKindCode.Equals(ServiceKindCode12) OrElse _
			   serviceKindCode.Equals(ServiceKindCode13) OrElse _
			   serviceKindCode.Equals(ServiceKindCode14) OrElse _
			   serviceKindCode.Equals(ServiceKindCode15) OrElse _
			   serviceKindCode.Equals(ServiceKindCode16) OrElse _
			   serviceKindCode.Equals(ServiceKindCode17) OrElse _
			   serviceKindCode.Equals(ServiceKindCode21) OrElse _
			   serviceKindCode.Equals(ServiceKindCode22) OrElse _
			   serviceKindCode.Equals(ServiceKindCode2A) OrElse _
			   serviceKindCode.Equals(ServiceKindCode43) OrElse _
			   serviceKindCode.Equals(ServiceKindCode71) OrElse _
               serviceKindCode.Equals(ServiceKindCode72) OrElse _
			   serviceKindCode.Equals(ServiceKindCode62) OrElse _
			   serviceKindCode.Equals(ServiceKindCode63) OrElse _
			   serviceKindCode.Equals(ServiceKindCode64) OrElse _
               serviceKindCode.Equals(ServiceKindCode67) OrElse _
			   serviceKindCode.Equals(ServiceKindCode24) OrElse _
			   serviceKindCode.Equals(ServiceKindCode25) OrElse _
			   serviceKindCode.Equals(ServiceKindCode2B) OrElse _
			   serviceKindCode.Equals(ServiceKindCode74) OrElse _
			   serviceKindCode.Equals(ServiceKindCode46) OrElse _
			   serviceKindCode.Equals(ServiceKindCode61) OrElse _
			   serviceKindCode.Equals(ServiceKindCode65) OrElse _
			   serviceKindCode.Equals(ServiceKindCode23) OrElse _
			   serviceKindCode.Equals(ServiceKindCode26) OrElse _
			   serviceKindCode.Equals(ServiceKindCode38) OrElse _
			   serviceKindCode.Equals(ServiceKindCode39) _
			Then
				Return True
			End If

			' Reached by an empty string and by every code not listed above.
			Return False

		End Function

        ''' <summary>
        ''' インスタンスの初期化をする新しいインスタンスを生成します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        Public Sub New(ByVal serviceKindCode As String)
            ' Passes Nothing as the limit map, which sends the two-argument constructor into its
            ' branch that sets every limit amount to 0.
            Me.New(serviceKindCode, Nothing)
        End Sub

        ''' <summary>
        ''' インスタンスの初期化をする新しいインスタンスを生成します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="limitBase">保険者が適用する支給限度基準額ベース</param>
        Public Sub New(ByVal serviceKindCode As String, ByVal limitBase As InsurancePayLimitMap)
            ' Every accessor, Equals and GetHashCode read from this master object. Its code, not
            ' the constructor argument, is therefore what identifies the instance afterwards.
            currentServiceKind = Master.ServiceKindMaster.GetInstance().GetRecentServiceKind(serviceKindCode)
            ' The rate is 100 when the master entry allows a base-service expense rate and 0
            ' otherwise. SetBaseServiceExpenseRate can overwrite it later, and the value is never
            ' recomputed.
            If currentServiceKind.CanSetBseServiceExpenseRate() = True Then
                baseServiceExpenseRate = 100
            Else
                baseServiceExpenseRate = 0
            End If

            ' The seven level amounts are read from the map once, before branching. The kind
            ' constants double as level keys: "12" and "13" feed support levels 1 and 2, and "21"
            ' to "25" feed care levels 1 to 5. Neither needOfSupportAmount nor the jigyo amount is
            ' ever taken from the map.
            If limitBase IsNot Nothing Then
                'もしlimitBaseがサービス種類ごとの単位数対応になった場合、
                'この処理は雑。
                Dim Code12Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode12)

                'もしlimitBaseがサービス種類ごとの単位数対応になった場合、
                'この処理は雑。
                Dim Code13Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode13)

                'もしlimitBaseがサービス種類ごとの単位数対応になった場合、
                'この処理は雑。
                Dim Code21Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode21)

                'もしlimitBaseがサービス種類ごとの単位数対応になった場合、
                'この処理は雑。
                Dim Code22Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode22)

                'もしlimitBaseがサービス種類ごとの単位数対応になった場合、
                'この処理は雑。
                Dim Code23Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode23)

                'もしlimitBaseがサービス種類ごとの単位数対応になった場合、
                'この処理は雑。
                Dim Code24Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode24)

                'もしlimitBaseがサービス種類ごとの単位数対応になった場合、
                'この処理は雑。
                Dim Code25Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode25)

                ' This is the master's code. The COMMUNITY branch below switches on the constructor
                ' argument instead.
                Dim kindCode As String = currentServiceKind.GetServiceKindCode()
                ' Kinds 27, 28, 76 and 77 are matched on the master's code and skip the
                ' service-type switch, always taking the care-level layout. For example, if the
                ' map returns 1000 for "21", a kind-27 service answers 1000 to
                ' GetInsuranceServiceKindPayLimit("21") and 0 to
                ' GetInsuranceServiceKindPayLimit("12").
                If kindCode = ServiceKindCode27 _
                OrElse kindCode = ServiceKindCode28 _
                OrElse kindCode = ServiceKindCode76 _
                OrElse kindCode = ServiceKindCode77 Then
                    'サービス種類コードが２７、２８、７６、７７の場合
                    'これら四種の算定対象は要介護(1-5)なので
                    kindPayLimitBase.SetNeedOfSupportAmount(0)
                    ' The zero assignments restate the field initializers of the new
                    ' InsuranceServiceKindPayLimitBase, since each service creates its own
                    ' instance. Removing them would not change any stored value.
                    kindPayLimitBase.SetNeedOfSupport1Amount(0)
                    kindPayLimitBase.SetNeedOfSupport2Amount(0)
                    ' Care level N takes the map's amount for code 2N: 21 goes to care 1 and so on
                    ' up to 25 for care 5. Reordering these calls has no effect, because each
                    ' setter writes a separate field.
                    kindPayLimitBase.SetNeedOfCare1Amount(Code21Amount) '要介護１の団体限度額
                    kindPayLimitBase.SetNeedOfCare2Amount(Code22Amount) '要介護２の団体限度額
                    kindPayLimitBase.SetNeedOfCare3Amount(Code23Amount) '要介護３の団体限度額
                    kindPayLimitBase.SetNeedOfCare4Amount(Code24Amount) '要介護４の団体限度額
                    kindPayLimitBase.SetNeedOfCare5Amount(Code25Amount) '要介護５の団体限度額
                Else
                    'それ以外であれば
                    Dim kindServiceType As ServiceType = currentServiceKind.GetServiceType()
                    ' Only CARE, PRESERVATION and COMMUNITY are handled. Any other type leaves all
                    ' amounts at their initial 0.
                    Select Case kindServiceType
                        ' Care kinds get the same layout as the four kinds above: support levels
                        ' at 0 and care levels 1 to 5 from map codes 21 to 25.
                        Case ServiceType.Care
                            '種類コードが分類別「介護(1x,3x,7x)」の場合
                            kindPayLimitBase.SetNeedOfSupportAmount(0)
                            kindPayLimitBase.SetNeedOfSupport1Amount(0)
                            kindPayLimitBase.SetNeedOfSupport2Amount(0)
                            kindPayLimitBase.SetNeedOfCare1Amount(Code21Amount) '要介護１の団体限度額
                            kindPayLimitBase.SetNeedOfCare2Amount(Code22Amount) '要介護２の団体限度額
                            kindPayLimitBase.SetNeedOfCare3Amount(Code23Amount) '要介護３の団体限度額
                            kindPayLimitBase.SetNeedOfCare4Amount(Code24Amount) '要介護４の団体限度額
                            kindPayLimitBase.SetNeedOfCare5Amount(Code25Amount) '要介護５の団体限度額

                        ' Preventive kinds get the mirror layout: support levels 1 and 2 from map
                        ' codes 12 and 13, and every care level at 0. For example, if the map
                        ' returns 500 for "12", GetInsuranceServiceKindPayLimit("12") returns 500
                        ' and GetInsuranceServiceKindPayLimit("21") returns 0.
                        Case ServiceType.PRESERVATION
                            '種類コードが分類別「介護予防(2x)」の場合
                            kindPayLimitBase.SetNeedOfSupportAmount(0)
                            kindPayLimitBase.SetNeedOfSupport1Amount(Code12Amount) '要支援１の団体限度額
                            kindPayLimitBase.SetNeedOfSupport2Amount(Code13Amount) '要支援２の団体限度額
                            kindPayLimitBase.SetNeedOfCare1Amount(0)
                            kindPayLimitBase.SetNeedOfCare2Amount(0)
                            kindPayLimitBase.SetNeedOfCare3Amount(0)
                            kindPayLimitBase.SetNeedOfCare4Amount(0)
                            kindPayLimitBase.SetNeedOfCare5Amount(0)

                        ' COMMUNITY kinds are split by the constructor argument, not by the master's
                        ' code. A COMMUNITY kind listed in neither case keeps all amounts at 0.
                        Case ServiceType.COMMUNITY
                            Select Case serviceKindCode
                                ' 38, 71, 72 and 78 take the care-level layout, the same as the
                                ' Care branch.
                                Case ServiceKindCode38, _
                                    ServiceKindCode71, _
                                    ServiceKindCode72, _
                                    ServiceKindCode78
                                    '種類コードが分類別「共用(3A,7x)※通所介護は介護(7x)と予防(7x)あり」の場合
                                    kindPayLimitBase.SetNeedOfSupportAmount(0)
                                    kindPayLimitBase.SetNeedOfSupport1Amount(0)
                                    kindPayLimitBase.SetNeedOfSupport2Amount(0)
                                    kindPayLimitBase.SetNeedOfCare1Amount(Code21Amount) '要介護１の団体限度額
                                    kindPayLimitBase.SetNeedOfCare2Amount(Code22Amount) '要介護２の団体限度額
                                    kindPayLimitBase.SetNeedOfCare3Amount(Code23Amount) '要介護３の団体限度額
                                    kindPayLimitBase.SetNeedOfCare4Amount(Code24Amount) '要介護４の団体限度額
                                    kindPayLimitBase.SetNeedOfCare5Amount(Code25Amount) '要介護５の団体限度額

                                ' These shared kinds take the support-level amounts, as in the
                                ' PRESERVATION branch.
                                Case ServiceKindCode39, _
                                    ServiceKindCode74
                                    '種類コードが分類別「共用(3B,7D)」の場合
                                    kindPayLimitBase.SetNeedOfSupportAmount(0)
                                    kindPayLimitBase.SetNeedOfSupport1Amount(Code12Amount) '要支援１の団体限
                                    kindPayLimitBase.SetNeedOfSupport2Amount(Code13Amount) '要支援２の団体限
                                    kindPayLimitBase.SetNeedOfCare1Amount(0)
                                    kindPayLimitBase.SetNeedOfCare2Amount(0)
                                    kindPayLimitBase.SetNeedOfCare3Amount(0)
                                    kindPayLimitBase.SetNeedOfCare4Amount(0)
                                    kindPayLimitBase.SetNeedOfCare5Amount(0)
                                Case Else
                            End Select
                        Case Else
                            '例外的パターン
                    End Select
                End If
            Else
                '支給限度基準額ベースは利用しない。
                kindPayLimitBase.SetNeedOfSupportAmount(0) '要支援(合算)単位数
                ' Without a map, every level is 0, so GetInsuranceServiceKindPayLimit returns 0
                ' for any code. InsuranceServiceList takes this path for kinds 43, 46, 61 and 65.
                kindPayLimitBase.SetNeedOfSupport1Amount(0) '要支援１の団体限度額
                kindPayLimitBase.SetNeedOfSupport2Amount(0) '要支援２の団体限度額
                kindPayLimitBase.SetNeedOfCare1Amount(0) '要介護１の団体限度額
                kindPayLimitBase.SetNeedOfCare2Amount(0) '要介護２の団体限度額
                kindPayLimitBase.SetNeedOfCare3Amount(0) '要介護３の団体限度額
                kindPayLimitBase.SetNeedOfCare4Amount(0) '要介護４の団体限度額
                kindPayLimitBase.SetNeedOfCare5Amount(0) '要介護５の団体限度額

            End If
        End Sub

		''' <summary>
		''' サービス種類コードを取得します。
		''' </summary>
		''' <returns>サービス種類コード</returns>
		Public Function GetServiceKindCode() As String
			' ModifyInsuranceService uses this value as the list key, while the list constructor
			' keys each entry by the constant it passed in. The two keys agree only when the
			' master returns the same code it was asked for.
			Return currentServiceKind.GetServiceKindCode()
		End Function

		''' <summary>
		''' サービス種類名を取得します。
		''' </summary>
		''' <returns>サービス種類名</returns>
		Public Function GetServiceKindName() As String
			' Read straight from the master entry; nothing is cached on this instance.
			Return currentServiceKind.GetServiceKindName()
		End Function

		''' <summary>
		''' サービス種類を取得します。
		''' </summary>
		''' <returns>サービス種類</returns>
		Public Function GetServiceKind() As ServiceKind
			Return currentServiceKind
		End Function

		''' <summary>
		''' 基準該当サービス費比率を取得します。
		''' </summary>
		''' <returns>基準該当サービス費比率</returns>
		Public Function GetBaseServiceExpenseRate() As Short
			Return baseServiceExpenseRate
		End Function

		''' <summary>
		''' 種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetInsuranceServiceKindPayLimitBase() As InsuranceServiceKindPayLimitBase
			' Returns the held InsuranceServiceKindPayLimitBase object itself. Setter calls made
			' on the result change this service's limits and are seen by
			' GetInsuranceServiceKindPayLimit and ToString.
			Return kindPayLimitBase
		End Function

		''' <summary>
		''' 種類支給限度基準額を取得します。
		''' </summary>
		''' <param name="code">段階別支給限度額の応対コード</param>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetInsuranceServiceKindPayLimit(ByVal code As String) As Integer
			' Delegates to GetLimitAmount, so only level codes 12, 13, 21 to 25 and "06" return a
			' stored amount. Every other code returns 0, and so does needOfSupportAmount, which
			' has no code of its own.
			Return kindPayLimitBase.GetLimitAmount(code)
		End Function

		''' <summary>
		''' 基準該当サービス費比率を設定します。
		''' </summary>
		''' <param name="rate">基準該当サービス費比率</param>
		Public Sub SetBaseServiceExpenseRate(ByVal rate As Short)
			' No range check: any Short is stored, including negative values and values other than
			' 0 or 100.
			Me.baseServiceExpenseRate = rate
		End Sub

		''' <summary>
		''' 種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="kindPayLimitBase">種類支給限度基準額</param>
		Public Sub SetInsuranceServiceKindPayLimitBase(ByVal kindPayLimitBase As InsuranceServiceKindPayLimitBase)
			' Replaces the reference the service holds. After a Nothing argument,
			' GetInsuranceServiceKindPayLimit and ToString throw NullReferenceException.
			Me.kindPayLimitBase = kindPayLimitBase
		End Sub

		''' <summary>
		''' 対象オブジェクトと比較して、その値が等しいかどうかを示します。
		''' </summary>
		''' <param name="obj">比較する相手のオブジェクト</param>
		''' <returns>同一なら「true」。そうでなければ「false」。</returns>
		Public Overrides Function Equals(ByVal obj As Object) As Boolean
			' TypeOf on Nothing yields False, so comparing with Nothing returns False instead of
			' throwing.
			If (Not (TypeOf obj Is InsuranceService)) Then
				Return False
			End If

			Dim service As InsuranceService = DirectCast(obj, InsuranceService)
			' Identity rests only on the master's kind code. Two services with the same code but
			' different rates or limits compare equal, and GetHashCode hashes the same string, so
			' hashed collections treat them as one key.
			If Me.currentServiceKind.GetServiceKindCode().Equals(service.currentServiceKind.GetServiceKindCode()) Then
				Return True
			End If
			Return False
		End Function

		''' <summary>
		''' ハッシュコードを返します。
		''' </summary>
		''' <returns>このインスタンスのハッシュ コード。</returns>
		Public Overrides Function GetHashCode() As Integer
			Return Me.currentServiceKind.GetServiceKindCode().GetHashCode()
		End Function

		''' <summary>
		''' 文字列表現を返します。
		''' </summary>
		''' <returns>文字列表現</returns>
		Public Overrides Function ToString() As String
			' Each line ends with vbNewLine. The nested limit block already ends in vbCrLf, so a
			' blank line appears before the closing dashes.
			Dim sb As Text.StringBuilder = New Text.StringBuilder()
			sb.Append("サービス種類コード　　：" + Me.currentServiceKind.GetServiceKindCode() + vbNewLine)
			sb.Append("サービス種類名称　　　：" + Me.currentServiceKind.GetServiceKindName() + vbNewLine)
			sb.Append("基準該当サービス費比率：" + CStr(Me.baseServiceExpenseRate) + vbNewLine)
			sb.Append("--- 種類支給限度基準 ---" + vbNewLine)
			' Throws NullReferenceException if the limit object was replaced with Nothing through
			' SetInsuranceServiceKindPayLimitBase.
			sb.Append(Me.kindPayLimitBase.ToString() + vbNewLine)
			sb.Append("--------------" + vbNewLine)
			Return sb.ToString()
		End Function

	End Class

	''' <summary>
	''' 介護保険サービス種類支給限度基準額のリストです。
	''' </summary>
	Public Class InsuranceServiceKindPayLimitBase
		''' <summary>経過的要介護限度基準額</summary>
		Private needOfSupportAmount As Integer = 0
		''' <summary>要支援１の種類支給限度基準額設定値</summary>
		Private needOfSupport1Amount As Integer = 0
		'''<summary>要支援２の種類支給限度基準額設定値</summary>
		Private needOfSupport2Amount As Integer = 0
		''' <summary>要介護１の種類支給限度基準額設定値</summary>
		Private needOfCare1Amount As Integer = 0
		'''<summary>要介護２の種類支給限度基準額設定値</summary>
		Private needOfCare2Amount As Integer = 0
		'''<summary>要介護３の種類支給限度基準額設定値</summary>
		Private needOfCare3Amount As Integer = 0
		'''<summary>要介護４の種類支給限度基準額設定値</summary>
		Private needOfCare4Amount As Integer = 0
		'''<summary>要介護５の種類支給限度基準額設定値</summary>
		Private needOfCare5Amount As Integer = 0

		'2009/08/26 障害事業者請求返戻対応 Add Start
		Private needOfJigyoAmount As Integer = 0
		'2009/08/26 障害事業者請求返戻対応 Add End

		''' <summary>
		''' 種類支給限度基準額を取得します。
		''' </summary>
		''' <param name="code">段階別支給限度額の応対コード</param>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetLimitAmount(ByVal code As String) As Integer
			' Maps a level code to one field: "12" to support 1, "13" to support 2, "21" to "25"
			' to care 1 to 5, and "06" to the jigyo amount. Unknown codes, the empty string and
			' Nothing all fall to Case Else and return 0, so a stored 0 cannot be told apart from
			' an unrecognised code.
			Select Case code
				Case InsuranceService.ServiceKindCode12
					Return Me.GetNeedOfSupport1Amount()
				Case InsuranceService.ServiceKindCode13
                    Return Me.GetNeedOfSupport2Amount()
                Case InsuranceService.ServiceKindCode21
                    Return Me.GetNeedOfCare1Amount()
                Case InsuranceService.ServiceKindCode22
                    Return Me.GetNeedOfCare2Amount()
                Case InsuranceService.ServiceKindCode23
                    Return Me.GetNeedOfCare3Amount()
                Case InsuranceService.ServiceKindCode24
                    Return Me.GetNeedOfCare4Amount()
                Case InsuranceService.ServiceKindCode25
                    Return Me.GetNeedOfCare5Amount()
                    '2009/08/26 障害事業者請求返戻対応 Add Start
                Case "06"
                    Return Me.GetNeedOfJigyoAmount()
                    '2009/08/26 障害事業者請求返戻対応 Add End
                Case Else
                    Return 0
            End Select
        End Function

		''' <summary>
		''' 経過的要介護の種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetNeedOfSupportAmount() As Integer
			' GetLimitAmount has no code for this field, so reading it back requires this getter.
			Return Me.needOfSupportAmount
		End Function

		''' <summary>
		''' 要支援１の種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetNeedOfSupport1Amount() As Integer
			Return Me.needOfSupport1Amount
		End Function

		''' <summary>
		''' 要支援２の種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetNeedOfSupport2Amount() As Integer
			Return Me.needOfSupport2Amount
		End Function

		''' <summary>
		''' 要介護１の種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetNeedOfCare1Amount() As Integer
			Return Me.needOfCare1Amount
		End Function

		''' <summary>
		''' 要介護２の種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetNeedOfCare2Amount() As Integer
			Return Me.needOfCare2Amount
		End Function

		''' <summary>
		''' 要介護３の種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetNeedOfCare3Amount() As Integer
			Return Me.needOfCare3Amount
		End Function

		''' <summary>
		''' 要介護４の種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetNeedOfCare4Amount() As Integer
			Return Me.needOfCare4Amount
		End Function

		''' <summary>
		''' 要介護５の種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetNeedOfCare5Amount() As Integer
			Return Me.needOfCare5Amount
		End Function

		''' <summary>
		''' 経過的要介護の種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="limit">種類支給限度基準額</param>
		Public Sub SetNeedOfSupportAmount(ByVal limit As Integer)
			' The setters store any Integer without validation, so negative amounts are kept as
			' given.
			Me.needOfSupportAmount = limit
		End Sub

		''' <summary>
		''' 要支援１の種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="limit">種類支給限度基準額</param>
		Public Sub SetNeedOfSupport1Amount(ByVal limit As Integer)
			Me.needOfSupport1Amount = limit
		End Sub

		''' <summary>
		''' 要支援２の種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="limit">種類支給限度基準額</param>
		Public Sub SetNeedOfSupport2Amount(ByVal limit As Integer)
			Me.needOfSupport2Amount = limit
		End Sub

		''' <summary>
		''' 要介護１の種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="limit">種類支給限度基準額</param>
		Public Sub SetNeedOfCare1Amount(ByVal limit As Integer)
			Me.needOfCare1Amount = limit
		End Sub

		''' <summary>
		''' 要介護２の種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="limit">種類支給限度基準額</param>
		Public Sub SetNeedOfCare2Amount(ByVal limit As Integer)
			Me.needOfCare2Amount = limit
		End Sub

		''' <summary>
		''' 要介護３の種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="limit">種類支給限度基準額</param>
		Public Sub SetNeedOfCare3Amount(ByVal limit As Integer)
			Me.needOfCare3Amount = limit
		End Sub

		''' <summary>
		''' 要介護４の種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="limit">種類支給限度基準額</param>
		Public Sub SetNeedOfCare4Amount(ByVal limit As Integer)
			Me.needOfCare4Amount = limit
		End Sub

		''' <summary>
		''' 要介護５の種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="limit">種類支給限度基準額</param>
		Public Sub SetNeedOfCare5Amount(ByVal limit As Integer)
			Me.needOfCare5Amount = limit
		End Sub

		'2009/08/26 障害事業者請求返戻対応 Add Start
		''' <summary>
		''' 事業対象の種類支給限度基準額を取得します。
		''' </summary>
		''' <returns>種類支給限度基準額</returns>
		Public Function GetNeedOfJigyoAmount() As Integer
			' Stays 0 for every service built by InsuranceService's constructor, because no branch
			' there sets it.
			Return Me.needOfJigyoAmount
		End Function

		''' <summary>
		''' 事業対象の種類支給限度基準額を設定します。
		''' </summary>
		''' <param name="limit">種類支給限度基準額</param>
		Public Sub SetNeedOfJigyoAmount(ByVal limit As Integer)
			Me.needOfJigyoAmount = limit
		End Sub
		'2009/08/26 障害事業者請求返戻対応 Add End

		''' <summary>
		''' 介護保険サービス種類支給限度基準額の文字列表現を返します。
		''' </summary>
		''' <returns>文字列表現</returns>
		Public Overrides Function ToString() As String
			' Uses vbCrLf for each line, including the last, unlike InsuranceService.ToString,
			' which uses vbNewLine.
			Dim sb As Text.StringBuilder = New Text.StringBuilder()
			sb.Append("経過的要介護の種類支給限度基準額：" + CStr(Me.needOfSupportAmount) + vbCrLf)
			sb.Append("要支援１の種類支給限度基準額　　：" + CStr(Me.needOfSupport1Amount) + vbCrLf)
			sb.Append("要支援２の種類支給限度基準額　　：" + CStr(Me.needOfSupport2Amount) + vbCrLf)
			sb.Append("要介護１の種類支給限度基準額　　：" + CStr(Me.needOfCare1Amount) + vbCrLf)
			sb.Append("要介護２の種類支給限度基準額　　：" + CStr(Me.needOfCare2Amount) + vbCrLf)
			sb.Append("要介護３の種類支給限度基準額　　：" + CStr(Me.needOfCare3Amount) + vbCrLf)
			sb.Append("要介護４の種類支給限度基準額　　：" + CStr(Me.needOfCare4Amount) + vbCrLf)
			sb.Append("要介護５の種類支給限度基準額　　：" + CStr(Me.needOfCare5Amount) + vbCrLf)

			'2009/08/26 障害事業者請求返戻対応 Add Start 暫定
			sb.Append("事業対象者の支給限度基準額　　：" + CStr(Me.needOfJigyoAmount) + vbCrLf)
			'2009/08/26 障害事業者請求返戻対応 Add End
			Return sb.ToString()
		End Function

	End Class

	''' <summary>
	''' 介護保険サービス種リストサービス列を表します。
	''' </summary>
	Public Class InsuranceServiceList
		Implements IInsuranceServiceList

		''' <summary>
		''' 介護保険サービスを格納するListを定義します。
		''' </summary>
		''' <param name="insuranceServices">List</param>
		Private insuranceServices As SortedList = New SortedList()

		''' <summary>
		''' インスタンスの初期化をする新しいインスタンスを生成します。
		''' </summary>
		Friend Sub New()

		End Sub

		''' <summary>
		''' インスタンスの初期化をする新しいインスタンスを生成します。
		''' </summary>
		Public Sub New(ByVal limitBase As InsurancePayLimitMap)
			' Builds 31 entries, each keyed by the same constant passed to its service.
			' SortedList.Add throws ArgumentException on a repeated key, so listing a code twice
			' here makes construction fail. Kinds 76, 77 and 55 get no entry, and
			' GetInsuranceService returns Nothing for them.
			insuranceServices.Add(InsuranceService.ServiceKindCode11, New InsuranceService(InsuranceService.ServiceKindCode11, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode12, New InsuranceService(InsuranceService.ServiceKindCode12, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode13, New InsuranceService(InsuranceService.ServiceKindCode13, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode14, New InsuranceService(InsuranceService.ServiceKindCode14, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode15, New InsuranceService(InsuranceService.ServiceKindCode15, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode16, New InsuranceService(InsuranceService.ServiceKindCode16, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode17, New InsuranceService(InsuranceService.ServiceKindCode17, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode21, New InsuranceService(InsuranceService.ServiceKindCode21, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode22, New InsuranceService(InsuranceService.ServiceKindCode22, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode2A, New InsuranceService(InsuranceService.ServiceKindCode2A, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode23, New InsuranceService(InsuranceService.ServiceKindCode23, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode27, New InsuranceService(InsuranceService.ServiceKindCode27, limitBase))
			'上記はInsuranceDistrictMap.insuranceDistrictMapのコメント内にある運用を実現するためにはNothingの方がいいので、
			'null object導入の際には第二引数を渡さないようにする。
			insuranceServices.Add(InsuranceService.ServiceKindCode43, New InsuranceService(InsuranceService.ServiceKindCode43))
			insuranceServices.Add(InsuranceService.ServiceKindCode24, New InsuranceService(InsuranceService.ServiceKindCode24, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode25, New InsuranceService(InsuranceService.ServiceKindCode25, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode2B, New InsuranceService(InsuranceService.ServiceKindCode2B, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode26, New InsuranceService(InsuranceService.ServiceKindCode26, limitBase))
			' Like 43, kinds 46, 61 and 65 are built without the map, so every limit amount in
			' them stays 0.
			insuranceServices.Add(InsuranceService.ServiceKindCode46, New InsuranceService(InsuranceService.ServiceKindCode46))
			insuranceServices.Add(InsuranceService.ServiceKindCode61, New InsuranceService(InsuranceService.ServiceKindCode61))
			insuranceServices.Add(InsuranceService.ServiceKindCode62, New InsuranceService(InsuranceService.ServiceKindCode62, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode63, New InsuranceService(InsuranceService.ServiceKindCode63, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode64, New InsuranceService(InsuranceService.ServiceKindCode64, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode65, New InsuranceService(InsuranceService.ServiceKindCode65))
            insuranceServices.Add(InsuranceService.ServiceKindCode67, New InsuranceService(InsuranceService.ServiceKindCode67, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode28, New InsuranceService(InsuranceService.ServiceKindCode28, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode38, New InsuranceService(InsuranceService.ServiceKindCode38, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode39, New InsuranceService(InsuranceService.ServiceKindCode39, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode71, New InsuranceService(InsuranceService.ServiceKindCode71, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode72, New InsuranceService(InsuranceService.ServiceKindCode72, limitBase))
			insuranceServices.Add(InsuranceService.ServiceKindCode74, New InsuranceService(InsuranceService.ServiceKindCode74, limitBase))
			'2013/03/05 AuthKind 復元対応 Add Start
			insuranceServices.Add(InsuranceService.ServiceKindCode78, New InsuranceService(InsuranceService.ServiceKindCode78, limitBase))
			'2013/03/05 AuthKind 復元対応 Add End
		End Sub

		''' <summary>
		''' すべての保険サービスをリストで返します。
		''' </summary>
		''' <returns>保険サービスが格納されたリスト</returns>
		Public Function GetAllInsuranceServies() As IList Implements IInsuranceServiceList.GetAllInsuranceServies
			' SortedList.GetValueList returns a read-only view of the values in the list's key
			' order. Entries cannot be added or removed through it; ModifyInsuranceService is the
			' way to change them.
			Return insuranceServices.GetValueList()
		End Function

		''' <summary>
		''' 介護保険サービス列から指定されたサービス種類の介護保険サービスを返す。
		''' </summary>
		''' <param name="serviceKindCode">サービス種類コード</param>
		''' <returns>介護保険サービス</returns>
		Public Function GetInsuranceService(ByVal serviceKindCode As String) As InsuranceService Implements IInsuranceServiceList.GetInsuranceService
			' Scans the keys linearly with String.Equals instead of indexing the SortedList. An
			' unknown code or Nothing returns Nothing instead of throwing.
			For Each key As String In insuranceServices.Keys
				If key.Equals(serviceKindCode) Then
					Return DirectCast(insuranceServices.Item(key), InsuranceService)
				End If
			Next
			Return Nothing
		End Function

		''' <summary>
		'''　指定された介護保険サービスと同一の種別コードを持つサービスを差し替える。
		''' </summary>
		''' <param name="service">差し替える介護保険サービス</param>
		Public Sub ModifyInsuranceService(ByVal service As InsuranceService) Implements IInsuranceServiceList.ModifyInsuranceService
			' Remove does nothing for an absent key, so this call both replaces and inserts.
			' Removing first is needed because SortedList.Add throws ArgumentException on a key
			' already present. A Nothing service throws NullReferenceException here, before
			' anything is removed.
			insuranceServices.Remove(service.GetServiceKindCode())
			' The key is read again from the master code, so the new entry sits under whatever
			' code the service's master entry reports.
			insuranceServices.Add(service.GetServiceKindCode(), service)
		End Sub

	End Class

End Namespace
