Option Explicit On

Imports Business.Master.TO
Imports CareServiceRegisterNamespace
Imports CustomControlNamespace
Imports CareServiceKindMasterNamespace
Imports Business.Master
Imports Business.Master.SC
Imports System
Imports UnitPeriodMasterNamespace
Imports Util
Imports UnitCodeMasterNamespace

Namespace UI.SCR
    Partial Public Class CareServiceControl
        Inherits System.Windows.Forms.UserControl
        Implements IServiceRegister

        ''' <summary>
        ''' TO組み立て
        ''' </summary>
        ''' <returns>介護サービスコントロール設定</returns>
        Friend Function AssembleCareService() As CareService Implements IServiceRegister.AssembleCareService
            ' Builds a CareService record from the current values of this control's inputs and
            ' returns it as the IServiceRegister.AssembleCareService result. It creates one new
            ' record and fetches that record's control configuration, search configuration and
            ' calculation constraint once; every later step writes through these four variables.
            ' The steps run in a fixed order: item fields and dates, a special path for service
            ' kind "43", calculation unit and period, checkbox and radio flags, a Select on the
            ' category combo, and then facility type, external kind code, DPC flag and two zero
            ' flags. The order matters because the category Select reads back the start date set
            ' near the top, and it replaces the unitage and unitage type chosen before it.
            Dim proCareService As CareService = New CareService()

            '--------------------------------
            '  修正利用のための表示情報
            '--------------------------------
            Dim sccCareServiceControlConfiguration As Business.Master.TO.ServiceControlConfiguration = proCareService.GetControlConfiguration()
            ' The search configuration is fetched before any input is read because the kind "43"
            ' path below writes KaigoKansenTokurei or Syoguksn to it before the main sequence
            ' runs. Every later search-flag, facility-type and over/loss write in this method goes
            ' through this one variable.
            Dim sscServiceSearchConfiguration As ServiceSearchConfiguration = proCareService.GetSearchConfiguration()
            ' The calculation constraint is fetched up front, but only category "12" in the Select
            ' writes to it. On every other path this method leaves it as the new record provides
            ' it.
            Dim ccConstraint As CalcConstraint = proCareService.GetCalcConstraint()
            '--------------------------------
            '  サービス項目情報 設定
            '-------------------------------- 
            proCareService.SetServiceKindCode(Me.GetSelectedServiceKind.GetServiceKindCode())
            ' The item code is taken as typed. Any trimming or format checking is left to the
            ' record or to later validation.
            proCareService.SetServiceItemCode(Me.ied_Code.Text)
            ' The start date is set this early because categories "14", "17", "18" and every
            ' category from "49" to "69" except "64" read it back through GetStartDate. They
            ' compare the first six characters of its string form against cutoff strings. If this
            ' call moved below the category Select, those comparisons would no longer use the
            ' entered period start.
            proCareService.SetStartDate(DateUtil.ToDominicalDate(Me.idt_KikanStart.JapaneseDate, True))
            ' The end date goes through the same conversion as the start date, with False as the
            ' second argument where the start date passes True. Nothing else in this method reads
            ' the end date back, so its value affects only the saved record.
            proCareService.SetEndDate(DateUtil.ToDominicalDate(Me.idt_KikanEnd.JapaneseDate, False))
            ' The short service name is taken from ied_ServiceRyakusyo exactly as typed, with no
            ' trimming, length or emptiness check in this method.
            proCareService.SetServiceName(Me.ied_ServiceRyakusyo.Text)
            ' The base unitage comes from inm_Tani. Categories "01", "10", "11", "17" and most
            ' others below replace it with a value derived from inm_Rate. Categories "04", "13",
            ' "05", "06", "07", "08" and "12" keep it. Convert.ToInt32 throws OverflowException
            ' for values outside the Int32 range.
            proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Tani.Value))
            ' Service type is fixed to CARE on this control, regardless of the selected service
            ' kind.
            proCareService.SetServiceType(ServiceType.CARE)

            ' Unitage type "06" applies only while no later step sets a type. Every category that
            ' derives unitage from inm_Rate overwrites it with "03"/"07" or "08"/"09".
            If Me.chk_Abbreviate.Checked Then
                ' When chk_Abbreviate is unchecked, nothing is written at this point. Some
                ' categories set no unitage type of their own: "04", "13", "05", "06", "07", "08",
                ' "12", any unlisted code, an empty category combo, and the two early kind "43"
                ' returns. Those cases save the record's initial type when the box is unchecked
                ' and "06" when it is checked.
                proCareService.SetUnitageType("06")
            End If

            ' Service kind "43" is handled before anything else. With category "41" it returns at
            ' once, and with any other category except "65" it also returns. In those cases the
            ' calculation unit, period, limit count, care-level flags, search flags and control
            ' types below are never written.
            If proCareService.GetServiceKindCode.Equals("43") Then
                ' SelectedIndex is checked before indexing SubItems because -1 means no category
                ' is chosen and would throw. With no category chosen under kind "43", the Else
                ' branch returns early.
                If Me.icmb_Kubun.SelectedIndex > -1 AndAlso icmb_Kubun.SubItems.Item(Me.icmb_Kubun.SelectedIndex).Equals("41") Then
                    ' Category "41" under kind "43" fixes the unitage at 1, whatever was typed
                    ' into inm_Tani or inm_Rate. It returns right after setting the
                    ' KaigoKansenTokurei flag.
                    proCareService.SetUnitage(1)
                    ' KaigoKansenTokurei "2" is the only search flag written on this early path.
                    ' Category "41" for other service kinds sets the same flag later in the
                    ' Select, so both paths agree on this flag. They differ only in unitage: a
                    ' fixed 1 here and rate×10 there.
                    sscServiceSearchConfiguration.SetKaigoKansenTokurei("2")
                    ' This early return also skips every step after the calculation fields. On
                    ' this path the method never writes the remarks condition, old-measure code,
                    ' non-support flag, support-level flags, service day and supply limit types,
                    ' over/loss type, facility type, external kind code, DPC flag, Ttjgsksn4 or
                    ' Tercaremng.
                    Return proCareService
                ElseIf Me.icmb_Kubun.SelectedIndex > -1 AndAlso icmb_Kubun.SubItems.Item(Me.icmb_Kubun.SelectedIndex).Equals("65") Then
                    ' Category "65" under kind "43" does not return. Processing continues, and the
                    ' Select below reaches case "65" again, which stores the same rate×10 unitage.
                    ' The Syoguksn value "2" set here then stays only if that later case does not
                    ' overwrite it. Example: a rate of 1.5 gives 15.
                    proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                    ' When the Select later reaches case "65", it writes "2" again if the
                    ' start-date prefix is at or after that case's cutoff, and writes nothing
                    ' otherwise. Kind "43" with category "65" therefore ends with Syoguksn "2" in
                    ' both outcomes. The unitage set just above is written again there with the
                    ' same rate×10 formula, so it comes out the same number.
                    sscServiceSearchConfiguration.SetSyoguksn("2")
                Else
                    ' Any kind "43" category other than "41" or "65" returns with only the basic
                    ' item fields set.
                    Return proCareService
                End If
            End If

            ' The calculation unit and period fall back to an empty string when nothing is
            ' selected. This keeps the saved value explicit instead of whatever the new record
            ' held.
            If Me.icmb_Tani.SelectedIndex > -1 Then
                ' The saved calculation unit is the SubItems entry at the selected index, not the
                ' text the combo displays. SubItems therefore needs an entry for every index the
                ' user can select.
                proCareService.SetCalcUnit(Me.icmb_Tani.SubItems.Item(Me.icmb_Tani.SelectedIndex))
            Else
                proCareService.SetCalcUnit(String.Empty)
            End If
            ' The period combo is tested separately from the unit combo. A chosen unit with no
            ' chosen period saves the unit code together with an empty period, and the reverse
            ' also saves.
            If Me.icmb_Kikan.SelectedIndex > -1 Then
                ' The period code is read the same way as the unit, from the SubItems entry at the
                ' selected index. The combo's SubItems must stay aligned with its displayed items.
                proCareService.SetCalcPriod(Me.icmb_Kikan.SubItems.Item(Me.icmb_Kikan.SelectedIndex))
            Else
                proCareService.SetCalcPriod(String.Empty)
            End If
            ' Convert.ToInt32 applies the same rounding and overflow rules to the limit count as
            ' to the unitage.
            proCareService.SetLimitCount(System.Convert.ToInt32(Me.inm_Kaisu.Value))

            ' Each checkbox maps to the text "1" or "0", not a Boolean, because the record's
            ' setters take strings.
            If Me.chk_Higaito.Checked = True Then
                ' Every path that reaches this point writes non-support as "1" or "0". It never
                ' leaves the flag unset and never writes an empty string for it.
                proCareService.SetNonSupport("1")
            Else
                proCareService.SetNonSupport("0")
            End If

            ' The five care-level flags are set by five independent tests. Any combination is
            ' written as shown, whether all five are unchecked (five "0" values) or all five are
            ' checked. Nothing checks that at least one level is chosen.
            If Me.chk_Kaigo1.Checked = True Then
                proCareService.SetNeedOfCare1("1")
            Else
                proCareService.SetNeedOfCare1("0")
            End If
            If Me.chk_Kaigo2.Checked = True Then
                proCareService.SetNeedOfCare2("1")
            Else
                proCareService.SetNeedOfCare2("0")
            End If
            If Me.chk_Kaigo3.Checked = True Then
                proCareService.SetNeedOfCare3("1")
            Else
                proCareService.SetNeedOfCare3("0")
            End If
            If Me.chk_Kaigo4.Checked = True Then
                proCareService.SetNeedOfCare4("1")
            Else
                proCareService.SetNeedOfCare4("0")
            End If
            If Me.chk_Kaigo5.Checked = True Then
                proCareService.SetNeedOfCare5("1")
            Else
                proCareService.SetNeedOfCare5("0")
            End If

            ' The old-measure code has four outcomes. Disabled and unchecked gives "". Checked
            ' with the basic radio gives "2". Checked without the basic radio gives "". Enabled
            ' and unchecked gives "1". A checkbox that is disabled but still checked takes the
            ' checked path.
            If Me.chk_Kyushochinyusyosya.Enabled = False AndAlso Me.chk_Kyushochinyusyosya.Checked = False Then
                ' Example: a disabled, unchecked chk_Kyushochinyusyosya saves "" here. The same
                ' box enabled and unchecked reaches the outer Else and saves "1". The Enabled
                ' state alone therefore changes the saved code.
                proCareService.SetOldMeasure("")
            Else
                If Me.chk_Kyushochinyusyosya.Checked = True Then
                    ' The basic radio is consulted only inside the checked path. The "" written
                    ' just below is the same value as the disabled-and-unchecked case, so the
                    ' saved code alone does not tell those two situations apart.
                    If Me.rdo_KyushochiKihon.Checked = True Then
                        proCareService.SetOldMeasure("2")
                    Else
                        proCareService.SetOldMeasure("")
                    End If
                Else
                    ' An enabled, unchecked box reaches this line and saves "1", whatever
                    ' rdo_KyushochiKihon shows.
                    proCareService.SetOldMeasure("1")
                End If
            End If

            ' Support levels 1 and 2 are always "0" on this care-service record, whatever the form
            ' shows.
            proCareService.SetNeedOfSupport1("0")
            proCareService.SetNeedOfSupport2("0")

            ' An unselected condition combo is saved as an empty string, not left unset.
            If Me.icmb_Jyoken.SelectedIndex > -1 Then
                ' The saved remarks condition is the SubItems code at the selected index. The "01"
                ' test below reads the same entry again, so the stored condition and the test
                ' always see the same value.
                proCareService.SetRemarksCondition(Me.icmb_Jyoken.SubItems.Item(Me.icmb_Jyoken.SelectedIndex))
                ' Condition "01" also sets a required time window of 240 to 9999 on the search
                ' configuration. Both values fit in Short, whose maximum is 32767.
                If CStr(Me.icmb_Jyoken.SubItems.Item(Me.icmb_Jyoken.SelectedIndex)).Equals("01") = True Then
                    ' The start time is written before the end time. Any condition other than
                    ' "01", and an unselected condition combo, writes neither time, so the search
                    ' configuration keeps its initial values for both.
                    sscServiceSearchConfiguration.SetRequiredStartTime(240)
                    sscServiceSearchConfiguration.SetRequiredEndTime(9999)
                End If
            Else
                ' An unselected condition also skips the required-time step, because the "01" test
                ' sits inside the selected branch.
                proCareService.SetRemarksCondition(String.Empty)
            End If

            ' Service day type is "2" when rdo_Taisyo1 is checked and "1" otherwise, including
            ' when no option in the group is checked.
            If Me.rdo_Taisyo1.Checked = True Then
                ' Service day type and supply limit type come from two separate If statements.
                ' Example: rdo_Taisyo2 checked with rdo_Taisyo1 unchecked saves day type "1" and
                ' supply limit type "1". rdo_Taisyo1 checked saves day type "2", and supply limit
                ' type "0" unless rdo_Taisyo2 is also checked.
                sccCareServiceControlConfiguration.SetServiceDayType("2")
            Else
                sccCareServiceControlConfiguration.SetServiceDayType("1")
            End If

            ' Supply limit type is "1" only when rdo_Taisyo2 is checked.
            If Me.rdo_Taisyo2.Checked = True Then
                sccCareServiceControlConfiguration.SetSupplyLimitType("1")
            Else
                sccCareServiceControlConfiguration.SetSupplyLimitType("0")
            End If

            ' If neither rdo_Kijun nor rdo_Choka is checked, the over/loss type falls through to
            ' "20".
            If Me.rdo_Kijun.Checked = True Then
                ' The rdo_Kijun test runs first, so if rdo_Kijun and rdo_Choka were both checked
                ' the type would be "00". The value "10" is saved only when rdo_Choka is checked
                ' and rdo_Kijun is not.
                sscServiceSearchConfiguration.SetOverLossType("00")
            ElseIf Me.rdo_Choka.Checked = True Then
                sscServiceSearchConfiguration.SetOverLossType("10")
            Else
                sscServiceSearchConfiguration.SetOverLossType("20")
            End If

            ' Each branch of this Select writes SpecialAreaAdder, Officedivision, Areadivision,
            ' Sybsgsn and Smbldgsn, plus the emergency, overnight and consultation types. Usually
            ' at most one of these is non-zero per category, so the saved record always holds
            ' explicit values for all eight. A new category should write all eight the same way.
            If Me.icmb_Kubun.SelectedIndex > -1 Then
                ' Category codes are matched as the exact string held in SubItems at the selected
                ' index. A code must equal a Case label character for character; for example, "1"
                ' would not match "01" and would fall to Case Else. Each label appears once, so
                ' the order of the Case blocks does not change which branch runs.
                Select Case CStr(Me.icmb_Kubun.SubItems.Item(Me.icmb_Kubun.SelectedIndex))
                    ' Category "01" is the only one that sets SpecialAreaAdder to "2". It stores
                    ' inm_Rate unscaled, with unitage type "07" when abbreviated or "03"
                    ' otherwise.
                    Case "01"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("2")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Example for the unscaled rate: a rate of 12 saves unitage 12. A rate of
                        ' 12.5 rounds to the even neighbour, 12, because Convert.ToInt32 rounds
                        ' ties to even for fractional values.
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value))
                        If Me.chk_Abbreviate.Checked = True Then
                            ' Among the listed branches, "03" and "07" appear only with the
                            ' unscaled or negative unitage formulas, and "08" and "09" only with
                            ' the rate×10 formula. The unitage type always matches the formula
                            ' used in the same branch.
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    ' Categories "04", "13", "05", "06" and "07" differ only in which control type
                    ' is non-zero, and in its value. They keep the inm_Tani unitage and the
                    ' unitage type chosen above.
                    Case "04"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        ' Category "04" sets EmergencyCalcType "1". Category "13" below sets the
                        ' same field to "2", and that single value is all that tells the two
                        ' categories apart.
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("1")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                    Case "13"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("2")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                    Case "05"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        ' Categories "05" and "07" both use OvernightType, with "1" here and "3"
                        ' in category "07". No branch in this Select writes "2" to that field.
                        sccCareServiceControlConfiguration.SetOvernightType("1")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                    Case "06"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        ' ConsultationType "1" is written only by category "06". Every other
                        ' branch, and the no-selection path, writes "0".
                        sccCareServiceControlConfiguration.SetConsultationType("1")
                    Case "07"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("3")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                    Case "08"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Category "08" leaves all eight flags at "0" and instead sets the service
                        ' condition to "05". Unitage is untouched.
                        sccCareServiceControlConfiguration.SetServiceCondition("05")
                    Case "10"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        ' Category "10" differs from "11" only in which division gets "2":
                        ' Officedivision here, Areadivision in "11". Both store the rate unscaled.
                        sscServiceSearchConfiguration.SetOfficedivision("2")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Categories "10" and "11" use the same unscaled-rate formula and the same
                        ' "07"/"03" type choice as category "01". The three differ only in which
                        ' of SpecialAreaAdder, Officedivision or Areadivision holds "2".
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    Case "11"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("2")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    Case "12"
                        ' Category "12" zeroes all eight flags and keeps the inm_Tani unitage, the
                        ' same as the zero-pattern categories above. Its one extra write goes to
                        ' the calculation constraint.
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Category "12" sets the terminal care system on the calculation
                        ' constraint. It is the only branch that writes to ccConstraint.
                        ccConstraint.SetTerminalCareSystem("2")
                    Case "17"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        ' Cases "17", "14" and "18" choose Syoguksn from the first six characters
                        ' of the start date's string form. The two comparisons split every such
                        ' prefix into "before or at the first cutoff" and "at or after the
                        ' second". This ordinal string comparison orders dates correctly only when
                        ' that form starts with a four-digit year and a two-digit month. A string
                        ' shorter than six characters makes Substring throw
                        ' ArgumentOutOfRangeException.
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                            ' An early start-date prefix, at or before the first cutoff, gives
                            ' Syoguksn "5" for category "17". Categories "14" and "18" use "2" and
                            ' "6" in the same position.
                            sscServiceSearchConfiguration.SetSyoguksn("5")
                        ElseIf proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            ' A prefix at or after the second cutoff gives "8". Category "68" also
                            ' saves "8" for late start dates, so the Syoguksn value alone does not
                            ' distinguish those two categories.
                            sscServiceSearchConfiguration.SetSyoguksn("8")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Categories using unitage type "08"/"09" store the rate multiplied by
                        ' ten. Convert.ToInt32 rounds any remaining fraction to the nearest
                        ' integer, with ties going to the even neighbour. Example: 2.5 gives 25,
                        ' and 1.25 gives 12.5, which becomes 12.
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        ' Type "09" goes with chk_Abbreviate checked and "08" otherwise. Either
                        ' value replaces the "06" or the initial type chosen before the Select.
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "14"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                            ' For category "14" the early and late Syoguksn values are "2" and
                            ' "9". "2" is also the value that category "65" and the kind "43" path
                            ' write.
                            sscServiceSearchConfiguration.SetSyoguksn("2")
                        ElseIf proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("9")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "15"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        ' Syoguksn is fixed at "3" whatever the start date, so category "15" never
                        ' calls Substring on the start date. It does not depend on the date
                        ' string's length the way the date-checked categories do.
                        sscServiceSearchConfiguration.SetSyoguksn("3")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        ' Categories "15" and "16" also store inm_Rate2 as UnitageSyoguksn,
                        ' unscaled, next to the ×10 rate. Their Syoguksn is fixed ("3" and "4")
                        ' with no date check.
                        proCareService.SetUnitageSyoguksn(System.Convert.ToInt32(Me.inm_Rate2.Value))
                        ' Example: a rate of 1.2 with inm_Rate2 set to 7 saves unitage 12 and
                        ' UnitageSyoguksn 7. Only the first value is multiplied by ten.
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "16"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        ' Category "16" differs from "15" only in this Syoguksn value, "4" instead
                        ' of "3". The unitage, UnitageSyoguksn and type handling are identical.
                        sscServiceSearchConfiguration.SetSyoguksn("4")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        proCareService.SetUnitageSyoguksn(System.Convert.ToInt32(Me.inm_Rate2.Value))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "18"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202405") <= 0 Then
                            ' Category "18" saves "6" for early start dates and "7" for late ones.
                            ' Category "66" also saves "7", but only when its own later cutoff is
                            ' met.
                            sscServiceSearchConfiguration.SetSyoguksn("6")
                        ElseIf proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("7")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "20"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        ' Categories "20", "25", "44", "45" and "64" store the rate as a negative
                        ' unitage. They build the text "-" plus the rate and convert it with CInt.
                        ' Example: a rate of 3 gives "-3" and a unitage of -3.
                        sscServiceSearchConfiguration.SetSybsgsn("2")
                        ' Sybsgsn "2" is written only by category "20". Category "25" puts its "2"
                        ' in Smbldgsn instead; the two branches are otherwise the same.
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' The minus sign is prepended to the rate's string form, so the stored
                        ' sign depends on that text rather than on arithmetic negation.
                        proCareService.SetUnitage(CInt("-" + Me.inm_Rate.Value.ToString()))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    Case "25"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("2")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Example: a rate of 2.5 builds the text "-2.5", and CInt rounds it to the
                        ' even neighbour, -2. A rate of 4 builds "-4" and saves -4.
                        proCareService.SetUnitage(CInt("-" + Me.inm_Rate.Value.ToString()))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    Case "30"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Categories "30" and "31" set TokuteiSyoguksn ("2" and "3"), not
                        ' Syoguksn, and scale the rate by ten.
                        sscServiceSearchConfiguration.SetTokuteiSyoguksn("2")
                        ' Categories "30" and "31" never write Syoguksn, so on these paths it
                        ' keeps whatever the new record holds.
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "31"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' TokuteiSyoguksn "3" here, against "2" in category "30", is the only
                        ' difference between the two branches.
                        sscServiceSearchConfiguration.SetTokuteiSyoguksn("3")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "41"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        ' Category "41" here is reached only for service kinds other than "43",
                        ' because kind "43" with category "41" has already returned above. It
                        ' stores rate×10, unlike the fixed 1 on the kind "43" path.
                        sscServiceSearchConfiguration.SetKaigoKansenTokurei("2")
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "42"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Example: a rate of 7 saves unitage 7 with type "03", or "07" when
                        ' chk_Abbreviate is checked.
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value))
                        ' Categories "42" and "43" each set one extra search flag (KansenTiaou and
                        ' TokuteiV) and store the rate unscaled.
                        sscServiceSearchConfiguration.SetKansenTiaou("2")
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    Case "43"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value))
                        ' TokuteiV is written only by category "43". This category code is tested
                        ' separately from service kind "43" at the top. A kind "43" record never
                        ' reaches this branch, because only category "65" lets that kind continue.
                        sscServiceSearchConfiguration.SetTokuteiV("2")
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    Case "44"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Example: a rate of 10 saves unitage -10 with type "03", or "07" when
                        ' chk_Abbreviate is checked.
                        proCareService.SetUnitage(CInt("-" + Me.inm_Rate.Value.ToString()))
                        ' Categories "44" and "45" pair a negative unitage with one extra flag.
                        ' Note that IkouMitei is set to "1", not "2".
                        sscServiceSearchConfiguration.SetSeikatuRiha("2")
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    Case "45"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(CInt("-" + Me.inm_Rate.Value.ToString()))
                        ' IkouMitei is written only here, with "1", and SeikatuRiha only in
                        ' category "44", with "2". No other branch in this method writes either
                        ' flag.
                        sscServiceSearchConfiguration.SetIkouMitei("1")
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    Case "46"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Example: a rate of 0.5 times ten gives 5, saved with type "08", or "09"
                        ' when chk_Abbreviate is checked.
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        ' Category "46" sets BaseupSienKsn and stores rate×10 with no date check.
                        sscServiceSearchConfiguration.SetBaseupSienKsn("2")
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "49"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        ' From case "49" through "63", and in "68", Syoguksn is set only when the
                        ' start-date prefix is at or after the cutoff string. An earlier start
                        ' date leaves it at whatever the new record holds, or at "2" from the kind
                        ' "43" path.
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            ' Categories "49" to "63" each write a different Syoguksn letter, from
                            ' "A" up to "R". No two categories in this group share a letter.
                            sscServiceSearchConfiguration.SetSyoguksn("A")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' The unitage and type are written after the date test on every path
                        ' through this case. An early start date changes only Syoguksn, never the
                        ' unitage.
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "50"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("B")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "51"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("C")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "52"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("D")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "53"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("E")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "54"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("F")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "55"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("G")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "56"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("H")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "57"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            ' Category "57" writes "J" when the cutoff is met. Like its
                            ' neighbours, it writes nothing to Syoguksn for an earlier start date.
                            sscServiceSearchConfiguration.SetSyoguksn("J")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "58"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("K")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "59"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("L")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "60"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("M")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "61"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("N")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "62"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("P")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "63"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            ' "R" is the last letter of the earlier-cutoff letter group. Category
                            ' "64", which follows, has no date test at all.
                            sscServiceSearchConfiguration.SetSyoguksn("R")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "64"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        ' Only category "64", Case Else and the no-selection branch write
                        ' KaigoGyomuKeikakuMisakutei. Every other category leaves it as the new
                        ' record holds it.
                        sscServiceSearchConfiguration.SetKaigoGyomuKeikakuMisakutei("2")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        ' Category "64" is the one category between "49" and "69" with no date
                        ' test and a negative unitage. It uses the "07"/"03" type pair, like "20",
                        ' "25", "44" and "45".
                        proCareService.SetUnitage(CInt("-" + Me.inm_Rate.Value.ToString()))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("07")
                        Else
                            proCareService.SetUnitageType("03")
                        End If
                    Case "65"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        ' Cases "65", "66", "67" and "69" compare against a different cutoff
                        ' string than "49"–"63" and "68". Moving a category between these groups
                        ' changes which start dates receive a Syoguksn value.
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                            ' When this case runs for service kind "43", the same "2" was already
                            ' written before the Select. For other kinds, an earlier start date
                            ' leaves Syoguksn unwritten.
                            sscServiceSearchConfiguration.SetSyoguksn("2")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "66"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                            ' Category "66" saves "7" when the later cutoff is met. That is the
                            ' same value category "18" saves for late start dates under the
                            ' earlier cutoff.
                            sscServiceSearchConfiguration.SetSyoguksn("7")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "67"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                            ' Category "67" uses "S" and category "69" below uses "T". No category
                            ' in the earlier-cutoff group writes either letter.
                            sscServiceSearchConfiguration.SetSyoguksn("S")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "68"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202406") >= 0 Then
                            ' Category "68" sits between later-cutoff categories but uses the
                            ' earlier cutoff string. Its value "8" matches category "17" for late
                            ' start dates.
                            sscServiceSearchConfiguration.SetSyoguksn("8")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    Case "69"
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        If proCareService.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                            sscServiceSearchConfiguration.SetSyoguksn("T")
                        End If
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                        proCareService.SetUnitage(System.Convert.ToInt32(Me.inm_Rate.Value * 10))
                        If Me.chk_Abbreviate.Checked = True Then
                            proCareService.SetUnitageType("09")
                        Else
                            proCareService.SetUnitageType("08")
                        End If
                    ' Any category code not listed falls here. All flags are zeroed, the inm_Tani
                    ' unitage is kept, and the unitage type stays as set above.
                    Case Else
                        sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        sscServiceSearchConfiguration.SetOfficedivision("0")
                        sscServiceSearchConfiguration.SetAreadivision("0")
                        sscServiceSearchConfiguration.SetSybsgsn("0")
                        sscServiceSearchConfiguration.SetSmbldgsn("0")
                        ' An unknown code writes none of Syoguksn, TokuteiSyoguksn,
                        ' KaigoKansenTokurei, KansenTiaou, TokuteiV, SeikatuRiha, IkouMitei or
                        ' BaseupSienKsn, so those keep whatever the new record holds.
                        sscServiceSearchConfiguration.SetKaigoGyomuKeikakuMisakutei("0")
                        sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                        sccCareServiceControlConfiguration.SetOvernightType("0")
                        sccCareServiceControlConfiguration.SetConsultationType("0")
                End Select
            Else
                ' With no category selected, the same zero flags are written as in Case Else, so
                ' an empty combo and an unknown code save identically.
                sscServiceSearchConfiguration.SetSpecialAreaAdder("0")
                sscServiceSearchConfiguration.SetOfficedivision("0")
                sscServiceSearchConfiguration.SetAreadivision("0")
                sscServiceSearchConfiguration.SetSybsgsn("0")
                sscServiceSearchConfiguration.SetSmbldgsn("0")
                ' As in Case Else, the no-selection path zeroes KaigoGyomuKeikakuMisakutei. It
                ' leaves the service condition, the terminal care system and the Syoguksn-style
                ' flags unwritten.
                sscServiceSearchConfiguration.SetKaigoGyomuKeikakuMisakutei("0")
                sccCareServiceControlConfiguration.SetEmergencyCalcType("0")
                sccCareServiceControlConfiguration.SetOvernightType("0")
                sccCareServiceControlConfiguration.SetConsultationType("0")
            End If
            ' The facility type is read from the combo only while it is enabled. A disabled combo
            ' always saves an empty string, whatever it displays.
            If Me.icmb_ShisetuRukei.Enabled = True Then
                ' While the combo is enabled, the saved facility type is the SubItems entry at the
                ' selected index, not the displayed text.
                sscServiceSearchConfiguration.SetFacilityType(Me.icmb_ShisetuRukei.SubItems.Item(Me.icmb_ShisetuRukei.SelectedIndex))
            Else
                sscServiceSearchConfiguration.SetFacilityType(String.Empty)
            End If
            ' The external service kind is written only when an item is selected and its text is
            ' non-empty. Otherwise the record keeps its initial value. The SubItems entry at that
            ' index must be a ServiceKind, or the CType cast throws InvalidCastException.
            If String.IsNullOrEmpty(CStr(Me.icmb_GaibuCode.SelectedItem)) = False Then
                sccCareServiceControlConfiguration.SetExternalServiceKindCode(CType(Me.icmb_GaibuCode.SubItems.Item(Me.icmb_GaibuCode.SelectedIndex), ServiceKind).GetServiceKindCode())
            End If
            ' DPC flag is "2" when rdo_DpcAri is checked and "0" otherwise. No value "1" is
            ' produced here.
            If Me.rdo_DpcAri.Checked = True Then
                ' The DPC flag is written on every path that gets past the kind "43" check,
                ' including categories that change nothing else. Any state other than rdo_DpcAri
                ' checked, including no DPC radio checked, saves "0".
                proCareService.SetDPCFlag("2")
            Else
                proCareService.SetDPCFlag("0")
            End If
            ' Ttjgsksn4 and Tercaremng are always written as "0", after all category handling, so
            ' no branch above can leave them non-zero.
            sscServiceSearchConfiguration.SetTtjgsksn4("0")
            sscServiceSearchConfiguration.SetTercaremng("0")

            ' Reached by every path except the two early returns for service kind "43".
            Return proCareService
        End Function

    End Class
End Namespace
