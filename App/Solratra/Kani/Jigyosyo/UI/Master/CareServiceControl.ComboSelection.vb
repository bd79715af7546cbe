' Builds a CareService from the values entered in this registration control and fills the combo
' boxes those values come from. AssembleCareService reads text, numeric, date, checkbox, radio and
' combo controls, then writes them into the service and into the control, search and
' calc-constraint configuration objects the service returns. Each combo item shows a name and
' keeps its code in SubItems(1), and every read or lookup here matches on that code. The loader
' methods fill the combos from ServiceMasterDataController, so they must run before
' AssembleCareService reads a selection. GetSelectedSpecialSettingsComboIndex goes the other way:
' it turns the flags stored on a service back into a special-setting combo index.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports Solratra.Kani.Jigyosyo.Business.ControlMaster.TO
Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "Implements IServiceRegister"

    '------------------------------------------------------------
    '   NAME：アセンブル
    '   機能：コントロールにセットした値で生成したCareServiceクラスを取得
    '------------------------------------------------------------
    Friend Overridable Function AssembleCareService() As CareService Implements IServiceRegister.AssembleCareService
        ' A new service is built entirely from the current control state. Nothing is validated
        ' here, so empty or unselected inputs become empty strings or "0" flags further down.
        Dim service As CareService = New CareService

        ' The three configuration objects are fetched first because the special-setting branch
        ' further down writes into all of them.
        Dim controlConfiguration As ServiceControlConfiguration = service.GetControlConfiguration()
        Dim searchConfiguration As ServiceSearchConfiguration = service.GetSearchConfiguration()
        Dim calcConstraint As CalcConstraint = service.GetCalcConstraint()

        ' The kind code taken from the selected service kind also decides the early return for
        ' "43" below.
        service.SetServiceKindCode(GetSelectedServiceKind().GetServiceKindCode())
        service.SetServiceItemCode(ied_Code.Text)
        ' The start and end dates go through the same converter but with a different second
        ' argument (True for the start, False for the end), so DateUtil converts the two bounds
        ' differently.
        service.SetStartDate(DateUtil.ToDominicalDate(idt_KikanStart.Text, True))
        service.SetEndDate(DateUtil.ToDominicalDate(idt_KikanEnd.Text, False))
        service.SetServiceName(ied_ServiceRyakusyo.Text)
        ' This is the base unitage from inm_Tani. Several special-setting cases below replace it
        ' with inm_Rate.
        service.SetUnitage(inm_Tani.Value)
        service.SetServiceType(ServiceType.CareService)

        '単位数の短縮名をセット
        If chk_Abbreviate.Checked = True Then
            ' "06" is set only when the box is checked; otherwise the unitage type keeps the
            ' CareService default. Rate-based special settings below set it again either way.
            service.SetUnitageType("06")
        End If

        ' For kind "43" the method returns here. Calc unit, limit count, care-level flags, old
        ' measure, remarks, day and limit types, special settings, facility type and external
        ' service then all keep the CareService defaults.
        If service.GetServiceKindCode().Equals("43") Then
            '地域密着の場合、下記の単位はセットしない
            Return service
        End If

        ' With no selection the calc unit is an empty string rather than being left unset.
        If icmb_Tani.SelectedIndex > -1 Then
            service.SetCalcUnit(icmb_Tani.SelectedItem.SubItems(1).Value)
        Else
            service.SetCalcUnit(String.Empty)
        End If
        service.SetLimitCount(inm_Kaisu.Value)
        ' Each checkbox becomes the flag string "1" or "0". The five care-level boxes below follow
        ' the same pattern.
        If chk_Higaito.Checked Then
            service.SetNonSupport("1")
        Else
            service.SetNonSupport("0")
        End If
        If chk_Kaigo1.Checked Then
            service.SetNeedOfCare1("1")
        Else
            service.SetNeedOfCare1("0")
        End If
        If chk_Kaigo2.Checked Then
            service.SetNeedOfCare2("1")
        Else
            service.SetNeedOfCare2("0")
        End If
        If chk_Kaigo3.Checked Then
            service.SetNeedOfCare3("1")
        Else
            service.SetNeedOfCare3("0")
        End If
        If chk_Kaigo4.Checked Then
            service.SetNeedOfCare4("1")
        Else
            service.SetNeedOfCare4("0")
        End If
        If chk_Kaigo5.Checked Then
            service.SetNeedOfCare5("1")
        Else
            service.SetNeedOfCare5("0")
        End If

        '老人福祉マスタ登録のチェックの取得
        If chk_Kyushochinyusyosya.Enabled = False _
         AndAlso chk_Kyushochinyusyosya.Checked = False Then
            ' The rules give four outcomes. Disabled and unchecked gives "". Checked with
            ' rdo_KyushochiKihon gives "2". Checked with any other radio gives "". Enabled and
            ' unchecked gives "1". A disabled but checked box still follows the checked branch.
            service.SetOldMeasure("")
        Else
            If chk_Kyushochinyusyosya.Checked = True Then
                '「入所者基本...I事業所があるサービス」が選択されているかどうか
                If rdo_KyushochiKihon.Checked = True Then
                    service.SetOldMeasure("2")
                Else
                    service.SetOldMeasure("")
                End If
            Else
                service.SetOldMeasure("1")
            End If
        End If


        '要支援の必要度(要支援者へのサービスの登録が無いときは、下記の２項目はサービスグリッドには表示しない）
        service.SetNeedOfSupport1("0")
        ' Both support-need flags are always "0", whatever the controls show.
        service.SetNeedOfSupport2("0")
        If icmb_Jyoken.SelectedIndex > -1 Then
            ' The remarks code is the selected item's SubItems(1). Only code "01" also changes the
            ' search time window.
            service.SetRemarksCondition(icmb_Jyoken.SelectedItem.SubItems(1).Value)
            If (CStr(icmb_Jyoken.SelectedItem.SubItems(1).Value).Equals("01")) Then
                '常勤換算判定用時間(時間):24時間のとき、開始時間=24:00、終了時間=99:99をセット
                searchConfiguration.SetRequiredStartTime(24 * 10)
                ' The end time works out to 99 * 100 + 99 = 9999 and the start to 24 * 10 = 240.
                ' Any other remarks code leaves the required times at their defaults.
                searchConfiguration.SetRequiredEndTime(99 * 100 + 99)
            End If
        Else
            ' With no remarks selection the condition is an empty string and the time window is
            ' not touched.
            service.SetRemarksCondition(String.Empty)
        End If

        If rdo_Taisyo1.Checked Then
            ' The rdo_Taisyo1 radio gives day type "2"; any other state gives "1".
            controlConfiguration.SetServiceDayType("2")
        Else
            controlConfiguration.SetServiceDayType("1")
        End If
        If rdo_Taisyo2.Checked Then
            ' This is read separately from rdo_Taisyo1. If neither Taisyo radio is checked, the
            ' day type is "1" and the supply limit is "0".
            controlConfiguration.SetSupplyLimitType("1")
        Else
            controlConfiguration.SetSupplyLimitType("0")
        End If
        If rdo_Kijun.Checked Then
            ' Three outcomes: rdo_Kijun gives "00" and rdo_Choka gives "10". Any other state,
            ' including no radio checked, gives "20".
            searchConfiguration.SetOverLossType("00")
        ElseIf rdo_Choka.Checked Then
            searchConfiguration.SetOverLossType("10")
        Else
            searchConfiguration.SetOverLossType("20")
        End If

        '特別基準・特別地域加算等の設定
        If icmb_Kubun.SelectedIndex > -1 Then
            ' Every branch of this Select, and the unselected Else, sets all six of
            ' SpecialAreaAdder, Officedivision, Areadivision, EmergencyCalcType, OvernightType and
            ' ConsultationType. The one non-"0" value among them, or an extra field, marks the
            ' chosen code, and GetSelectedSpecialSettingsComboIndex reads it back to reselect the
            ' entry.
            Select Case CStr(icmb_Kubun.SelectedItem.SubItems(1).Value)
                Case "01"
                    '特別地域加算
                    searchConfiguration.SetSpecialAreaAdder("2")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                    ' For "01" the unitage becomes inm_Rate, overwriting the inm_Tani value set
                    ' earlier. The unitage type becomes "06" if abbreviated and "03" otherwise,
                    ' replacing the earlier setting.
                    service.SetUnitage(inm_Rate.Value)
                    '単位数の短縮名をセット
                    If chk_Abbreviate.Checked = True Then
                        service.SetUnitageType("06")
                    Else
                        service.SetUnitageType("03")
                    End If
                Case "04"
                    '緊急時施設療養費
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    ' Code "04" is marked only by EmergencyCalcType "1".
                    controlConfiguration.SetEmergencyCalcType("1")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                Case "13"
                    'サービス提供体制強化加算の対象となる場合
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    ' Code "13" is marked by EmergencyCalcType "2"; all other flags stay "0".
                    controlConfiguration.SetEmergencyCalcType("2")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                Case "05"
                    '老人訪問看護の宿泊を伴う項目
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    ' Code "05" is marked by OvernightType "1".
                    controlConfiguration.SetOvernightType("1")
                    controlConfiguration.SetConsultationType("0")
                Case "06"
                    '老人訪問看護の相談対応加算項目
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    ' Code "06" is marked by ConsultationType "1".
                    controlConfiguration.SetConsultationType("1")
                Case "07"
                    '老人訪問看護の緊急訪問看護
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    ' Code "07" is marked by OvernightType "3", which keeps it apart from "05",
                    ' which uses "1" on the same field.
                    controlConfiguration.SetOvernightType("3")
                    controlConfiguration.SetConsultationType("0")
                Case "08"
                    '介護予防短期入所生活介護の減算:「夜勤を行う職員の員数が一に満たない場合」のコード
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                    ' Only code "08" sets ServiceCondition; every other branch leaves it at its
                    ' default. The reverse lookup matches it through the value "05".
                    controlConfiguration.SetServiceCondition("05")
                Case "10"
                    '特別地域加算 (介護予防.福祉用具.個別機能訓練加算)
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("2")
                    ' Code "10" is marked by Officedivision "2", set just above. Like "01", it
                    ' takes its unitage from inm_Rate with type "06" or "03".
                    searchConfiguration.SetAreadivision("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                    service.SetUnitage(inm_Rate.Value)
                    '単位数の短縮名をセット
                    If chk_Abbreviate.Checked = True Then
                        service.SetUnitageType("06")
                    Else
                        service.SetUnitageType("03")
                    End If
                Case "11"
                    '中山間地域等における小規模事業所加算
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    ' Code "11" is marked by Areadivision "2" and uses the same inm_Rate and
                    ' "06"/"03" unitage handling.
                    searchConfiguration.SetAreadivision("2")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                    service.SetUnitage(inm_Rate.Value)
                    '単位数の短縮名をセット
                    If chk_Abbreviate.Checked = True Then
                        service.SetUnitageType("06")
                    Else
                        service.SetUnitageType("03")
                    End If
                Case "12"
                    'ターミナルケアマネジメント加算
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                    ' Code "12" is the only case that writes to calcConstraint. The reverse lookup
                    ' finds it through TerminalCareSystem "2".
                    calcConstraint.SetTerminalCareSystem("2")
                Case "13"
                    'サービス提供体制強化加算の対象となる場合
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    controlConfiguration.SetEmergencyCalcType("2")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                Case "14"
                    '個別機能訓練加算（加算1)
                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    ' Codes "14" to "17" mark themselves with Syoguksn "2" to "5" in turn. Their
                    ' unitage type is "09" if abbreviated and "08" otherwise, not "06"/"03".
                    searchConfiguration.SetSyoguksn("2")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                    service.SetUnitage(inm_Rate.Value)
                    '単位数の短縮名をセット
                    If chk_Abbreviate.Checked = True Then
                        service.SetUnitageType("09")
                    Else
                        service.SetUnitageType("08")
                    End If
                Case "15"
                    '個別機能訓練加算（加算2)
                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSyoguksn("3")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                    service.SetUnitage(inm_Rate.Value)
                    ' Codes "15" and "16" also store a second unitage from inm_Rate2. Codes "14"
                    ' and "17" leave it unset.
                    service.SetUnitageSyoguksn(inm_Rate2.Value)
                    '単位数の短縮名をセット
                    If chk_Abbreviate.Checked = True Then
                        service.SetUnitageType("09")
                    Else
                        service.SetUnitageType("08")
                    End If
                Case "16"
                    '栄養マネジメント加算
                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSyoguksn("4")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                    service.SetUnitage(inm_Rate.Value)
                    service.SetUnitageSyoguksn(inm_Rate2.Value)
                    '単位数の短縮名をセット
                    If chk_Abbreviate.Checked = True Then
                        service.SetUnitageType("09")
                    Else
                        service.SetUnitageType("08")
                    End If
                Case "17"
                    '口腔機能向上加算
                    searchConfiguration.SetSpecialAreaAdder("0")
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    searchConfiguration.SetSyoguksn("5")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
                    service.SetUnitage(inm_Rate.Value)
                    '単位数の短縮名をセット
                    If chk_Abbreviate.Checked = True Then
                        service.SetUnitageType("09")
                    Else
                        service.SetUnitageType("08")
                    End If
                ' Any other code stores only "0" flags, so nothing marks it for the reverse
                ' lookup.
                Case Else
                    '上記で設定した以外
                    searchConfiguration.SetSpecialAreaAdder("0")
                    '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
                    searchConfiguration.SetOfficedivision("0")
                    searchConfiguration.SetAreadivision("0")
                    controlConfiguration.SetEmergencyCalcType("0")
                    controlConfiguration.SetOvernightType("0")
                    controlConfiguration.SetConsultationType("0")
            End Select
        Else
            ' With nothing selected the flags match the Case Else branch.
            searchConfiguration.SetSpecialAreaAdder("0")
            '検索条件「指定がない限り特別地域とそれ以外を区別して検索する」条件を下記の値に設定
            searchConfiguration.SetOfficedivision("0")
            searchConfiguration.SetAreadivision("0")
            controlConfiguration.SetEmergencyCalcType("0")
            controlConfiguration.SetOvernightType("0")
            controlConfiguration.SetConsultationType("0")
        End If
        '基本施設種類
        If Me.icmb_ShisetuRukei.Enabled Then
            ' SelectedItem is read without a Nothing check, so an enabled facility combo is
            ' expected to have a selection. When the combo is disabled the facility type is an
            ' empty string.
            searchConfiguration.SetFacilityType(Me.icmb_ShisetuRukei.SelectedItem.SubItems(1).Value)
        Else
            searchConfiguration.SetFacilityType(String.Empty)
        End If
        '外部サービス
        If (Me.icmb_GaibuCode.SelectedItem Is Nothing) = False Then
            ' In this combo SubItems(1) holds a ServiceKind object rather than a code string, so
            ' it is cast and asked for its code. With no selection the external kind code is not
            ' set at all.
            controlConfiguration.SetExternalServiceKindCode(CType(Me.icmb_GaibuCode.SelectedItem.SubItems(1).Value, ServiceKind).GetServiceKindCode)
        End If
        Return service
    End Function

#End Region

    ''' <summary>
    ''' Linear search for the first item whose SubItems(1), converted with CStr, equals value.
    ''' Example: items with codes "01", "04", "13" and value "13" return 2. No match returns -1, the
    ''' same value SelectedIndex uses for no selection.
    ''' </summary>
    Private Function GetSelectedComboIndex(ByVal combo As GrapeCity.Win.Editors.GcComboBox, ByVal value As String) As Integer
        For i As Integer = 0 To combo.Items.Count - 1
            If (CStr(combo.Items(i).SubItems(1).Value)).Equals(value) Then
                Return i
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Works out which special-setting code a stored service represents by testing its flags in a
    ''' fixed order. The first flag that matches decides the code, and that code is then searched
    ''' for in combo. If the code is not in the list the result is -1, and later flags are not
    ''' tried.
    ''' </summary>
    Private Function GetSelectedSpecialSettingsComboIndex(ByVal combo As GrapeCity.Win.Editors.GcComboBox, ByVal service As CareService) As Integer
        Dim searchConfiguration As ServiceSearchConfiguration = service.GetSearchConfiguration()
        Dim controlConfiguration As ServiceControlConfiguration = service.GetControlConfiguration()
        Dim calcConstraint As CalcConstraint = service.GetCalcConstraint()

        ' addItemForService is always called on icmb_Kubun, whatever combo is passed in. The
        ' search below then runs over the combo parameter.
        Me.addItemForService(service, Me.icmb_Kubun)

        ' SpecialAreaAdder is checked first. A service with SpecialAreaAdder "2" resolves to "01"
        ' even if, for example, its EmergencyCalcType is also "1".
        If searchConfiguration.GetSpecialAreaAdder().Equals("2") Then
            '特別地域加算
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "01" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf controlConfiguration.GetEmergencyCalcType().Equals("1") Then
            '緊急時施設療養費
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "04" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf controlConfiguration.GetEmergencyCalcType().Equals("2") Then
            'サービス提供体制強化加算の対象
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "13" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf controlConfiguration.GetOvernightType().Equals("1") Then
            '老人訪問看護の宿泊を伴う項目
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "05" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf controlConfiguration.GetOvernightType().Equals("3") Then
            '老人訪問看護の緊急訪問看護加算項目
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "07" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf controlConfiguration.GetConsultationType().Equals("1") Then
            '老人訪問看護の相談対応加算項目
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "06" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf controlConfiguration.GetServiceCondition().Equals("05") Then
            '介護予防短期入所生活介護の減算:「夜勤を行う職員の員数が一に満たない場合」のコード
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "08" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConfiguration.GetOfficedivision().Equals("2") Then
            '特別地域加算 (介護予防.福祉用具.個別機能訓練加算)
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "10" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConfiguration.GetAreaivision().Equals("2") Then
            '中山間地域等における小規模事業所加算
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "11" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf calcConstraint.GetTerminalCareSystem().Equals("2") Then
            'ターミナルケアマネジメント加算
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "12" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConfiguration.GetSyoguksn().Equals("2") Then
            '個別機能訓練加算（加算１）
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "14" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConfiguration.GetSyoguksn().Equals("3") Then
            '個別機能訓練加算（加算２）
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "15" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConfiguration.GetSyoguksn().Equals("4") Then
            '栄養マネジメント加算
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "16" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConfiguration.GetSyoguksn().Equals("5") Then
            '口腔機能向上加算
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "17" Then
                    Return i
                End If
            Next
            Return -1
        Else
            ' No marker flag matched. A service assembled with no special setting, or with a code
            ' handled by Case Else, carries only "0" flags and ends up here.
            Return -1
        End If
    End Function

#Region "Implements IServiceRegister"
    '------------------------------------------------------------
    '   NAME：SetAllControlBackColor
    '   機能：画面上の全てのコントロールの背景色を設定する
    '------------------------------------------------------------
    Friend Sub SetAllControlBackColor(ByVal color As System.Drawing.Color) Implements IServiceRegister.SetAllControlBackColor
        ' Only these editors and combos take the color. Checkboxes, radio buttons and
        ' icmb_GaibuCode keep their own background.
        Me.icmb_Code.BackColor = color
        Me.ied_Code.BackColor = color
        Me.ied_ServiceRyakusyo.BackColor = color
        Me.inm_Tani.BackColor = color
        Me.idt_KikanStart.BackColor = color
        Me.idt_KikanEnd.BackColor = color
        Me.icmb_Tani.BackColor = color
        Me.inm_Kaisu.BackColor = color
        Me.icmb_Jyoken.BackColor = color
        Me.icmb_Kubun.BackColor = color
        Me.inm_Rate.BackColor = color
        Me.inm_Rate2.BackColor = color
        Me.icmb_ShisetuRukei.BackColor = color
        Return
    End Sub
#End Region

    ''' <summary>
    ''' Reloads the remarks-condition combo for one service kind. The list is cleared and deselected
    ''' first, so no stale selection survives a change of kind.
    ''' </summary>
    Private Sub SetRemarksCondition(ByVal serviceKindCode As String)

        Dim serviceController As New ServiceMasterDataController()
        ' The master data is fetched before the kind check, so the query also runs for "32" even
        ' though its result is not used then.
        Dim remarksConditions As IList = serviceController.GetRemarksConditions(serviceKindCode)

        icmb_Jyoken.Items.Clear()
        icmb_Jyoken.SelectedIndex = -1

        ' For kind "32" no items are added, so the count check below disables the combo.
        If serviceKindCode.Equals("32") Then
        Else
            For Each remarks As CodeName In remarksConditions
                ' Items.Add returns the new item's index, and the code is attached to that item's
                ' SubItems. This is the SubItems(1) that AssembleCareService and
                ' GetSelectedComboIndex read.
                Dim ind As Integer = Me.icmb_Jyoken.Items.Add(remarks.GetName())
                icmb_Jyoken.Items(ind).SubItems.Add(remarks.GetCode())
            Next
        End If

        ' The combo is enabled exactly when at least one condition was loaded.
        If icmb_Jyoken.Items.Count > 0 Then
            icmb_Jyoken.Enabled = True
        Else
            icmb_Jyoken.Enabled = False
        End If

        Return

    End Sub

    '------------------------------------------------------------
    '   NAME：SetSpecialSettingType
    '   機能：特別基準・特別地域加算等の設定に値設定
    '------------------------------------------------------------
    Private Sub SetSpecialSettingType(ByVal serviceKindCode As String)

        ' Reloads the special-setting combo for one service kind, following the same clear, fill
        ' and enable steps as SetRemarksCondition.
        Dim serviceController As New ServiceMasterDataController()
        Dim specialSettingsList As IList = serviceController.GetSpecialSettings(serviceKindCode)

        ' SetRateControl is called with False and 0 every time the list is reloaded, before any
        ' special setting can be chosen.
        SetRateControl(False, 0)
        icmb_Kubun.Items.Clear()
        icmb_Kubun.SelectedIndex = -1

        ' Kind "32" again gets an empty list, which leaves icmb_Kubun disabled.
        ' AssembleCareService then takes its unselected branch with all "0" flags.
        If serviceKindCode.Equals("32") Then
        Else
            For Each specialSetting As CodeName In specialSettingsList
                Dim ind As Integer = Me.icmb_Kubun.Items.Add(specialSetting.GetName())
                ' The code goes into SubItems so that the Select Case in AssembleCareService and
                ' the reverse lookup can match on it.
                Me.icmb_Kubun.Items(ind).SubItems.Add(specialSetting.GetCode())
            Next
        End If

        If icmb_Kubun.Items.Count > 0 Then
            icmb_Kubun.Enabled = True
        Else
            icmb_Kubun.Enabled = False
        End If

        Return

    End Sub

    ''' <summary>
    ''' Loads facility types, which do not depend on the service kind. Unlike the other two loaders,
    ''' it leaves the combo's Enabled state as it was.
    ''' </summary>
    Private Sub SetShisetuRukeiType()

        Dim serviceController As New ServiceMasterDataController()
        Dim rukeiList As IList = serviceController.GetShisetuRukeis()

        ' Clearing and deselecting first means a reload drops any earlier choice.
        ' AssembleCareService would then find an enabled combo with no selection.
        Me.icmb_ShisetuRukei.Items.Clear()
        Me.icmb_ShisetuRukei.SelectedIndex = -1

        For Each rukei As CodeName In rukeiList
            Dim ind As Integer = Me.icmb_ShisetuRukei.Items.Add(rukei.GetName())
            Me.icmb_ShisetuRukei.Items(ind).SubItems.Add(rukei.GetCode())
        Next

    End Sub
End Class
End Namespace
