' Builds a community-type CareService record from the values currently entered in this user
' control, as its IServiceRegister.AssembleCareService implementation. A common block first copies
' the kind, code, period, name, unitage, eligibility flags, old-measure code, remarks condition,
' limit radios and price type into the record. A large Select on the selected category code then
' writes a fixed set of flags into the search and control configurations that CareMaster hands
' out. Many categories also replace the unitage and unit type set earlier, so the Select must stay
' after the common block. The record is only returned to the caller; nothing here stores it.
Imports Business.Master
Imports Business.Master.TO
Imports Business.Office.TO

Imports UI.SCR.ComFnc
Imports UI.SCR.FSC
Imports Business.Master.ENM
Imports CustomControl
Imports Util
Imports Util.StringUtil
Imports Util.DateUtil

Namespace UI.SCR
    Partial Public Class CommunityServiceControl
        Inherits System.Windows.Forms.UserControl
        Implements IServiceRegister

#Region "codeMaker機能"

#Region "サービス登録者アセンブリ"

        ''' <summary>
        ''' サービス登録者アセンブリ
        ''' </summary>
        ''' <returns>サービス</returns>
        Friend Function AssembleCareService() As Business.Master.TO.CareService Implements IServiceRegister.AssembleCareService
            ' コミュニティサービス
            Dim CareMaster As New Business.Master.TO.CareService

            ' サービス管理、その他加算管理（タグ付加、サービスの組み変え ）
            Dim scTo As Business.Master.TO.ServiceControlConfiguration = CareMaster.GetControlConfiguration()
            ' ssTo collects the search-side settings: the required time window, the over/loss type
            ' and the per-category area, office and scale flags. Like scTo above, it comes from
            ' CareMaster's getter and is never passed back through a setter. The values written
            ' below reach the caller only through what these getters return.
            Dim ssTo As Business.Master.TO.ServiceSearchConfiguration = CareMaster.GetSearchConfiguration()
            ' clTo is written only in category "12", where the terminal care system flag is set.
            ' Every other path leaves it exactly as obtained.
            Dim clTo As Business.Master.TO.CalcConstraint = CareMaster.GetCalcConstraint()

            ' サービス共通項目をアサーションする。
            With CareMaster
                ' サービス種類
                .SetServiceKindCode(Me.GetSelectedServiceKind().GetServiceKindCode())
                ' サービスコード
                .SetServiceItemCode(Me.ied_Code.Text)
                ' 適用開始日
                .SetStartDate(DateUtil.ToDominicalDate(Me.idt_KikanStart.JapaneseDate, True))
                ' 適用終了日
                .SetEndDate(DateUtil.ToDominicalDate(Me.idt_KikanEnd.JapaneseDate, False))
                ' サービス名略称
                .SetServiceName(Me.ied_ServiceRyakusyo.Text)
                ' 単位数
                .SetUnitage(Convert.ToInt32(Me.inm_Tani.Value))
                ' サービス体系
                .SetServiceType(Business.Master.TO.ServiceType.COMMUNITY)

                ' 単位名区分
                If chk_Abbreviate.Checked() = True Then
                    ' A ticked chk_Abbreviate writes "06" as the starting unit name type. When it
                    ' is unticked nothing is written here, so the type stays as the new
                    ' CareService holds it unless a category branch below writes "07"/"03" or
                    ' "09"/"08".
                    .SetUnitageType("06")
                End If
                ' 計算単位数ID
                If Not icmb_Tani.SelectedItem Is Nothing Then
                    ' The stored calc unit is the SubItems entry at the selected index, not the
                    ' displayed text. This guard only tests SelectedItem for Nothing, so an item
                    ' whose text is empty still yields its code. The icmb_Jyoken and icmb_Kubun
                    ' tests below instead treat an empty item as no selection.
                    .SetCalcUnit(CStr(icmb_Tani.SubItems(icmb_Tani.SelectedIndex)))
                Else
                    ' With no selection an empty string is written explicitly, so the field is
                    ' never left unset.
                    .SetCalcUnit(String.Empty)
                End If
                ' 計算期間ID
                If Me.icmb_Kikan.SelectedIndex > -1 Then
                    ' No selection is judged here by SelectedIndex, which is -1 when nothing is
                    ' picked. The guard keeps SubItems from being indexed with -1.
                    .SetCalcPriod(CStr(icmb_Kikan.SubItems(icmb_Kikan.SelectedIndex)))
                Else
                    ' An empty calc period is written when nothing is selected, in the same way as
                    ' the calc unit.
                    .SetCalcPriod(String.Empty)
                End If
                ' 限度回数
                .SetLimitCount(Convert.ToInt32(Me.inm_Kaisu.Value))
                ' 非該当サービス
                .SetNonSupport("0")

                ' 必要とされる認定区分
                If chk_Shien1.Checked() = True Then .SetNeedOfSupport1("1") Else .SetNeedOfSupport1("0")
                ' Each of the seven eligibility flags is always written: "1" when its box is
                ' ticked and "0" otherwise. Example: with only Shien2 and Kaigo3 ticked, the flags
                ' for support 1, support 2 and care 1 to 5 come out as
                ' "0","1","0","0","1","0","0".
                If chk_Shien2.Checked() = True Then .SetNeedOfSupport2("1") Else .SetNeedOfSupport2("0")
                If chk_Kaigo1.Checked() = True Then .SetNeedOfCare1("1") Else .SetNeedOfCare1("0")
                If chk_Kaigo2.Checked() = True Then .SetNeedOfCare2("1") Else .SetNeedOfCare2("0")
                If chk_Kaigo3.Checked() = True Then .SetNeedOfCare3("1") Else .SetNeedOfCare3("0")
                If chk_Kaigo4.Checked() = True Then .SetNeedOfCare4("1") Else .SetNeedOfCare4("0")
                If chk_Kaigo5.Checked() = True Then .SetNeedOfCare5("1") Else .SetNeedOfCare5("0")

                ' 旧減算区分
                If Me.chk_Kyushochinyusyosya.Enabled = False AndAlso Me.chk_Kyushochinyusyosya.Checked = False Then
                    ' The old-measure code has four outcomes: disabled and unticked gives "";
                    ' enabled and unticked gives "1"; ticked with rdo_KyushochiKihon gives "2";
                    ' ticked with the other option gives "". This test runs first so that a
                    ' disabled, unticked box never reaches the "1" branch. A disabled box that is
                    ' still ticked falls through to the ticked rules.
                    CareMaster.SetOldMeasure("")
                Else
                    If Me.chk_Kyushochinyusyosya.Checked Then
                        If Me.rdo_KyushochiKihon.Checked Then
                            ' Only the ticked box combined with the rdo_KyushochiKihon option
                            ' produces "2".
                            CareMaster.SetOldMeasure("2")
                        Else
                            CareMaster.SetOldMeasure("")
                        End If
                    Else
                        ' Reached only when the box is enabled and unticked.
                        CareMaster.SetOldMeasure("1")
                    End If
                End If
                ' 備考/条件選択種別
                If String.IsNullOrEmpty(Me.icmb_Jyoken.SelectedItem) = False Then
                    ' The remarks condition is the code at the selected index, not the visible
                    ' text. An empty or missing item skips both the code and the time window and
                    ' stores an empty string instead.
                    .SetRemarksCondition(CStr(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex)))
                    ' 加算要件として日中の営業時間にサービス提供が必要なものを設定する
                    If CStr(Me.icmb_Jyoken.SubItems(Me.icmb_Jyoken.SelectedIndex)).Equals("01") Then
                        ' Condition "01" is the only code that also writes a required start and
                        ' end time into ssTo; the Short literals 240 and 9999 are passed as they
                        ' stand. For any other code both times are left as obtained from
                        ' CareMaster.
                        ssTo.SetRequiredStartTime(240S)
                        ssTo.SetRequiredEndTime(9999S)
                    End If
                Else
                    ' Cleared explicitly, so an unselected combo still produces a defined remarks
                    ' condition.
                    .SetRemarksCondition(String.Empty)
                End If

                ' 種類限度対象１
                If rdo_Taisyo1.Checked() = True Then
                    ' Only a ticked rdo_Taisyo1 gives service day type "2". Every other state,
                    ' including neither radio ticked, gives "1".
                    scTo.SetServiceDayType("2") ' 日起算
                Else
                    scTo.SetServiceDayType("1") ' 月起算
                End If
                ' 種類限度対象２
                If rdo_Taisyo2.Checked() = True Then
                    ' Supply limit type is "1" only when rdo_Taisyo2 is ticked, and "0" in every
                    ' other state.
                    scTo.SetSupplyLimitType("1") ' 単位
                Else
                    scTo.SetSupplyLimitType("0") ' 対象外
                End If

                'サービス単価指定
                If rdo_Kijun.Checked() = True Then
                    ' The over/loss type is picked in priority order: rdo_Kijun gives "00", else
                    ' rdo_Choka gives "10", else "20". If none of these radios is ticked, the
                    ' result is still "20".
                    ssTo.SetOverLossType("00")
                Else
                    If rdo_Choka.Checked() = True Then
                        ssTo.SetOverLossType("10")
                    Else
                        ssTo.SetOverLossType("20")
                    End If
                End If

                ' サービス区分
                If String.IsNullOrEmpty(Me.icmb_Kubun.SelectedItem) = False Then

                    ' The category code from SubItems drives the rest of the method. Every branch,
                    ' including Case Else and the outer Else, writes the same five ssTo flags and
                    ' three scTo calc types, each "0" unless the branch overrides it, so these
                    ' eight values are always written. Branches that call SetUnitage replace the
                    ' inm_Tani value from the common block. The Select must therefore run after
                    ' that block.
                    Select Case CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex))

                        Case "01"
                            ' Category "01" is the only branch that sets the special area adder,
                            ' to "2".
                            ssTo.SetSpecialAreaAdder("2")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            ' The rate replaces the inm_Tani unitage set above and is stored
                            ' unscaled: a rate of 15 stores 15. The unit type becomes "07" when
                            ' abbreviated and "03" otherwise, which overwrites the "06" written in
                            ' the common block.
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("07")
                            Else
                                .SetUnitageType("03")
                            End If

                        ' Categories "04", "13", "05" and "06" each change exactly one scTo calc
                        ' type from its default. They keep the common-block unitage and unit type.
                        Case "04"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("1")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                        ' Category "13" differs from "04" only in the emergency calc value it
                        ' writes below.
                        Case "13"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            ' "13" sets the emergency calculation type to "2" and "04" sets it
                            ' to "1". All other categories write "0".
                            scTo.SetEmergencyCalcType("2")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                        Case "05"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            ' Category "05" is the only branch that sets the overnight type.
                            scTo.SetOvernightType("1")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                        Case "06"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            ' Category "06" is the only branch that sets the consultation type.
                            scTo.SetConsultationType("1")           ' 相談区分の算出区分

                            ' 介護予防のサービス
                        Case "08"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            ' Only category "08" writes a service condition, "05". Every other
                            ' path leaves it as obtained, and this branch keeps the common-block
                            ' unitage.
                            scTo.SetServiceCondition("05")          ' サービス条件

                        Case "10"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ' Category "10" differs from the defaults in the office division, "2".
                            ' Like "01", it stores the rate unscaled with unit type "07"/"03".
                            ssTo.SetOfficedivision("2")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("07")
                            Else
                                .SetUnitageType("03")
                            End If

                        Case "11"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ' Category "11" sets the area division to "2". Its unitage handling
                            ' matches "01" and "10".
                            ssTo.SetAreadivision("2")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("07")
                            Else
                                .SetUnitageType("03")
                            End If

                        Case "12"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            ' Category "12" is the only writer of clTo. It keeps the common-block
                            ' unitage and unit type.
                            clTo.SetTerminalCareSystem("2")         ' ターミナルケア実施体制

                        Case "14"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ' The start date written by SetStartDate above is read back here, so
                            ' that call must stay before this Select. GetStartDate must return at
                            ' least six characters, or Substring throws
                            ' ArgumentOutOfRangeException. The six-character prefix is compared as
                            ' a string with the two literals, whose last digits are one apart. For
                            ' an all-digit prefix the inner test in the Else therefore always
                            ' holds: "2" is written up to the first literal and "9" after it.
                            If .GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                                ssTo.SetSyoguksn("2")
                            Else
                                If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                    ssTo.SetSyoguksn("9")
                                End If
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            ' This branch and most branches marked ★ store ten times the rate: a
                            ' rate of 12.3 stores 123. They pair that with unit type "09" when
                            ' abbreviated and "08" otherwise, while the unscaled branches use
                            ' "07"/"03".
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If
                        ' Category "15" writes Syoguksn "3" with no date test at all.
                        Case "15"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSyoguksn("3")
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            ' Only categories "15" and "16" read inm_Rate2. It is stored unscaled
                            ' in its own unitage field, next to the tenfold inm_Rate value.
                            .SetUnitageSyoguksn(Convert.ToInt32(Me.inm_Rate2.Value))
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "16" mirrors "15" but writes Syoguksn "4".
                        Case "16"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSyoguksn("4")
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            .SetUnitageSyoguksn(Convert.ToInt32(Me.inm_Rate2.Value))
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "17" uses the same two-literal split as "14".
                        Case "17"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ' Up to the first literal "5" is written; from the second literal
                            ' onward "8" is written.
                            If .GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                                ssTo.SetSyoguksn("5")
                            Else
                                If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                    ssTo.SetSyoguksn("8")
                                End If
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "18" uses the split again.
                        Case "18"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ' Up to the first literal "6" is written; after it "7" is written.
                            If .GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                                ssTo.SetSyoguksn("6")
                            Else
                                If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                    ssTo.SetSyoguksn("7")
                                End If
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If
                        ' Category "20" is the only branch that sets the small office flag, "2".
                        Case "20"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSybsgsn("2")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            ' The unitage is passed as text: a minus sign is prefixed to the
                            ' rate's string form, so a rate of 5 gives "-5". The unit type follows
                            ' the unscaled "07"/"03" pairing.
                            .SetUnitage("-" + Me.inm_Rate.Value.ToString)
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("07")
                            Else
                                .SetUnitageType("03")
                            End If

                        ' Category "25" mirrors "20" but sets the small multifunction flag to "2"
                        ' instead.
                        Case "25"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("2")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            ' The same minus-prefixed text unitage as category "20": a rate of 8
                            ' gives "-8".
                            .SetUnitage("-" + Me.inm_Rate.Value.ToString)
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("07")
                            Else
                                .SetUnitageType("03")
                            End If


                        ' Category "30" leaves Syoguksn as obtained and writes TokuteiSyoguksn
                        ' instead.
                        Case "30"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            ' The TokuteiSyoguksn value "2" here pairs with "3" in category "31".
                            ssTo.SetTokuteiSyoguksn("2")

                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "31" mirrors "30" and differs only in the TokuteiSyoguksn
                        ' value.
                        Case "31"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            ssTo.SetTokuteiSyoguksn("3")

                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "41" adds the KaigoKansenTokurei flag and uses the tenfold
                        ' unitage.
                        Case "41"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            ' Written only here. A rate of 3.5 would store 35 with unit type
                            ' "09"/"08".
                            ssTo.SetKaigoKansenTokurei("2")

                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "42" adds the KansenTiaou flag.
                        Case "42"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            ssTo.SetKansenTiaou("2")

                            ' Although marked ★, this stores the rate unscaled, and the unit type
                            ' follows the "07"/"03" pairing.
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("07")
                            Else
                                .SetUnitageType("03")
                            End If

                        ' Category "46" adds the BaseupSienKsn flag with the tenfold unitage.
                        Case "46"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            ssTo.SetBaseupSienKsn("2")

                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "47" combines the minus-prefixed text unitage with the
                        ' KaigoKsyouService flag.
                        Case "47"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            .SetUnitage("-" + Me.inm_Rate.Value.ToString)
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("07")
                            Else
                                .SetUnitageType("03")
                            End If

                            ' This flag is written after the unit type; both are always set in
                            ' this branch.
                            ssTo.SetKaigoKsyouService("2")

                        ' Category "48" repeats the "47" pattern but sets KaigoSatelliteTaisei
                        ' instead.
                        Case "48"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            .SetUnitage("-" + Me.inm_Rate.Value.ToString)
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("07")
                            Else
                                .SetUnitageType("03")
                            End If

                            ssTo.SetKaigoSatelliteTaisei("2")

                        ' From "49" onward, categories have only a lower date bound. Syoguksn gets
                        ' a letter when the start prefix is at or after the second literal used in
                        ' "14". For an earlier start it is left as obtained.
                        Case "49"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ' Category "49" writes "A" under that rule. Each of "49" to "63"
                            ' writes a distinct letter between "A" and "R".
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("A")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "50" writes "B" under the same lower-bound rule and uses the
                        ' tenfold unitage.
                        Case "50"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("B")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分

                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "51" writes "C" under the same rule.
                        Case "51"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("C")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "52" writes "D" under the same rule.
                        Case "52"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("D")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If


                        ' Category "53" writes "E" under the same rule.
                        Case "53"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("E")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If


                        ' Category "54" writes "F" under the same rule.
                        Case "54"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("F")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "55" writes "G" under the same rule.
                        Case "55"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("G")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "56" writes "H" under the same rule.
                        Case "56"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("H")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "57" writes "J" under the same rule.
                        Case "57"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("J")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "58" writes "K" under the same rule.
                        Case "58"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("K")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "59" writes "L" under the same rule.
                        Case "59"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("L")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "60" writes "M" under the same rule.
                        Case "60"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("M")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "61" writes "N" under the same rule.
                        Case "61"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("N")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "62" writes "P" under the same rule.
                        Case "62"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("P")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "63" writes "R", the last letter in this group.
                        Case "63"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("R")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Categories "65", "66", "67" and "69" use a third, later literal as their
                        ' lower bound. A start prefix before that literal leaves Syoguksn unset,
                        ' while "68" uses the second literal instead.
                        Case "65"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                                ' Category "65" writes "2", the same code that "14" writes for
                                ' starts up to the first literal.
                                ssTo.SetSyoguksn("2")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "66" writes "7", the code that "18" writes for its later
                        ' starts, but only from the third literal onward.
                        Case "66"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                                ssTo.SetSyoguksn("7")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "67" writes "S" when the start reaches the third literal.
                        Case "67"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                                ssTo.SetSyoguksn("S")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If


                        ' Category "68" writes "8", the later-start code of "17", using the second
                        ' literal as its bound.
                        Case "68"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                                ssTo.SetSyoguksn("8")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If

                        ' Category "69" writes "T" when the start reaches the third literal.
                        Case "69"
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetAreadivision("0")               ' 地域区分
                            If .GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                                ssTo.SetSyoguksn("T")
                            End If
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                            .SetUnitage(Convert.ToInt32(Me.inm_Rate.Value * 10))            ' ★
                            If chk_Abbreviate.Checked() = True Then
                                .SetUnitageType("09")
                            Else
                                .SetUnitageType("08")
                            End If


                        ' Any other category code gets only the defaults. Unitage and unit type
                        ' stay as set in the common block.
                        Case Else
                            ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                            ssTo.SetAreadivision("0")               ' 地域区分
                            ssTo.SetOfficedivision("0")             ' 事業所区分
                            ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                            ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                            scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                            scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                            scTo.SetConsultationType("0")           ' 相談区分の算出区分
                    End Select
                Else
                    ' An empty or missing category item takes the same defaults as Case Else. No
                    ' SubItems lookup is attempted, so no index is read.
                    ssTo.SetSpecialAreaAdder("0")           ' 特別地域加算
                    ssTo.SetAreadivision("0")               ' 地域区分
                    ssTo.SetOfficedivision("0")             ' 事業所区分
                    ssTo.SetSybsgsn("0")                    ' 小規模事業所加算
                    ssTo.SetSmbldgsn("0")                   ' 小規模多機能型居宅介護事業所加算

                    scTo.SetEmergencyCalcType("0")          ' 緊急時区分の算出区分
                    scTo.SetOvernightType("0")              ' 宿泊区分の算出区分
                    scTo.SetConsultationType("0")           ' 相談区分の算出区分

                End If

                ' その他加算
                ssTo.SetTtjgsksn4("0")
                ' These two other-adder flags are written after the Select, so they are "0" on
                ' every path whatever the category.
                ssTo.SetTercaremng("0")

            End With

            ' The assembled record is returned with its configurations as filled above. Nothing
            ' here validates or saves it.
            Return CareMaster

        End Function

#End Region

#End Region

    End Class
End Namespace
