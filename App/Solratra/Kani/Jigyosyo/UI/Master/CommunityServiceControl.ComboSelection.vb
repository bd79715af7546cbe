' Converts between the community-service editing controls and a CareService transfer object, and
' fills this control's combo boxes from the service master data controller. AssembleCareService
' reads the inputs onto a new CareService and onto the three configuration objects obtained from
' it. GetSelectedSpecialSettingsComboIndex goes the other way for the special-setting combo,
' mapping stored flags back to a combo code. The loaders clear and refill combos, storing each
' item's code (or, for the service-kind combo, the ServiceKind object) in SubItems(1), which every
' reader in this file depends on. A service kind must be selected before AssembleCareService runs,
' because it reads the selected kind first.
Option Strict Off
Option Explicit On
Imports Solratra.Kani.Jigyosyo

Namespace Solratra.Kani.Jigyosyo.UI.Master
    Partial Public Class CommunityServiceControl
        Inherits System.Windows.Forms.UserControl
        Implements IServiceRegister

#Region "「サービス情報操作クラス」のメンバ紐付け操作"

        ''' <summary>
        ''' コントロールの値を入力された情報事業所インスタンスへ入力する
        ''' </summary>
        ''' <remarks></remarks>
        Friend Overridable Function AssembleCareService() As _
                Business.Master.TO.CareService Implements IServiceRegister.AssembleCareService


            ' サービス定義情報の設定
            Dim careService As New Business.Master.TO.CareService

            ' 「サービス情報操作クラス」のメンバ紐付け操作クラスからメンバの追加/削除に使用する
            ' 定義情報束ね型を生成します。
            Dim CareServiceControlConfiguration As Business.Master.TO.ServiceControlConfiguration = careService.GetControlConfiguration()
            ' The three configuration objects are fetched once, before any setter runs, and are
            ' then edited in place; nothing assigns them back to careService, so the returned
            ' service carries these edits only through the objects its getters handed out.
            Dim CareServiceSearchConfiguration As Business.Master.TO.ServiceSearchConfiguration = careService.GetSearchConfiguration()
            Dim CareServiceCalcConstraint As Business.Master.TO.CalcConstraint = careService.GetCalcConstraint()


            ' サービス種類コードの設定
            careService.SetServiceKindCode(Me.GetSelectedServiceKind().GetServiceKindCode())
            ' サービスコード
            careService.SetServiceItemCode(Me.ied_Code.Text)
            ' 適用開始年月日
            careService.SetStartDate(Util.DateUtil.ToDominicalDate( _
                                        Me.idt_KikanStart.Text, True))
            ' 適用終了年月日
            careService.SetEndDate(Util.DateUtil.ToDominicalDate( _
                                    Me.idt_KikanEnd.Text, False))
            ' サービス名称
            careService.SetServiceName(Me.ied_ServiceRyakusyo.Text)
            ' 単位数
            careService.SetUnitage(Convert.ToInt32(Me.inm_Tani.Value))
            ' サービスの種類を設定
            careService.SetServiceType(Business.Master.TO.ServiceType.Community)
            ' 単位数タイプ
            If Me.chk_Abbreviate.Checked = True Then
                ' When the box is unchecked, no unitage type is written here. Several Kubun
                ' branches below write their own type afterwards and override this one; for
                ' example, with the box checked and Kubun "14", "06" is written here and then
                ' replaced by "09".
                careService.SetUnitageType("06")
            End If
            ' 単位
            If Not Me.icmb_Tani.SelectedItem Is Nothing Then
                ' SubItems(1) holds the code that SetCalcUnitData stored beside the display name,
                ' so the code is saved rather than the visible text.
                careService.SetCalcUnit(Me.icmb_Tani.SelectedItem.SubItems(1).Value)
            Else
                ' 未選択の場合明示的に空文字を代入する
                careService.SetCalcUnit(String.Empty)
            End If
            ' 回数
            careService.SetLimitCount(Convert.ToInt32(Me.inm_Kaisu.Value))
            ' 日割除外
            If Me.chk_Higaito.Checked Then
                ' Each day-rate exclusion checkbox maps to its own setter as the string "1" when
                ' checked and "0" otherwise; the six blocks that follow use the same convention.
                careService.SetNonSupport("1")
            Else
                careService.SetNonSupport("0")
            End If
            ' 日割除外要支給01
            If Me.chk_Shien1.Checked Then
                careService.SetNeedOfSupport1("1")
            Else
                careService.SetNeedOfSupport1("0")
            End If
            ' 日割除外要支給02
            If Me.chk_Shien2.Checked Then
                careService.SetNeedOfSupport2("1")
            Else
                careService.SetNeedOfSupport2("0")
            End If
            ' 日割除外要介護01
            If Me.chk_Kaigo1.Checked Then
                careService.SetNeedOfCare1("1")
            Else
                careService.SetNeedOfCare1("0")
            End If
            ' 日割除外要介護02
            If Me.chk_Kaigo2.Checked Then
                careService.SetNeedOfCare2("1")
            Else
                careService.SetNeedOfCare2("0")
            End If
            ' 日割除外要介護03
            If Me.chk_Kaigo3.Checked Then
                careService.SetNeedOfCare3("1")
            Else
                careService.SetNeedOfCare3("0")
            End If
            ' 日割除外要介護04
            If Me.chk_Kaigo4.Checked Then
                careService.SetNeedOfCare4("1")
            Else
                careService.SetNeedOfCare4("0")
            End If
            ' 日割除外要介護05
            If Me.chk_Kaigo5.Checked Then
                careService.SetNeedOfCare5("1")
            Else
                careService.SetNeedOfCare5("0")
            End If

            ' 旧措置対象
            ' 旧措置があり、かつチェックされていない場合
            If Me.chk_Kyushochinyusyosya.Enabled = False AndAlso Me.chk_Kyushochinyusyosya.Checked = False Then
                ' Three outcomes: a disabled, unchecked box gives an empty string; a checked box
                ' gives "2" only when rdo_KyushochiKihon is selected, otherwise empty; an enabled,
                ' unchecked box gives "1". A disabled but checked box falls into the second
                ' branch, so its value depends on the radio button.
                careService.SetOldMeasure(String.Empty)
                ' 旧措置があり、かつチェックされている場合
            ElseIf Me.chk_Kyushochinyusyosya.Checked Then
                If Me.rdo_KyushochiKihon.Checked Then
                    careService.SetOldMeasure("2")
                Else
                    careService.SetOldMeasure(String.Empty)
                End If
                ' 旧措置なしの場合
            Else
                careService.SetOldMeasure("1")
            End If

            ' 条件
            If Not Me.icmb_Jyoken.SelectedItem Is Nothing Then
                ' Value is typed as Object, so CStr is used to compare it as a string on the next
                ' line.
                careService.SetRemarksCondition(Me.icmb_Jyoken.SelectedItem.SubItems(1).Value)
                ' 条件が「０１：全域」の場合、必須時間帯を「4:00-24:00」とする
                If CStr(Me.icmb_Jyoken.SelectedItem.SubItems(1).Value).Equals("01") Then
                    ' Only the code "01" writes the required time window; for every other
                    ' condition the search configuration's start and end times are left as the new
                    ' object holds them.
                    CareServiceSearchConfiguration.SetRequiredStartTime(240)
                    CareServiceSearchConfiguration.SetRequiredEndTime(9999)
                End If
            Else
                careService.SetRemarksCondition(String.Empty)
            End If
            ' 適用区分
            If Me.rdo_Taisyo1.Checked Then
                ' rdo_Taisyo1 and rdo_Taisyo2 are read independently, so each of these two flags
                ' reflects only its own radio button.
                CareServiceControlConfiguration.SetServiceDayType("2")
            Else
                CareServiceControlConfiguration.SetServiceDayType("1")
            End If
            ' 給付制限対象
            If Me.rdo_Taisyo2.Checked Then
                CareServiceControlConfiguration.SetSupplyLimitType("1")
            Else
                CareServiceControlConfiguration.SetSupplyLimitType("0")
            End If
            ' サービス提供区分
            If Me.rdo_Kijun.Checked Then
                ' Three-way choice: Kijun gives "00", Choka gives "10", and any other state,
                ' including neither being checked, gives "20".
                CareServiceSearchConfiguration.SetOverLossType("00")
            ElseIf Me.rdo_Choka.Checked Then
                CareServiceSearchConfiguration.SetOverLossType("10")
            Else
                CareServiceSearchConfiguration.SetOverLossType("20")
            End If
            ' 区分
            If Not Me.icmb_Kubun.SelectedItem Is Nothing Then
                ' Every branch, including Case Else and the no-selection path, writes all six
                ' area, office, emergency, overnight and consultation flags explicitly. The saved
                ' service therefore carries one known combination that
                ' GetSelectedSpecialSettingsComboIndex can map back to a combo code.
                Select Case CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value)
                    Case "01"
                        ' 生活保護対象の場合の設定
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("2")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")

                        ' 単位数
                        careService.SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                        If Me.chk_Abbreviate.Checked Then
                            careService.SetUnitageType("06")
                        Else
                            careService.SetUnitageType("03")
                        End If
                    ' EmergencyCalcType "1" is the flag the reverse lookup maps back to "04".
                    Case "04"
                        ' 特定地域の場合の設定
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("1")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")

                    ' EmergencyCalcType "2" is the flag the reverse lookup maps back to "13".
                    Case "13"
                        ' 特別地域の場合の設定
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("2")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")

                    ' OvernightType "1" maps back to "05" in the reverse lookup.
                    Case "05"
                        ' 夜間区分の場合の設定
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("1")
                        CareServiceControlConfiguration.SetConsultationType("0")

                    ' ConsultationType "1" maps back to "06" in the reverse lookup.
                    Case "06"
                        ' 相談員配置の場合の設定
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("1")
                    ' Besides the six zeroed flags, this case sets ServiceCondition "05", which
                    ' the reverse lookup maps back to "08".
                    Case "08"
                        ' 夜勤者に緊制をかけない設定
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                        CareServiceControlConfiguration.SetServiceCondition("05")
                    ' OfficeDivision "2" identifies this setting on reload and maps back to "10".
                    ' The unitage is replaced by inm_Rate, as in case "01".
                    Case "10"
                        ' 広域併設事業所対象
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetOfficedivision("2")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                        ' 単位数
                        careService.SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                        If Me.chk_Abbreviate.Checked Then
                            careService.SetUnitageType("06")
                        Else
                            careService.SetUnitageType("03")
                        End If
                    ' AreaDivision "2" identifies this setting on reload and maps back to "11".
                    Case "11"
                        ' 広域郡部対象
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetAreadivision("2")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                        ' 単位数
                        careService.SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                        If Me.chk_Abbreviate.Checked Then
                            careService.SetUnitageType("06")
                        Else
                            careService.SetUnitageType("03")
                        End If
                    ' The only case that touches the calc constraint: TerminalCareSystem "2" maps
                    ' back to "12".
                    Case "12"
                        ' ターミナルケアコード
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                        CareServiceCalcConstraint.SetTerminalCareSystem("2")
                    Case "13"
                        ' 特別地域
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("2")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                    ' Syoguksn "2" marks this setting (maps back to "14"). Cases "14" to "17" use
                    ' the unitage-type pair "09"/"08" instead of "06"/"03".
                    Case "14"
                        ' 単一建物小規模
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetSyoguksn("2")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                        ' 単位数
                        careService.SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                        If Me.chk_Abbreviate.Checked Then
                            careService.SetUnitageType("09")
                        Else
                            careService.SetUnitageType("08")
                        End If
                    ' Cases "15" and "16" also store a second, reduced unitage from inm_Rate2; the
                    ' other rate-using cases read only inm_Rate.
                    Case "15"
                        ' 単一建物大規模
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetSyoguksn("3")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                        ' 単位数（基本）
                        careService.SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                        ' 単位数（減算）
                        careService.SetUnitageSyoguksn(Convert.ToInt32(Me.inm_Rate2.Value))
                        If Me.chk_Abbreviate.Checked Then
                            careService.SetUnitageType("09")
                        Else
                            careService.SetUnitageType("08")
                        End If
                    Case "16"
                        ' 連携型小規模
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetSyoguksn("4")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                        ' 単位数（基本）
                        careService.SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                        ' 単位数（減算）
                        careService.SetUnitageSyoguksn(Convert.ToInt32(Me.inm_Rate2.Value))
                        If Me.chk_Abbreviate.Checked Then
                            careService.SetUnitageType("09")
                        Else
                            careService.SetUnitageType("08")
                        End If
                    ' Syoguksn "5" maps back to "17"; unlike "15" and "16", inm_Rate2 is not read
                    ' here.
                    Case "17"
                        ' 連携型大規模
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetSyoguksn("5")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                        ' 単位数
                        careService.SetUnitage(Convert.ToInt32(Me.inm_Rate.Value))
                        If Me.chk_Abbreviate.Checked Then
                            careService.SetUnitageType("09")
                        Else
                            careService.SetUnitageType("08")
                        End If
                    ' Any other code writes the same all-zero flags as having no selection. The
                    ' unitage from inm_Tani and the unitage type from the first checkbox test stay
                    ' in effect.
                    Case Else
                        ' 上記以外の区分が選択された場合の設定
                        CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                        CareServiceSearchConfiguration.SetAreadivision("0")
                        CareServiceSearchConfiguration.SetOfficedivision("0")
                        CareServiceControlConfiguration.SetEmergencyCalcType("0")
                        CareServiceControlConfiguration.SetOvernightType("0")
                        CareServiceControlConfiguration.SetConsultationType("0")
                End Select
            Else
                ' 区分コードを設定しない場合の設定
                CareServiceSearchConfiguration.SetSpecialAreaAdder("0")
                CareServiceSearchConfiguration.SetAreadivision("0")
                CareServiceSearchConfiguration.SetOfficedivision("0")
                CareServiceControlConfiguration.SetEmergencyCalcType("0")
                CareServiceControlConfiguration.SetOvernightType("0")
                CareServiceControlConfiguration.SetConsultationType("0")
            End If

            ' The caller receives the service with the configuration edits held in the objects
            ' obtained at the start.
            Return careService
        End Function

