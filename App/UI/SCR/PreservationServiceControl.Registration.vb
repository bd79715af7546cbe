' Builds a CareService from the registration screen's current control values and returns it to
' whatever calls the IServiceRegister contract. The service kind, code, period, name and unit
' count are copied first, then eligibility flags, calculation unit and period, remarks condition
' and radio-button choices. The selected 区分 code then drives a large Select Case that writes flag
' fields on the search and control configuration objects taken from the new service, and often
' replaces the unit count and unit type. For service kind "46", only 区分 "65" reaches that
' branching; every other 区分 returns early with a partly filled service.
Imports Business.Master.TO
Imports Business.Common
Imports Business.Master
Imports Business.Common.Resource
Imports Controller.Master
Imports Business.Common.TO

Namespace UI.SCR
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "サービス登録操作設定情報収集"

    ''' <summary>
    ''' 画面項目からサービス情報を設定します。
    ''' </summary>
    ''' <returns>介護サービスクラス</returns>
    Friend Function AssembleCareService() As CareService Implements IServiceRegister.AssembleCareService

        ' A fresh CareService is created on every call, so nothing carries over from earlier
        ' registrations. Every value below comes from the controls as they stand at the moment of
        ' the call.
        Dim retService As New CareService
        ' The method writes to the object this getter returns and never assigns it back to
        ' retService. Its settings reach the returned service only through whatever link the
        ' getter hands out.
        Dim controlConfiguration As ServiceControlConfiguration = retService.GetControlConfiguration
        ' Like the control configuration above, this object is filled in place and is not
        ' reassigned to retService. The early returns below leave most of its fields untouched.
        Dim searchConfiguration As ServiceSearchConfiguration = retService.GetSearchConfiguration

        ' The kind code is stored first because the "46" test further down reads it back from
        ' retService, not from the control.
        retService.SetServiceKindCode(GetSelectedServiceKind.GetServiceKindCode)
        ' The service item code is taken straight from the text box, with no trimming or
        ' validation here.
        retService.SetServiceItemCode(ied_Code.Text)
        ' The two period ends go through the same converter but with different Boolean arguments.
        ' The start-date string built here is later cut to its first six characters by the
        ' date-dependent branches, so it must be at least six characters long there.
        retService.SetStartDate(Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True))
        ' The end date uses the same converter with the flag set to False.
        retService.SetEndDate(Util.DateUtil.ToDominicalDate(idt_KikanEnd.JapaneseDate, False))
        retService.SetServiceName(ied_ServiceRyakusyo.Text)
        ' Convert.ToInt32 rounds to the nearest integer and sends halves to the even neighbour, so
        ' a value of 12.5 stores 12. It throws OverflowException outside the Int32 range. Many 区分
        ' branches below replace this unit count.
        retService.SetUnitage(Convert.ToInt32(inm_Tani.Value))
        ' The service type is fixed here rather than read from the screen, so this control always
        ' produces this type.
        retService.SetServiceType(ServiceType.Preservation)

        ' Unit type "06" is a starting value. The 区分 branches that set their own type ("03"/"07"
        ' or "08"/"09") overwrite it. Branches that set no type, such as "04", "05", "06", "13"
        ' and Case Else, keep "06" when the box is checked and leave the type unset otherwise.
        If chk_Abbreviate.Checked Then
            retService.SetUnitageType("06")
        End If
        ' For kind "46", only 区分 "41" and "65" are handled here. "41" and every other 区分,
        ' including none selected, return before calculation unit, eligibility flags, radio
        ' choices and configuration defaults are written.
        If retService.GetServiceKindCode.Equals("46") Then
            ' SelectedIndex is checked before indexing SubItems so that an empty selection (-1)
            ' never indexes the list. The same guard repeats in the ElseIf.
            If (icmb_Kubun.SelectedIndex > -1 AndAlso
              icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41")) Then
                '緊急短期入所療養介護
                '単位数=1 +ユニット差単位
                retService.SetUnitage(1)
                ' This is the same flag that the later Case "41" sets. For kind "46" that case is
                ' never reached, because of the Return just below.
                searchConfiguration.SetKaigoKansenTokurei("2")
                ' The early return skips everything after it: calculation unit, eligibility flags,
                ' configuration defaults, facility type and the external kind code. The returned
                ' service carries only the fields set so far plus unit count 1.
                Return retService
            ElseIf (icmb_Kubun.SelectedIndex > -1 AndAlso
                icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("65")) Then
                '夜勤職員配置加算
                '単位数：1日当たり1単位×100分の「加算率」
                '            ：　└100の位以下切り捨て
                retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                ' Unit count is the rate times ten, rounded by Convert.ToInt32. For example, a
                ' rate of 2.5 gives 25. Case "65" below recomputes the same value and may set this
                ' flag again, so the work here and there must stay consistent.
                searchConfiguration.SetSyoguksn("2")
            Else
                ' Any other 区分 under kind "46", or no 区分 at all, ends the method here with only
                ' the basic fields from the top filled in.
                Return retService
            End If
        End If

        ' This guard tests SelectedItem, while the next line indexes by SelectedIndex. Both refer
        ' to the same selection, so an empty combo yields an empty calculation unit instead of an
        ' index error.
        If icmb_Tani.SelectedItem IsNot Nothing Then
            ' SubItems holds the code that goes with each displayed item. The code, not the
            ' display text, is what gets stored.
            retService.SetCalcUnit(icmb_Tani.SubItems(icmb_Tani.SelectedIndex))
        Else
            retService.SetCalcUnit(String.Empty)
        End If
        ' Same pattern as the unit combo, but guarded by SelectedIndex. With no selection an empty
        ' string is stored.
        If icmb_Kikan.SelectedIndex > -1 Then
            retService.SetCalcPriod(icmb_Kikan.SubItems(icmb_Kikan.SelectedIndex))
        Else
            retService.SetCalcPriod(String.Empty)
        End If
        ' The limit count uses the same rounding Convert.ToInt32 as the unit count. A value of 3.5
        ' becomes 4.
        retService.SetLimitCount(Convert.ToInt32(inm_Kaisu.Value))

        '生活保護
        retService.SetNonSupport("0")
        '要支援1
        If chk_Shien1.Checked Then
            ' Eligibility flags are stored as the strings "1" and "0", not as Booleans. Only the
            ' two 要支援 boxes are read from the screen here.
            retService.SetNeedOfSupport1("1")
        Else
            retService.SetNeedOfSupport1("0")
        End If
        '要支援2
        If chk_Shien2.Checked Then
            retService.SetNeedOfSupport2("1")
        Else
            retService.SetNeedOfSupport2("0")
        End If
        '要介護1～5
        retService.SetProgressSupport("0")
        ' All five 要介護 flags, like 生活保護 and ProgressSupport above, are fixed to "0" whatever the
        ' screen shows. Only the two 要支援 boxes can produce "1".
        retService.SetNeedOfCare1("0")
        retService.SetNeedOfCare2("0")
        retService.SetNeedOfCare3("0")
        retService.SetNeedOfCare4("0")
        retService.SetNeedOfCare5("0")

        ' An empty or missing condition selection stores String.Empty as the remarks condition and
        ' leaves the required start and end times unset.
        If Not String.IsNullOrEmpty(icmb_Jyoken.SelectedItem) Then
            retService.SetRemarksCondition(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex))
            ' Only condition code "01" pushes a required time window into the search
            ' configuration. Other codes are stored as the remarks condition alone.
            If icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex).Equals("01") Then
                ' The start and end values are written as a fixed pair. Changing one without the
                ' other alters the window the search configuration receives.
                searchConfiguration.SetRequiredStartTime(240)
                searchConfiguration.SetRequiredEndTime(9999)
            End If
        Else
            ' An empty string, not Nothing, is stored so that downstream string comparisons on the
            ' remarks condition do not hit a null.
            retService.SetRemarksCondition(String.Empty)
        End If

        '入所日の扱い
        If rdo_Taisyo1.Checked Then
            ' The 入所日 option is binary. Any state other than rdo_Taisyo1 checked, including
            ' neither radio checked, stores "1".
            controlConfiguration.SetServiceDayType("2")
        Else
            controlConfiguration.SetServiceDayType("1")
        End If

        '支給限度額の対象
        If rdo_Taisyo2.Checked Then
            ' Likewise binary. Only rdo_Taisyo2 checked gives "1", and every other state gives
            ' "0".
            controlConfiguration.SetSupplyLimitType("1")
        Else
            controlConfiguration.SetSupplyLimitType("0")
        End If

        '超過時の扱い
        If rdo_Kijun.Checked Then
            ' The 超過時 choice maps three ways: rdo_Kijun gives "00" and rdo_Choka gives "10".
            searchConfiguration.SetOverLossType("00")
        ElseIf rdo_Choka.Checked Then
            searchConfiguration.SetOverLossType("10")
        Else
            ' Any other state, meaning the third radio or none checked, falls through to "20".
            searchConfiguration.SetOverLossType("20")
        End If


        ' With no 区分 selected, the Else branch at the bottom writes the same zero defaults that
        ' Case Else uses.
        If Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) Then
            ' Every case writes the same eight fields: SpecialAreaAdder, Officedivision,
            ' Areadivision, Sybsgsn and Smbldgsn on the search side, and EmergencyCalcType,
            ' OvernightType and ConsultationType on the control side. Each case differs only in
            ' which field gets a non-"0" value and whether the unit count and type are replaced. A
            ' new case must set all eight, or the object keeps whatever it held before.
            Select Case icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)
                ' This is the only case that raises SpecialAreaAdder. It also takes the unit count
                ' from the rate without the times-ten scaling, so a rate of 2.5 rounds to 2 under
                ' banker's rounding rather than becoming 25.
                Case "01"
                    '小規模型短期（介護予防）

                    searchConfiguration.SetSpecialAreaAdder("2")
                    ' The remaining fields stay at "0", keeping the branch's own flag the only
                    ' raised one.
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' Unlike the times-ten cases, the rate is converted as is and overwrites the
                    ' unit count read from inm_Tani at the top.
                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value))
                    ' Unit-type pair "07"/"03" follows the abbreviate box. The times-ten cases use
                    ' the pair "09"/"08" instead.
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("07")
                    Else
                        retService.SetUnitageType("03")
                    End If

                ' This case changes no unit data. It only sets EmergencyCalcType to "1", so the
                ' unit count from inm_Tani and any "06" type from the top remain.
                Case "04"
                    '介護医療院（緊急短期療養費）

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    ' EmergencyCalcType takes "1" here and "2" in case "13". These are the only
                    ' two cases where it is not "0".
                    controlConfiguration.SetEmergencyCalcType("1")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                ' Same shape as case "04", differing only in the EmergencyCalcType value. The unit
                ' count and type are left as set before the Select.
                Case "13"
                    '年齢入所者加算（介護予防）

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    ' EmergencyCalcType "2" here is the only difference from case "04".
                    controlConfiguration.SetEmergencyCalcType("2")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                ' Only OvernightType is raised here, and the unit count and type are left as set
                ' before the Select.
                Case "05"
                    '夜勤体制未確保

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    ' This is the single branch where OvernightType becomes "1".
                    controlConfiguration.SetOvernightType("1")
                    controlConfiguration.SetConsultationType("0")

                ' Only ConsultationType is raised, with no change to the unit count or type.
                Case "06"
                    '機械浴槽未設置

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    ' This is the single branch where ConsultationType becomes "1".
                    controlConfiguration.SetConsultationType("1")

                ' Officedivision is raised here, and the unit count is replaced by the unscaled
                ' rate, as in case "01".
                Case "10"
                    '療養病床廃止減算（介護医療院）

                    searchConfiguration.SetSpecialAreaAdder("0")
                    ' This is the only case that sets Officedivision to "2".
                    searchConfiguration.SetOfficedivision("2")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' The rate is converted without scaling. A rate of 2.5 gives 2 under
                    ' Convert.ToInt32's banker's rounding, while 3.5 gives 4.
                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("07")
                    Else
                        retService.SetUnitageType("03")
                    End If

                ' Areadivision is raised here, and the unit count and type are handled exactly as
                ' in case "10".
                Case "11"
                    '身体拘束未実施

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    ' This is the only case that sets Areadivision to "2".
                    searchConfiguration.SetAreadivision("2")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("07")
                    Else
                        retService.SetUnitageType("03")
                    End If

                ' Syoguksn here depends on the start date. The first six characters of the
                ' start-date string are compared as text against two cutoff literals. A prefix at
                ' or below the first literal gets "2"; one at or above the second gets "9".
                Case "14"
                    '定員超過入所

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")

                    ' Substring(0, 6) throws if the start-date string is shorter than six
                    ' characters. This precondition is shared by every date-dependent case below.
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                        searchConfiguration.SetSyoguksn("2")
                    ElseIf retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        ' If the prefix satisfies neither comparison, Syoguksn is not written by
                        ' this case and keeps its previous value.
                        searchConfiguration.SetSyoguksn("9")
                    End If

                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' The times-ten scaling applies: a rate of 2.5 becomes 25. This replaces the
                    ' unit count read from inm_Tani.
                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        ' The "09"/"08" pair belongs to the times-ten cases and overwrites the
                        ' "06" set at the top when the box is checked.
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Fixed Syoguksn "3", with no date test. This case and "16" are the only ones that
                ' also store a second unit value from inm_Rate2.
                Case "15"
                    '認知症ケア加算（Ⅲ）

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSyoguksn("3")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    ' The second rate field is converted unscaled and stored separately from the
                    ' times-ten unit count. A second rate of 4 stores 4 while a first rate of 2.5
                    ' stores 25.
                    retService.SetUnitageSyoguksn(Convert.ToInt32(inm_Rate2.Value))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Identical to case "15" except that Syoguksn is "4".
                Case "16"
                    '認知症ケア加算（Ⅲ）

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    ' "4" is the only difference from the preceding case. The inm_Rate2 handling
                    ' below is the same.
                    searchConfiguration.SetSyoguksn("4")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    retService.SetUnitageSyoguksn(Convert.ToInt32(inm_Rate2.Value))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Date-dependent like case "14", but with the pair "5" (at or before the first
                ' cutoff) and "8" (from the second cutoff on).
                Case "17"
                    '認知症ケア加算（Ⅰ）

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")

                    ' This uses the same six-character prefix comparison and the same length
                    ' precondition as case "14". A prefix that meets neither test leaves Syoguksn
                    ' unchanged.
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                        searchConfiguration.SetSyoguksn("5")
                    ElseIf retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("8")
                    End If

                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' Times-ten unit count: a rate of 1.2 gives 12.
                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Date-dependent, using the pair "6" and "7" with the same two cutoffs as cases
                ' "14" and "17".
                Case "18"
                    '認知症ケア加算（Ⅱ）

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")

                    ' The ordering test is a string comparison, which works here because the
                    ' prefixes are equal-length digit strings.
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                        searchConfiguration.SetSyoguksn("6")
                    ElseIf retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("7")
                    End If

                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Sybsgsn is raised here. The unit count is passed as text, not as a converted
                ' integer.
                Case "20"
                    '個別機能訓練（介護医療院）

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    ' This is the only case that sets Sybsgsn to "2".
                    searchConfiguration.SetSybsgsn("2")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' The value passed is a string made of a minus sign followed by the rate's
                    ' ToString output, which follows the current culture. A rate of 2.5 becomes
                    ' "-2.5" where the decimal separator is a period. Cases "25", "44" and "64" do
                    ' the same.
                    retService.SetUnitage("-" & inm_Rate.Value.ToString())
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("07")
                    Else
                        retService.SetUnitageType("03")
                    End If

                ' Smbldgsn is raised here, with the same negated-text unit count as case "20".
                Case "25"
                    '死亡日以前30日

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    ' This is the only case that sets Smbldgsn to "2".
                    searchConfiguration.SetSmbldgsn("2")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' The minus-prefixed text has the same form as in case "20". No integer
                    ' conversion or scaling is applied.
                    retService.SetUnitage("-" & inm_Rate.Value.ToString())
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("07")
                    Else
                        retService.SetUnitageType("03")
                    End If

                ' TokuteiSyoguksn "2" plus the times-ten unit count. Case "31" differs only by
                ' writing "3".
                Case "30"
                    '特定入所者

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' This field is written only in cases "30" and "31". Other branches leave it
                    ' as the getter provided it.
                    searchConfiguration.SetTokuteiSyoguksn("2")
                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))

                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' This is the twin of case "30", with TokuteiSyoguksn "3".
                Case "31"
                    '特定入所者

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' "3" is the only value that distinguishes this case from "30".
                    searchConfiguration.SetTokuteiSyoguksn("3")
                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))

                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' This case is reached only when the kind code is not "46", because kind "46" with
                ' 区分 "41" returned near the top. Unlike that early path, it uses the times-ten
                ' rate instead of unit count 1.
                Case "41"
                    '緊急短期入所療養介護加算

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' This is the same flag the kind-"46" early path sets before returning.
                    searchConfiguration.SetKaigoKansenTokurei("2")
                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))

                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' SeikatuRiha is raised, and the unit count is the negated rate text, as in case
                ' "20".
                Case "44"
                    '生活機能向上連携加算

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' This is the only place SeikatuRiha is written.
                    searchConfiguration.SetSeikatuRiha("2")
                    retService.SetUnitage("-" & inm_Rate.Value.ToString())

                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("07")
                    Else
                        retService.SetUnitageType("03")
                    End If
                ' BaseupSienKsn "2" with the times-ten unit count and the "09"/"08" type pair.
                Case "46"
                    '栄養アセスメント加算（入所）

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' This is the only place BaseupSienKsn is written.
                    searchConfiguration.SetBaseupSienKsn("2")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Cases "49" through "63" share one shape. Syoguksn gets a per-case letter only
                ' when the start-date prefix is at or after the cutoff literal; otherwise it is
                ' left untouched. The unit count is the times-ten rate and the type pair is
                ' "09"/"08".
                Case "49"
                    '総合マネジメント体制強化加算

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    ' There is no lower-cutoff alternative here. A start before the cutoff leaves
                    ' Syoguksn at whatever it already held.
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("A")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Same shape as case "49", with letter "B".
                Case "50"
                    '生産性向上モデル加算Ⅰ

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("B")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Same shape as case "49", with letter "C".
                Case "51"
                    '生産性向上モデル加算Ⅰ

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("C")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Same shape as case "49", with letter "D".
                Case "52"
                    '要介護５特例対応

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("D")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Same shape as case "49", with letter "E". The six-character start-date
                ' precondition applies here too.
                Case "53"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("E")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Same shape as case "49", with letter "F".
                Case "54"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("F")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same shape as case "49", with letter "G".
                Case "55"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("G")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same shape as case "49", with letter "H".
                Case "56"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("H")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same shape as case "49", with letter "J".
                Case "57"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("J")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same shape as case "49", with letter "K".
                Case "58"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("K")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same shape as case "49", with letter "L".
                Case "59"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("L")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same shape as case "49", with letter "M".
                Case "60"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("M")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same shape as case "49", with letter "N".
                Case "61"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("N")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same shape as case "49", with letter "P".
                Case "62"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("P")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same shape as case "49", with letter "R", which closes the lettered run.
                Case "63"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("R")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' KaigoGyomuKeikakuMisakutei is raised, with the negated rate text as the unit
                ' count.
                Case "64"
                    '介護（看護）職員処遇改善加算

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    ' This is the only place KaigoGyomuKeikakuMisakutei is written.
                    searchConfiguration.SetKaigoGyomuKeikakuMisakutei("2")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' Same minus-prefixed, culture-formatted text as case "20". A rate of 1.5
                    ' gives "-1.5" where the separator is a period.
                    retService.SetUnitage("-" & inm_Rate.Value.ToString())
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("07")
                    Else
                        retService.SetUnitageType("03")
                    End If

                ' Reached for any kind code, including "46" with 区分 "65", which is the only "46"
                ' combination that gets past the early checks. For "46", the unit type comes from
                ' a sample service instead of the abbreviate box.
                Case "65"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    ' This case compares against its own cutoff literal, shared with cases "66",
                    ' "67" and "69". Below the cutoff, Syoguksn keeps any value set earlier, such
                    ' as the "2" from the kind-"46" block.
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                        searchConfiguration.SetSyoguksn("2")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    ' This repeats the times-ten count already set in the kind-"46" block. For
                    ' other kinds it is the first time the rate replaces inm_Tani's value.
                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    ' This test is true only when the earlier kind-"46" block let 区分 "65" through.
                    If retService.GetServiceKindCode.Equals("46") Then
                        Dim sampleService As CareService = New CareService
                        Dim ServiceController As New ServiceMasterController

                        ' The controller receives the service as assembled so far, including the
                        ' kind code, dates and the search configuration written above. It returns
                        ' a separate service whose unit type decides the next step.
                        sampleService = ServiceController.GetSampleServiceBySyoguksnKbn(retService)
                        ' A sample type of "08" is copied as is.
                        If sampleService.GetUnitageType = "08" Then
                            retService.SetUnitageType(sampleService.GetUnitageType)
                        ElseIf sampleService.GetUnitageType = "01" Then
                            retService.SetUnitageType(sampleService.GetUnitageType)
                            ' UnitageSyoguksn is written only in this path and in cases "15" and
                            ' "16".
                            retService.SetUnitageSyoguksn(sampleService.GetUnitageSyoguksn)
                        End If
                    Else
                        ' For non-"46" kinds this case behaves like the other times-ten cases and
                        ' uses the "09"/"08" pair.
                        If chk_Abbreviate.Checked Then
                            retService.SetUnitageType("09")
                        Else
                            retService.SetUnitageType("08")
                        End If
                    End If


                ' Syoguksn "7" is written only from this case's cutoff on; earlier starts keep the
                ' prior value.
                Case "66"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    ' The cutoff literal here matches cases "65", "67" and "69", not the one used
                    ' by cases "49" to "63".
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                        searchConfiguration.SetSyoguksn("7")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same pattern as case "66", with Syoguksn "S".
                Case "67"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                        searchConfiguration.SetSyoguksn("S")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If
                ' Same pattern, but tested against the cutoff literal used by cases "49" to "63",
                ' with Syoguksn "8".
                Case "68"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    ' Same six-character prefix comparison. Below the cutoff, Syoguksn is not
                    ' written.
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                        searchConfiguration.SetSyoguksn("8")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Same pattern as case "66", with Syoguksn "T".
                Case "69"

                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    If retService.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                        searchConfiguration.SetSyoguksn("T")
                    End If
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

                    retService.SetUnitage(Convert.ToInt32(inm_Rate.Value * 10))
                    If chk_Abbreviate.Checked Then
                        retService.SetUnitageType("09")
                    Else
                        retService.SetUnitageType("08")
                    End If

                ' Any 区分 code not listed gets all eight common fields set to "0" and keeps the
                ' unit count and type from before the Select.
                Case Else

                    ' These eight writes match the Else branch below, so an unknown 区分 and no 区分
                    ' leave the configurations in the same state.
                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSybsgsn("0")
                    searchConfiguration.SetSmbldgsn("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")

            End Select
        Else
            ' With no 区分 selected, the configuration gets the same zero defaults as Case Else, and
            ' the unit count stays the value read from inm_Tani.
            searchConfiguration.SetSpecialAreaAdder("0")
            searchConfiguration.SetOfficedivision("0")
            searchConfiguration.SetAreadivision("0")

            searchConfiguration.SetSybsgsn("0")
            searchConfiguration.SetSmbldgsn("0")
            controlConfiguration.SetEmergencyCalcType("0")
            controlConfiguration.SetOvernightType("0")
            controlConfiguration.SetConsultationType("0")
        End If

        ' The facility type is read only while its combo is enabled. A disabled combo stores
        ' String.Empty whatever it displays. The enabled path indexes SubItems by SelectedIndex,
        ' so it expects an item to be selected.
        If icmb_ShisetuRukei.Enabled Then
            ' The stored value is the SubItems code of the selected entry, not the display text.
            searchConfiguration.SetFacilityType(icmb_ShisetuRukei.SubItems(icmb_ShisetuRukei.SelectedIndex))
        Else
            ' An empty string, not Nothing, marks the facility type as absent.
            searchConfiguration.SetFacilityType(String.Empty)
        End If

        ' With no external code selected, nothing is written and the external kind code keeps
        ' whatever the control configuration already held.
        If Not String.IsNullOrEmpty(icmb_GaibuCode.SelectedItem) Then
            ' For this combo, SubItems holds ServiceKind objects rather than plain codes. CType
            ' throws InvalidCastException if an entry is anything else, and only the kind code is
            ' kept.
            controlConfiguration.SetExternalServiceKindCode(CType(icmb_GaibuCode.SubItems(icmb_GaibuCode.SelectedIndex), ServiceKind).GetServiceKindCode)
        End If

        ' These two flags are fixed to "0" for every path that reaches here. The early returns for
        ' kind "46" skip them.
        searchConfiguration.SetTtjgsksn4("0")
        searchConfiguration.SetTercaremng("0")

        ' The same instance created at the start is returned, now carrying the fields set on it
        ' and in the two configuration objects.
        Return retService

    End Function

#End Region

End Class

End Namespace
