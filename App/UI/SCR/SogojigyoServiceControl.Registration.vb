' Builds an enterprise service record from the values on this registration control and returns it
' as a care service. AssembleCareService reads the key fields, unit and count settings,
' eligibility checkboxes and the selected addition category. It fills the service and the control
' and search configuration objects it obtains from that service. Later steps read values set
' earlier: the change type depends on the unitage type, and both master controller lookups receive
' the partly filled service. The screen is only read; no control is changed.
Option Explicit On
Option Strict On

Imports EnterpriseServiceType = Business.Master.TO.EnterpriseServiceType

Namespace UI.SCR
Partial Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister
    ''' <summary>
    ''' 画面内容から事業者サービスを返します。
    ''' </summary>
    ''' <returns>サービス(事業所サービス)</returns>
    ''' <remarks></remarks>
    Friend Function AssembleCareService() As Business.Master.TO.CareService Implements IServiceRegister.AssembleCareService

        ' A new service is created on each call, so any field not set on a given path is left as
        ' the new object holds it; for example, the unitage type stays unset when the selected
        ' category code matches neither list further down.
        Dim service As New Business.Master.TO.EnterpriseService
        ' Control and search settings are written only through these two objects and nothing below
        ' assigns them back to service, so they must be the service's own configuration for the
        ' values to travel with it.
        Dim controlConfig As Business.Master.TO.ServiceControlConfiguration = service.GetControlConfiguration()
        Dim searchConfig As Business.Master.TO.ServiceSearchConfiguration = service.GetSearchConfiguration()

        'サービスKey情報
        service.SetInsuranceNo(insuranceNo)
        ' The kind code is set early because the user capacity block and the final rate-type
        ' switch both branch on GetServiceKindCode, and both controller lookups receive this
        ' service.
        service.SetServiceKindCode(Me.GetSelectedServiceKind.GetServiceKindCode())
        service.SetServiceItemCode(ied_Code.Text)
        ' The start date string is later cut to its first six characters and compared with
        ' year-month strings such as "202406", so it must be at least six characters long or
        ' Substring throws.
        service.SetStartDate(Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True))
        ' The end date is converted with False where the start uses True; only the start date is
        ' inspected later in this method.
        service.SetEndDate(Util.DateUtil.ToDominicalDate(idt_KikanEnd.JapaneseDate, False))

        'サービス略称
        service.SetServiceName(ied_ServiceRyakusyo.Text)

        '単位数
        If icmb_Kubun.SelectedIndex = -1 Then
            ' With no category selected, the unit count comes straight from inm_Tani and the rate
            ' field is ignored.
            service.SetUnitage(Convert.ToInt32(inm_Tani.Value))
        Else
            ' The selected entry's category code is read from SubItems at the selected index; the
            ' same lookup is repeated in each later category switch.
            Select Case CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex))
                ' These codes are rate-style additions and are stored as ten times the entered
                ' rate, so 2.5 becomes 25; Convert.ToInt32 rounds any remaining fraction to the
                ' nearest integer with halves going to even, so 1.25 becomes 12.
                Case "14", "15", "16", "17", "18", "30", "31", "41", "46", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "65", "66", "67", "68", "69"
                    '加算率の場合は10倍で計算
                    service.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                Case Else
                    ' Other codes, including 01, 10, 11 and 25, store the rate as entered; code 25
                    ' is overwritten with a negative value further down.
                    service.SetUnitage(Convert.ToInt32(inm_Rate.Value))
            End Select
        End If

        '単位数単位
        If icmb_Tani.SelectedIndex > -1 Then
            ' Any selection, including index 0, supplies a calculation unit code.
            service.SetCalcUnit(CStr(icmb_Tani.SubItems(icmb_Tani.SelectedIndex)))
        Else
            service.SetCalcUnit(String.Empty)
        End If

        '回数
        service.SetLimitCount(Convert.ToInt32(inm_Kaisu.Value))

        '回数期間
        If icmb_KaisuuLmtTrm.SelectedIndex > 0 Then
            ' Unlike the unit combo, index 0 counts as no period here: only entries after the
            ' first give a code, so the first entry and no selection both store an empty string.
            service.SetCalcPriod(CStr(icmb_KaisuuLmtTrm.SubItems(icmb_KaisuuLmtTrm.SelectedIndex)))
        Else
            service.SetCalcPriod(String.Empty)
        End If

        '対象サービスとして利用日数等を計算（"1"）否（"0"）
        If Me.rdo_Taisyo2.Checked = True Then
            ' The supply limit type is "1" only when the second target option is checked; every
            ' other state of the radio group gives "0".
            controlConfig.SetSupplyLimitType("1")
        Else
            controlConfig.SetSupplyLimitType("0")
        End If

        '給付率
        service.SetBenefitRate(Convert.ToInt16(inm_Kyufuritsu.Value))

        '利用者負担額
        service.SetUserWeightedAmount(Convert.ToInt32(inm_RiyosyaFtnGaku.Value))

        '事業対象者
        service.SetJigyoTaisyo(boolToInt(chk_Jigyotaisyousya.Checked).ToString())

        '要支援1
        service.SetNeedOfSupport1(boolToInt(chk_Shien1.Checked).ToString())

        '要支援2
        service.SetNeedOfSupport2(boolToInt(chk_Shien2.Checked).ToString())

        '要介護1
        service.SetNeedOfCare1(boolToInt(chk_Kaigo1.Checked).ToString())

        '要介護2
        service.SetNeedOfCare2(boolToInt(chk_Kaigo2.Checked).ToString())

        '要介護3
        service.SetNeedOfCare3(boolToInt(chk_Kaigo3.Checked).ToString())

        '要介護4
        service.SetNeedOfCare4(boolToInt(chk_Kaigo4.Checked).ToString())

        '要介護5
        service.SetNeedOfCare5(boolToInt(chk_Kaigo5.Checked).ToString())

        '作成日付
        service.SetCreateYMD(Format(Now, "yyyyMMdd"))

        '備考条件
        service.SetRemarksCondition("99")

        ' A selected category chooses the special-area, office and area flags and the addition
        ' sub-code; a code listed in neither switch leaves all of these unset.
        If icmb_Kubun.SelectedIndex > -1 Then
            '略称
            Select Case CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex))
                Case "01" '短期訪問型通所介護事業
                    searchConfig.SetSpecialAreaAdder("2")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                ' Codes 01, 10 and 11 each set "2" on exactly one of the three flags: special
                ' area, office division and area division respectively. All other listed codes set
                ' all three to "0".
                Case "10" '介護職員処遇改善加算
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("2")
                    searchConfig.SetAreadivision("0")
                Case "11" '地域単価
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("2")
                Case "14" '個別機能訓練加算２　1①イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    ' Start months are compared as six-digit strings; for equal-length digit
                    ' strings CompareTo orders them like the numbers, so every month lands in
                    ' exactly one branch: "202405" and earlier give "2", "202406" and later give
                    ' "9".
                    If service.GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                        searchConfig.SetSyoguksn("2")
                    ElseIf service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("9")
                    End If
                Case "15" '個別機能訓練加算２　1②イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    searchConfig.SetSyoguksn("3")
                    ' Codes 15 and 16 also carry a second unit count from inm_Rate2, taken as
                    ' entered without the tenfold scaling applied to inm_Rate.
                    service.SetUnitageSyoguksn(Convert.ToInt32(inm_Rate2.Value))
                Case "16" '個別機能訓練加算２　1②ロ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    searchConfig.SetSyoguksn("4")
                    service.SetUnitageSyoguksn(Convert.ToInt32(inm_Rate2.Value))
                Case "17" '個別機能訓練加算２　2①イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    ' Code 17 uses the same month split as code 14, giving "5" up to "202405" and
                    ' "8" from "202406".
                    If service.GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                        searchConfig.SetSyoguksn("5")
                    ElseIf service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("8")
                    End If
                Case "18" '個別機能訓練加算２　2②イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    ' Code 18 uses the same split again, giving "6" up to "202405" and "7" from
                    ' "202406".
                    If service.GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                        searchConfig.SetSyoguksn("6")
                    ElseIf service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("7")
                    End If
                ' Codes 30 and 31 set a separate specific sub-code field instead of the one used
                ' by codes 14 to 18.
                Case "30" '口腔機能  1
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    searchConfig.SetTokuteiSyoguksn("2")
                Case "31" '栄養スク  2
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    searchConfig.SetTokuteiSyoguksn("3")
                Case "25" '同一建物减算（y0割）
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    searchConfig.SetSmbldgsn("2")
                    ' The negative count is built as text by putting a minus sign before the
                    ' rate's string form, so a rate of 5 is stored as -5; this replaces the value
                    ' set in the unit count step.
                    service.SetUnitage(CInt("-" & inm_Rate.Value.ToString))
                Case "41" '介護関連機器
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    searchConfig.SetKaigoKansenTokurei("2")
                    ' This repeats the tenfold scaling already applied to code 41 in the unit
                    ' count step, so the stored value does not change.
                    service.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                Case "46" 'ベースアップ等支援
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    searchConfig.SetBaseupSienKsn("2")
                Case "49" 'リハビリテーション提供体制加算(I)イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    ' Codes 49 to 63 set a letter sub-code only when the start month is "202406"
                    ' or later; an earlier start month leaves the sub-code unset.
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("A")
                    End If
                Case "50" 'リハビリテーション提供体制加算(I)ロ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("B")
                    End If
                Case "51" 'リハビリテーション提供体制加算(I)ハ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("C")
                    End If
                Case "52" 'リハビリテーション提供体制加算(II)イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("D")
                    End If
                Case "53" 'リハビリテーション提供体制加算(II)ロ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("E")
                    End If
                Case "54" 'リハビリテーション提供体制加算(II)ハ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("F")
                    End If
                Case "55" 'リハビリテーション提供体制加算(III)イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("G")
                    End If
                Case "56" 'リハビリテーション提供体制加算(III)ロ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("H")
                    End If
                Case "57" 'リハビリテーション提供体制加算(III)ロ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("J")
                    End If
                Case "58" 'リハビリテーション提供体制加算(III)ロ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("K")
                    End If
                Case "59" 'リハビリテーション提供体制加算(III)ロ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("L")
                    End If
                Case "60" 'リハビリテーション提供体制加算(III)ハ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("M")
                    End If
                Case "61" 'リハビリテーション提供体制加算(IV)
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("N")
                    End If
                Case "62" 'リハビリテーション提供体制加算(V)イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("P")
                    End If
                Case "63" 'リハビリテーション提供体制加算(V)イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfig.SetSyoguksn("R")
                    End If
                Case "65" 'リハビリテーション提供体制加算(V)イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    ' Codes 65 to 69 use "202606" as the threshold instead, so earlier start
                    ' months leave the sub-code unset; some of these reuse sub-codes also given to
                    ' codes 14, 17 and 18.
                    If service.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                        searchConfig.SetSyoguksn("2")
                    End If
                Case "66" 'リハビリテーション提供体制加算(V)イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                        searchConfig.SetSyoguksn("7")
                    End If
                Case "67" 'リハビリテーション提供体制加算(V)イ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                        searchConfig.SetSyoguksn("S")
                    End If
                Case "68" 'リハビリテーション提供体制加算(V)ロ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                        searchConfig.SetSyoguksn("8")
                    End If
                Case "69" 'リハビリテーション提供体制加算(V)ロ
                    searchConfig.SetSpecialAreaAdder("0")
                    searchConfig.SetOfficedivision("0")
                    searchConfig.SetAreadivision("0")
                    If service.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                        searchConfig.SetSyoguksn("T")
                    End If
            End Select

            '加算割合_単位数加算割合(基準値)の設定
            Select Case CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex))
                ' Unitage type pairs: this group gives "07" when abbreviated and "03" otherwise,
                ' the rate group gives "09" or "08", and no selection gives "06" or an empty
                ' string.
                Case "01", "10", "11", "25" '短期訪問型通所介護事業
                    If chk_Abbreviate.Checked = True Then
                        service.SetUnitageType("07")
                    Else
                        service.SetUnitageType("03")
                    End If

                Case "14", "15", "16", "17", "18", "30", "31", "41", "46", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "65", "66", "67", "68", "69"
                    If chk_Abbreviate.Checked = True Then
                        service.SetUnitageType("09")
                    Else
                        service.SetUnitageType("08")
                    End If

            End Select
        Else
            ' With no category, all three flags are "0" and no addition sub-code is set.
            searchConfig.SetSpecialAreaAdder("0")
            searchConfig.SetOfficedivision("0")
            searchConfig.SetAreadivision("0")
            '加算割合_単位数加算割合(基準値)の設定
            If chk_Abbreviate.Checked = True Then
                service.SetUnitageType("06")
            Else
                service.SetUnitageType(String.Empty)
            End If
        End If

        ' The controller serves both the change-type lookup and the sample-service lookup below,
        ' and each call is handed the service as filled so far.
        Dim mstcon As New Controller.Master.ServiceMasterController
        ' A tab value matching none of the three cases sets neither the category type nor the
        ' change type.
        Select Case sogojigyoTab
            Case EnterpriseServiceType.みなし       '１．事業者指定
                service.SetSogoServiceCategoryType("1")
                service.SetSogoServiceChangeType("1")
            Case EnterpriseServiceType.独自     '２．事業所単位
                service.SetSogoServiceCategoryType("2")
                ' An empty kind code on the lookup result is treated as no existing record, and
                ' the change type is then derived from the unitage type set above, so that block
                ' must stay before this one.
                Dim svc As Business.Master.TO.EnterpriseService = mstcon.GetEnterpriseServiceForChangeType(service)
                If svc.GetServiceKindCode.Equals(String.Empty) Then
                    '介護予防訪問看護（"01","10","11","25"）、介護予防訪問リハビリテーション計画書（"14","15","16","17","18"）
                    '介護予防居宅療養管理指導（"30","31"）
                    '指定介護予防短期入所生活介護事業所（"41","46","49","50","51","52","53","54","55","56","57","58","59","60","61","62","63","65"）
                    Select Case service.GetUnitageType
                        ' For example, code 10 without abbreviation has unitage type "03" and gets
                        ' change type "1", while no category with abbreviation has "06" and gets
                        ' "2".
                        Case "03", "07", "08", "09", "13"
                            service.SetSogoServiceChangeType("1")
                        Case Else
                            service.SetSogoServiceChangeType("2")
                    End Select
                Else
                    ' When a matching record exists, its change type is copied unchanged.
                    service.SetSogoServiceChangeType(svc.GetsogoServiceChangeType)
                End If
            Case EnterpriseServiceType.定率定額       '３．従業者
                service.SetSogoServiceCategoryType(String.Empty)
                service.SetSogoServiceChangeType("3")
        End Select

        ' This new instance is a placeholder; the lookup result replaces it before any value is
        ' read from it.
        Dim svcEnterprise As New Business.Master.TO.EnterpriseService      '事業対象者範囲取得再検索用
        Select Case service.GetServiceKindCode
            Case "A6"  '介護予防訪問看護
                ' Only kind A6 with category 14, 49 or 66 to 69 copies the user capacity type from
                ' a sample service. Other A6 categories leave it unset. A6 without a category, and
                ' any other kind, set it to an empty string.
                If icmb_Kubun.SelectedIndex >= 0 Then
                    Select Case CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex))
                        Case "66", "67", "68", "69" 'リハビリテーション提供体制加算(V)
                            ' The sample lookup is made after the sub-code step above; for 49 and
                            ' 66 to 69 that sub-code is set only when the start month reached its
                            ' threshold.
                            svcEnterprise = mstcon.GetSampleServiceBySyoguksnKbn(service)
                            searchConfig.SetRiyouTeiinType(svcEnterprise.GetSearchConfiguration.GetRiyouTeiinType)
                        Case "14", "49" '介護予防訪問リハビリテーション計画書
                            svcEnterprise = mstcon.GetSampleServiceBySyoguksnKbn(service)
                            searchConfig.SetRiyouTeiinType(svcEnterprise.GetSearchConfiguration.GetRiyouTeiinType)
                    End Select
                Else
                    searchConfig.SetRiyouTeiinType("")
                End If

            Case Else
                searchConfig.SetRiyouTeiinType("")
        End Select

        Select Case service.GetServiceKindCode
            ' The rate-or-amount type is "2" for this kind group and "1" for the next, and it is
            ' an empty string for any kind code listed in neither.
            Case "A4", "A8", "AA", "AC", "AE"
                'A4:介護予防訪問介護　A8:介護予防通所介護　AA:介護予防小規模多機能型居宅介護
                'AC:介護予防認知症対応型通所介護　AE:介護予防認知症対応型共同生活介護
                service.SetSogoRateGakuType("2")
            Case "A1", "A2", "A3", "A5", "A6", "A7", "A9", "AB", "AD"
                'A1:介護予防訪問看護70～74 A2:介護予防訪問看護(評価イ) A3:介護予防訪問看護(評価ロ)
                'A5:介護予防複合型サービス（初期）A6:介護予防訪問介護（複合型）A7:介護予防訪問リハビリテーション
                'A9:介護予防特定施設入居者生活介護 AB:介護予防認知症対応型通所介護サロン AD:認知症対応型通所介護
                service.SetSogoRateGakuType("1")
            Case Else
                service.SetSogoRateGakuType(String.Empty)
        End Select

        ' The EnterpriseService built here is returned through the CareService return type
        ' declared by the interface method.
        Return service

    End Function

End Class
End Namespace