#End Region

#Region "「サービス情報操作クラス」からの引出し値をコントロールの値に設定する"

        ''' <summary>
        ''' 値を設定する(コンボボックスを対象とする)します。
        ''' </summary>
        ''' <param name="combo">値を設定するコンボボックス</param>
        ''' <param name="value">設定する値。</param>
        ''' <returns>該当するインデックス番号。該当する項目が無い場合
        ''' は－1を返します。</returns>
        ''' <remarks></remarks>
        Private Function GetSelectedComboIndex(ByVal combo As GrapeCity.Win.Editors.GcComboBox, _
                ByVal value As String) As Integer


            Dim index As Integer

            ' Linear scan comparing each item's SubItems(1) as a string; the first match wins, so
            ' duplicate codes resolve to the lowest index. For items coded "01", "04", "13" and
            ' value "13", the result is 2; an empty combo or a missing code gives -1.
            For index = 0 To combo.Items.Count - 1

                ' Every item must have a second sub-item, as the loaders in this file add, or the
                ' index access fails.
                If CStr(combo.Items(index).SubItems(1).Value) = value Then

                    Return index

                End If

            Next

            Return -1

        End Function

        ''' <summary>
        ''' 特別な設定コンボボックスのインデックスを割り出す
        ''' </summary>
        ''' <param name="combo"></param>
        ''' <param name="service"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetSelectedSpecialSettingsComboIndex( _
                ByVal combo As GrapeCity.Win.Editors.GcComboBox, _
                ByVal service As Business.Master.TO.CareService) _
                            As Integer

            ' エリア種別を判定するメンバ取得用クラス
            Dim CareServiceSearchConfiguration As Business.Master.TO.ServiceSearchConfiguration = service.GetSearchConfiguration()
            ' 緊制対象を判定するメンバ取得用クラス
            Dim CareServiceControlConfiguration As Business.Master.TO.ServiceControlConfiguration = service.GetControlConfiguration()
            ' 実績管理種類を判定するメンバ取得用クラス
            Dim CareServiceCalcConstraint As Business.Master.TO.CalcConstraint = service.GetCalcConstraint()

            ' Conditions are tested top to bottom and the first true one decides. For example, a
            ' service with SpecialAreaAdder "2" and OfficeDivision "2" maps to "01". If the chosen
            ' code is not in the combo, the branch returns -1 at once and no later condition is
            ' tried.
            If CareServiceSearchConfiguration.GetSpecialAreaAdder.Equals("2") Then
                ' 生活保護加算が適用の場合
                Dim index As Integer
                ' Each branch repeats the scan of GetSelectedComboIndex with a fixed code.
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "01" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceControlConfiguration.GetEmergencyCalcType.Equals("1") Then
                ' 緊制計算区分が「1:緊制(55単位)」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "04" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceControlConfiguration.GetEmergencyCalcType.Equals("2") Then
                ' 緊制計算区分が「2:緊制(15単位)」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "13" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceControlConfiguration.GetOvernightType.Equals("1") Then
                ' 夜間早朝区分が「1:緊制」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "05" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceControlConfiguration.GetOvernightType.Equals("3") Then
                ' 夜間早朝区分が「緊15」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "07" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceControlConfiguration.GetConsultationType.Equals("1") Then
                ' 相談・苦情対応員配置区分が「1:緊制」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "06" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceControlConfiguration.GetServiceCondition.Equals("05") Then
                ' 介護サービス条件が「05：夜勤者に緊制をかけない」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "08" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceSearchConfiguration.GetOfficedivision.Equals("2") Then
                ' 広域併設対象が「2:併設する」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "10" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceSearchConfiguration.GetAreaivision.Equals("2") Then
                ' 広域郡部対象が「2:適応する」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "11" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceCalcConstraint.GetTerminalCareSystem.Equals("2") Then
                ' ターミナルケア体制が「2:実施する」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "12" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceSearchConfiguration.GetSyoguksn.Equals("2") Then
                ' 小規模多機能：単一建物小規模の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "14" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceSearchConfiguration.GetSyoguksn.Equals("3") Then
                ' 小規模多機能：単一建物大規模の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "15" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceSearchConfiguration.GetSyoguksn.Equals("4") Then
                ' 小規模多機能：連携型(登録者２０人以下)」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "16" Then
                        Return index
                    End If
                Next
                Return -1

            ElseIf CareServiceSearchConfiguration.GetSyoguksn.Equals("5") Then
                ' 小規模多機能：連携型(登録者２０人以上）」の場合
                Dim index As Integer
                For index = 0 To combo.Items.Count - 1
                    If CStr(combo.Items(index).SubItems(1).Value) = "17" Then
                        Return index
                    End If
                Next
                Return -1

            Else
                ' No flag matched, for example a service saved with every flag at zero, so no
                ' special setting is selected.
                Return -1

            End If

        End Function

#End Region

#Region "コントロール初期化処理"

        ''' <summary>
        ''' コントロールの背景色を全て指定して色に設定します。
        ''' </summary>
        ''' <param name="color">設定する色。</param>
        ''' <remarks></remarks>
        Friend Sub SetAllControlBackColor(ByVal color As System.Drawing.Color) Implements IServiceRegister.SetAllControlBackColor

            ' Twelve text, number, date and combo inputs are recolored; checkboxes and radio
            ' buttons are not included.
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

        End Sub

        ''' <summary>
        ''' 条件コンボにデータを設定する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <remarks></remarks>
        Private Sub SetRemarksCondition(ByVal serviceKindCode As String)

            ' A new controller is created on each call; nothing is cached between loads.
            Dim masterController As _
                New Controller.Master.ServiceMasterDataController

            ' 条件データを取得
            Dim condition As System.Collections.IList = _
                masterController.GetRemarksConditions(serviceKindCode)

            ' コンボボックスのデータをクリア
            Me.icmb_Jyoken.Items.Clear()
            ' After clearing, the selection is reset, so AssembleCareService sees no selected
            ' condition and writes an empty remarks condition until the user picks one.
            Me.icmb_Jyoken.SelectedIndex = -1

            Dim row As Integer
            Dim code As Business.ControlMaster.TO.CodeName

            ' The typed loop variable casts each list element, so the list must hold only CodeName
            ' objects.
            For Each code In condition

                ' コンボボックス要素数追加処理と
                ' サブコンボボックス要素追加処理
                row = Me.icmb_Jyoken.Items.Add(code.GetName())

                ' The code goes into SubItems(1), where AssembleCareService and
                ' GetSelectedComboIndex read it; the name is only the display text.
                Me.icmb_Jyoken.Items(row).SubItems.Add(code.GetCode())


            Next

            ' The combo is disabled when the service kind has no conditions, so its selection
            ' stays empty.
            If Me.icmb_Jyoken.Items.Count > 0 Then
                Me.icmb_Jyoken.Enabled = True
            Else
                Me.icmb_Jyoken.Enabled = False
            End If

        End Sub

        ''' <summary>
        ''' 特別な設定区分コンボボックスにデータを設定する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <remarks></remarks>
        Private Sub SetSpecialSettingType(ByVal serviceKindCode As String)

            Dim masterController As _
                New Controller.Master.ServiceMasterDataController

            ' 特別な設定区分データを取得
            Dim specialSetting As System.Collections.IList = _
                masterController.GetSpecialSettings(serviceKindCode)

            ' 単位数コントロールの状態を戻す
            Me.SetRateControl(False, 0)

            ' コンボボックスのデータをクリア
            Me.icmb_Kubun.Items.Clear()
            Me.icmb_Kubun.SelectedIndex = -1

            Dim row As Integer
            Dim setting As Business.ControlMaster.TO.CodeName

            For Each setting In specialSetting

                ' コンボボックス要素数追加処理と
                ' サブコンボボックス要素追加処理
                row = Me.icmb_Kubun.Items.Add(setting.GetName())

                Me.icmb_Kubun.Items(row).SubItems.Add(setting.GetCode())

            Next

            ' Same rule as the condition combo: the combo is enabled only when the service kind
            ' has at least one special setting.
            If Me.icmb_Kubun.Items.Count > 0 Then
                Me.icmb_Kubun.Enabled = True
            Else
                Me.icmb_Kubun.Enabled = False
            End If

        End Sub

        ''' <summary>
        ''' 単位コンボにデータを設定する
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetCalcUnitData()

            ' The unit list does not depend on the service kind, so it is loaded once and later
            ' calls return early; the other two loaders take a kind code and rebuild every time.
            If Me.icmb_Tani.Items.Count > 0 Then Return

            Dim masterController As _
                New Controller.Master.ServiceMasterDataController
            Dim units As System.Collections.IList = masterController.GetCalcUnits()

            Me.icmb_Tani.Clear()
            Me.icmb_Tani.SelectedIndex = -1

            Dim unit As Business.ControlMaster.TO.CodeName
            Dim row As Integer

            For Each unit In units

                'コンボボックス要素数追加処理と
                'サブコンボボックス要素追加処理
                row = Me.icmb_Tani.Items.Add(unit.GetName())

                Me.icmb_Tani.Items(row).SubItems.Add(unit.GetCode())

            Next

        End Sub

        ''' <summary>
        ''' サービス種類マスタのデータを設定します。
        ''' </summary>
        ''' <remarks></remarks>
        Friend Sub SetServiceKindData() Implements IServiceRegister.SetServiceKindData

            ' Only community-type kinds are listed, matching the ServiceType that
            ' AssembleCareService writes.
            Dim dataController As New Controller.Master.ServiceMasterDataController

            '「サービス種類マスタ」データを取得します
            Dim serviceKindList As System.Collections.IList = _
                    dataController.GetServiceKinds( _
                    Business.Master.TO.ServiceType.Community)

            Me.icmb_Code.Items.Clear()
            Me.icmb_Code.SelectedIndex = -1

            Dim row As Integer
            Dim serviceKind1 As Business.Master.TO.ServiceKind

            ' DirectCast requires every element to be a ServiceKind; any other type throws
            ' InvalidCastException.
            For index As Integer = 0 To serviceKindList.Count - 1

                serviceKind1 = _
                        DirectCast(serviceKindList.Item(index), _
                        Business.Master.TO.ServiceKind)

                ' The display text joins code and name with a full-width colon, for example code A
                ' and name B give "A：B".
                row = Me.icmb_Code.Items.Add( _
                serviceKind1.GetServiceKindCode & "：" & _
                        serviceKind1.GetServiceKindName)
                ' Unlike the other combos, SubItems(1) here holds the ServiceKind object itself
                ' rather than a code string; GetSelectedServiceKind casts it back.
                Me.icmb_Code.Items(row).SubItems.Add(serviceKind1)

            Next

        End Sub

        ''' <summary>
        ''' Requires a selected item. With nothing selected, SelectedItem is Nothing and the member
        ''' access throws, so callers such as AssembleCareService must ensure a service kind is
        ''' chosen first.
        ''' </summary>
        Private Function GetSelectedServiceKind() As Business.Master.TO.ServiceKind

            Return DirectCast(Me.icmb_Code.SelectedItem.SubItems(1).Value, _
                        Business.Master.TO.ServiceKind)

        End Function

#End Region


    End Class

End Namespace
