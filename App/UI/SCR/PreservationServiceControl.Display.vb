' Loads, clears and restyles the entry fields of a care-service registration form, as part of a
' UserControl implementing IServiceRegister. SetService copies a CareService into the controls and
' picks the rate-control mode from its search-configuration flags. SetServiceMode enables or
' disables groups for the selected service kind. SetUpdateMode locks the key fields before
' editing, and ClearGrpTouroku returns every field to its defaults. Labels follow one style rule:
' Lime with bold marks a required entry, and FromArgb(192, 255, 255) with regular weight marks an
' optional or inactive one. SetUpdateMode reads the enabled state of icmb_Tani and grp_Hihokensya,
' so its styling depends on which of the other methods ran before it.
Imports Business.Master.TO

Imports Util.DateUtil

Imports System.Drawing
Imports System.Math

Namespace UI.SCR
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    '2010/06/03

    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode

        ' Switches the form to update mode: the entry group stays editable while the three fields
        ' above are locked, then labels are restyled from the current state of other controls.
        Me.grp_Touroku.Enabled = True

        ' Service kind code, service code and start date are fixed in update mode, so they cannot
        ' be changed while the other fields are edited.
        Me.icmb_Code.Enabled = False        'サービス種類コード
        Me.ied_Code.Enabled = False         'サービスコード
        Me.idt_KikanStart.Enabled = False   'サービス期間

        ' Label styling follows these two whitening calls, so the labels below end up with the
        ' colors set here rather than white.
        Me.SetAllControlBackColor(Color.White)

        'ラジオボタンのバックカラーを
        '白色に変更 (2010/04/12)
        Me.SetRadioButtonBackgroundColor(Color.White)

        '2010/05/21 挿入
        '2010/03/30
        Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
        ' Pale background with regular font is the optional style used throughout this form, while
        ' Lime with bold is the required style.
        Me.lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!)

        '2010/05/21 挿入
        '2010/03/30
        Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!)

        Me.lbl_Ryakusyo.BackColor = Color.Lime
        Me.lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

        '制度額単位
        Me.lbl_NengetsuKikan.BackColor = Color.Lime
        Me.lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

        ' The calc-unit label is styled from icmb_Tani's enabled state, so this result depends on
        ' what an earlier call such as SetServiceMode or SetService left in place.
        If Me.icmb_Tani.Enabled = True Then

            Me.lbl_SanteiTani.BackColor = Color.Lime
            Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Else

            '2010/05/21 挿入
            '2010/03/30
            Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!)
        End If

        '被保険者グループが非ENABLEの時は保険者には適用しない 2010/06/03
        Me.lbl_Taisyousya.Visible = True
        ' The label is made visible first because SetService hides it in reference mode. Its style
        ' then follows the enabled state of the insured-person group.
        If Me.grp_Hihokensya.Enabled = True Then


            Me.lbl_Taisyousya.BackColor = Color.Lime
            Me.lbl_Taisyousya.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

        Else

            Me.lbl_Taisyousya.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Taisyousya.Font = New Font("ＭＳ ゴシック", 9.75!)
        End If
    End Sub

    ''' <summary>
    ''' Resets every registration entry to its default: combos deselected at -1, numeric boxes set
    ''' to "0", check boxes cleared, and the end date set to GetMaxDominicalMonth().
    ''' </summary>
    Friend Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku

        'サービス種類コード
        Me.icmb_Code.SelectedIndex = -1
        'サービスコード
        Me.ied_Code.Text = String.Empty
        '外部サービスコード
        Me.icmb_GaibuCode.SelectedIndex = -1
        'サービス略称
        Me.ied_ServiceRyakusyo.Text = String.Empty
        '単位
        Me.inm_Tani.Text = "0"
        '略の有無
        Me.chk_Abbreviate.Checked = False
        '期間(From)
        Me.idt_KikanStart.DominicalDate = String.Empty
        ' The era selector is placed on index 1 after the start date is blanked.
        Me.idt_KikanStart.Gengou.SelectedIndex = 1
        '期間(To)
        Me.idt_KikanEnd.DominicalDate = GetMaxDominicalMonth()
        '要支援に適応するか1
        Me.chk_Shien1.Checked = False
        '要支援に適応するか2
        Me.chk_Shien2.Checked = False
        '制度額（単位）
        Me.icmb_Tani.SelectedIndex = -1
        '制度額（期間）
        Me.icmb_Kikan.SelectedIndex = -1
        '制度限度回数
        Me.inm_Kaisu.Text = "0"

        ' Each radio pair defaults to its first option, and the over/loss group defaults to the
        ' base option.
        Me.rdo_Taisyo1.Checked = True
        Me.rdo_Taisyo2.Checked = True
        Me.rdo_Kijun.Checked = True

        '条件
        Me.icmb_Jyoken.Clear()
        '区分
        Me.icmb_Kubun.Clear()

        '２０１０／０６／１７
        Me.icmb_ShisetuRukei.Clear()

        ' Clears the regist flag and turns off the rate inputs in MD mode, so no rate entry from a
        ' previous service remains active.
        regist = False
        SetRateControl(False, RateControlID.MD)

    End Sub

    '略の有無を使用できない状態にする
    Private Sub SetEnabledAbbreviate(ByVal allow As Boolean)
        ' Disabling the abbreviation check box also unchecks it, so a disabled box can never carry
        ' a stale True value.
        Me.chk_Abbreviate.Enabled = allow
        If allow = False Then
            Me.chk_Abbreviate.Checked = False
        End If
    End Sub

    '算定情報は単位・期間・限度回数は
    '被保険者情報が項目の場合、使用できない状態になる
    Private Sub ClearGrpCalc()

        '単位
        Me.icmb_Tani.SelectedIndex = -1
        '期間
        Me.icmb_Kikan.SelectedIndex = -1
        '制度限度回数
        Me.inm_Kaisu.Enabled = True
        ' Clears the calc unit and period selections and re-enables the limit count with a value
        ' of "0".
        Me.inm_Kaisu.Text = "0"
    End Sub

    ''' <summary>
    ''' Reconfigures the groups and required-field styling for the currently selected service kind.
    ''' Everything is first enabled, then the kind-code switch narrows it, then the
    ''' external-service, facility-type and unit/remarks rules are applied in turn.
    ''' </summary>
    Private Sub SetServiceMode()

        Me.grp_Hihokensya.Enabled = True
        Me.grp_Santei.Enabled = True
        Me.grp_Option.Enabled = True

        'サービス種類コード
        Me.lbl_ShuruiCode.Enabled = True
        'サービスコード
        Me.lbl_KomokuCode.Enabled = True
        'サービス略称
        Me.lbl_Ryakusyo.Enabled = True
        '制度額単位・期間
        Me.lbl_NengetsuKikan.Enabled = True
        'サービス略称
        Me.ied_ServiceRyakusyo.Enabled = True
        '期間(To)
        Me.idt_KikanEnd.Enabled = True

        Me.rdo_Kijun.Checked = True

        ' GetSelectedServiceKind supplies the code for this switch. Every branch writes both
        ' lbl_Taisyousya and lbl_SanteiTani, so their style always matches the selected kind.
        Select Case GetSelectedServiceKind().GetServiceKindCode()

            ' 2011/9/1 利用者別日数表の算定項目を被保険者情報として登録できるよう、サービス種類34を対象に追加
            Case "34"    '夜間対応型訪問介護
                '支給限度額対象区分
                Me.lbl_Shikyugendogaku.Enabled = False
                '対象・対象外(2)
                Me.grp_TaisyoTaisyogai2.Enabled = False
                ' With the second pair disabled, it is forced to the "not applicable" side so the
                ' saved value cannot be left on the applicable option.
                Me.rdo_Taisyogai2.Checked = True

                'ラベルの背景色変更
                Me.lbl_Taisyousya.BackColor = Color.Lime
                Me.lbl_Taisyousya.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                Me.lbl_SanteiTani.BackColor = Color.Lime
                Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

            Case "35"       '地域密着型介護老人福祉施設入所者生活介護
                '支給限度額対象区分
                Me.lbl_Shikyugendogaku.Enabled = True
                '対象・対象外(2)
                Me.grp_TaisyoTaisyogai2.Enabled = True
                Me.rdo_Taisyo2.Checked = True
                'ラベルの背景色変更
                Me.lbl_Taisyousya.BackColor = Color.Lime
                Me.lbl_Taisyousya.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                Me.lbl_SanteiTani.BackColor = Color.Lime
                Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

            ' For this kind, the insured, calc and option groups are all turned off. Both buttons
            ' of each radio pair are unchecked, so neither option is selected.
            Case "46"
                '被保険者情報
                Me.grp_Hihokensya.Enabled = False
                '算定項目
                Me.grp_Santei.Enabled = False
                '対象・対象外(1)
                Me.rdo_Taisyo1.Checked = False
                Me.rdo_Taisyogai1.Checked = False
                '対象・対象外(2)
                Me.rdo_Taisyo2.Checked = False
                Me.rdo_Taisyogai2.Checked = False
                '基準
                Me.rdo_Kijun.Checked = False
                '要支援対応
                Me.chk_Shien1.Checked = False
                Me.chk_Shien2.Checked = False
                '制度限度額
                Me.grp_Option.Enabled = False
                'ラベルの背景色変更
                Me.lbl_Taisyousya.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Taisyousya.Font = New Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!)

            Case Else
                '支給限度額対象区分
                Me.lbl_Shikyugendogaku.Enabled = True
                '対象・対象外(2)
                Me.grp_TaisyoTaisyogai2.Enabled = True
                Me.rdo_Taisyo2.Checked = True
                ' The default branch sets both radio pairs to their first option, which undoes any
                ' state left by the "34" or "46" branches.
                Me.rdo_Taisyo1.Checked = True
                'ラベルの背景色変更
                Me.lbl_Taisyousya.BackColor = Color.Lime
                Me.lbl_Taisyousya.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                Me.lbl_SanteiTani.BackColor = Color.Lime
                Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        End Select

        '外部サービスの場合のみ外部サービスコードを表示
        If CType(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), ServiceKind).GetSummaryPattern().Equals("2") Then
            ' The external-service group is enabled only when the selected kind's summary pattern
            ' is "2". Otherwise its selection is also cleared so no external code remains.
            Me.grp_GaibuService.Enabled = True
        Else
            Me.grp_GaibuService.Enabled = False
            Me.icmb_GaibuCode.SelectedIndex = -1
        End If

        '2010/03/30
        '単位欄の青白反転対応
        Select Case GetSelectedServiceKind().GetServiceKindCode()

            ' Only these three kind codes use the facility-type combo, and its label becomes
            ' required-styled. For every other kind the combo is disabled.
            Case "23", "26", "53"
                Me.icmb_ShisetuRukei.Enabled = True
                Me.lbl_ShisetuRukei.BackColor = Color.Lime
                Me.lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

            Case Else
                Me.icmb_ShisetuRukei.Enabled = False
                Me.lbl_ShisetuRukei.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!)
        End Select

        '2010/03/30
        '単位欄・摘要欄の青白反転対応
        '67−16が摘要欄で必須になる
        If GetSelectedServiceKind().GetServiceKindCode().Equals("67") = True Then

            '単位欄を青白反転
            Me.lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!)

            ' When the kind is "67", the unit label becomes optional and the remarks label's style
            ' depends on the Kubun selection. With no selection (-1), remarks is treated as
            ' required.
            If Me.icmb_Kubun.SelectedIndex >= 0 Then

                ' For example, a Kubun item whose sub-item is "64" leaves remarks optional, and
                ' any other selected item makes it required.
                If CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("64") = True Then

                    '摘要欄を青白反転
                    Me.lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!)
                Else
                    '摘要欄を必須にする
                    Me.lbl_Tekiyou.BackColor = Color.Lime
                    Me.lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                End If
            Else
                '摘要欄を必須にする
                Me.lbl_Tekiyou.BackColor = Color.Lime
                Me.lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            End If
        Else

            '単位欄を必須にする
            Me.lbl_Tanisu.BackColor = Color.Lime
            ' For every kind other than "67", unit is required and remarks is optional.
            Me.lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

            '摘要欄を青白反転
            Me.lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!)
        End If

    End Sub

    '2010/06/03
    'サービスをセットするメソッド
    '戻り値：なし
    '引数  ：service サービス情報
    '      ：strIsRef 参照モードか
    Friend Sub SetService(ByVal service As CareService, ByVal strIsRef As Boolean, ByVal isCopyFlag As Boolean) Implements IServiceRegister.SetService

        ' ダミーサービスではSubItems(Me.icmb_Code.SelectedIndex)がNothingになるため以下メソッドを抜ける
        If service Is Nothing Then Exit Sub

        'サービス種類コードを選択
        Me.icmb_Code.SelectedIndex = -1

        ' SetService fills the form from a CareService. A Nothing service exits before any control
        ' is touched. The kind combo is found by linear search on the kind code; with no match it
        ' stays at -1.
        For index = 0 To Me.icmb_Code.Items.Count - 1
            If CType(Me.icmb_Code.SubItems(index), ServiceKind).GetServiceKindCode().Equals(service.GetServiceKindCode()) = True Then

                Me.icmb_Code.SelectedIndex = index
                Exit For
            End If
        Next

        'サービスコード
        Me.ied_Code.Text = service.GetServiceItemCode()
        'サービス略称
        Me.ied_ServiceRyakusyo.Text = service.GetServiceName()

        '2010/07/21
        '画面区分で(65)特定施設入所者という介護サービス内容で
        '対象にする被保険者情報が単位の場合に赤色反転で設定されていたサービス種類コード20
        '(養護老人ホームの宿泊)については要支援はわり対応だけど
        '認知症対応型共同生活介護は赤色反転にしないように設定されていたサービスを追加

        If service.GetSearchConfiguration().GetSpecialAreaAdder().Equals("2") OrElse _
           service.GetSearchConfiguration().GetOfficedivision().Equals("2") OrElse _
           service.GetSearchConfiguration().GetAreaivision().Equals("2") Then

            ' Branches are tested top to bottom and only the first match applies. For example, a
            ' service with SpecialAreaAdder "2" and Syoguksn "2" takes this branch and never
            ' reaches the Shogu branches below.
            If Me.GetSelectedServiceKind().GetServiceKindCode().Equals("67") = False Then

                SetRateControl(True, RateControlID.MD)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Target
                ' In Target format, the rate box shows the absolute unitage, so a unitage of -15
                ' displays as 15.
                Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
            Else

                '2010/03/30
                '単位欄・摘要欄の青白反転対応

                '摘要欄を必須にする
                Me.lbl_Tekiyou.BackColor = Color.Lime
                Me.lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            End If

        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("2") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("5") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("6") OrElse _
               service.GetSearchConfiguration().GetTokuteiSyoguksn().Equals("2") OrElse _
               service.GetSearchConfiguration().GetTokuteiSyoguksn().Equals("3") OrElse _
               service.GetSearchConfiguration().GetBaseupSienKsn().Equals("2") Then

            SetRateControl(True, RateControlID.Shogu)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Decimal
            ' In Decimal format, the absolute unitage is divided by 10, so a unitage of -25
            ' becomes 25 and is shown as 2.5.
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()

        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("7") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("8") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("9") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("A") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("B") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("C") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("D") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("E") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("F") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("G") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("H") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("J") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("K") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("L") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("M") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("N") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("P") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("R") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("S") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("T") Then

            SetRateControl(True, RateControlID.Shogu)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Decimal
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()

        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("3") OrElse _
               service.GetSearchConfiguration().GetSyoguksn().Equals("4") Then

            ' Syoguksn "3" or "4" uses the Syogu mode, which also fills the second rate box with
            ' GetUnitageSyoguksn().
            SetRateControl(True, RateControlID.Syogu)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Decimal
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
            Me.inm_Rate2.Text = service.GetUnitageSyoguksn().ToString()

        ElseIf service.GetSearchConfiguration().GetSybsgsn().Equals("2") OrElse _
               service.GetSearchConfiguration().GetSmbldgsn().Equals("2") Then

            SetRateControl(True, RateControlID.Sybsgsn)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Target
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
        ElseIf service.GetSearchConfiguration().GetKaigoKansenTokurei().Equals("2") Then

            SetRateControl(True, RateControlID.MD)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Decimal
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()

        ElseIf service.GetSearchConfiguration().GetSeikatuRiha().Equals("2") Then

            SetRateControl(True, RateControlID.Sybsgsn)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Target
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()

        ElseIf service.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei().Equals("2") Then

            SetRateControl(True, RateControlID.Sybsgsn)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Target
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
        Else

            ' When no rate flag matches, the raw unitage goes into the unit box and the rate
            ' controls are left as they were.
            Me.inm_Tani.Text = service.GetUnitage()

        End If

        '6:「将来1」(72x..、74x..)
        '7:「将来2」(モーニングケア)
        '9:「喀痰吸引（医療的ケア）」
        If service.GetUnitageType().Equals("06") = True OrElse _
           service.GetUnitageType().Equals("07") = True OrElse _
           service.GetUnitageType().Equals("09") = True Then

            ' Unitage types "06", "07" and "09" mark the service as abbreviated, and every other
            ' type clears the box.
            Me.chk_Abbreviate.Checked = True
        Else
            Me.chk_Abbreviate.Checked = False
        End If

        '期間(From)
        Me.idt_KikanStart.DominicalDate = ToNumberDate(service.GetStartDate()).ToString.Substring(0, 6)
        '期間(To)
        Me.idt_KikanEnd.DominicalDate = ToNumberDate(service.GetEndDate()).ToString.Substring(0, 6)
        '要支援に適応するか1
        Me.chk_Shien1.Checked = service.GetNeedOfSupport1.Equals("1")
        '要支援に適応するか2
        Me.chk_Shien2.Checked = service.GetNeedOfSupport2.Equals("1")
        '制度額（単位）
        Me.icmb_Tani.SelectedIndex = GetSelectedComboIndex(Me.icmb_Tani, service.GetCalcUnit())
        '制度額（期間）
        Me.icmb_Kikan.SelectedIndex = GetSelectedComboIndex(Me.icmb_Kikan, service.GetCalcPriod())
        '制度限度回数
        Me.inm_Kaisu.Text = service.GetLimitCount()
        '条件
        Me.icmb_Jyoken.SelectedIndex = GetSelectedComboIndex(Me.icmb_Jyoken, service.GetRemarksCondition())

        ' The dates above keep the first six characters of ToNumberDate's result. The combo
        ' selections are located through GetSelectedComboIndex using the service's stored codes.
        Dim ctrlConf As ServiceControlConfiguration = service.GetControlConfiguration
        Dim searchConf As ServiceSearchConfiguration = service.GetSearchConfiguration()

        '対象1
        Me.rdo_Taisyo1.Checked = ctrlConf.GetServiceDayType.Equals("2")
        ' Both buttons are derived from one code, so any value other than "2" or "1" leaves the
        ' pair with nothing checked.
        Me.rdo_Taisyogai1.Checked = ctrlConf.GetServiceDayType.Equals("1")
        '対象2
        '算定項目〜区分支給限度基準額の適用(サービス毎)〜対象・対象外／無制限：2/0　対象/対象外：X/1
        Me.rdo_Taisyo2.Checked = ctrlConf.GetSupplyLimitType.Equals("1")
        ' The supply-limit code "1" selects applicable and "0" selects not applicable. Any other
        ' code leaves both unchecked.
        Me.rdo_Taisyogai2.Checked = ctrlConf.GetSupplyLimitType.Equals("0")
        '基準, 朝夜
        Me.rdo_Kijun.Checked = searchConf.GetOverLossType.Equals("00")
        ' Over/loss codes "00", "10" and "20" select base, over and loss. Any other code leaves
        ' all three unchecked.
        rdo_Choka.Checked = searchConf.GetOverLossType.Equals("10")
        rdo_Ketsujo.Checked = searchConf.GetOverLossType.Equals("20")

        ' The controller fills the Kubun combo's items for this service before the matching index
        ' is looked up.
        Dim svcMasterCon As New Controller.Master.ServiceMasterDataController()

        svcMasterCon.addItemForService(service, Me.icmb_Kubun)

        ' The handler is detached while the index is set in code, so
        ' icmb_Kubun_SelectedIndexChanged does not run during loading. It is reattached right
        ' after.
        RemoveHandler Me.icmb_Kubun.SelectedIndexChanged, AddressOf icmb_Kubun_SelectedIndexChanged
        Me.icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(Me.icmb_Kubun, service)
        AddHandler Me.icmb_Kubun.SelectedIndexChanged, AddressOf icmb_Kubun_SelectedIndexChanged

        If searchConf.GetSpecialAreaAdder().Equals("2") OrElse _
               searchConf.GetOfficedivision().Equals("2") OrElse _
               searchConf.GetScaledivision().Equals("2") OrElse _
               searchConf.GetAreaivision().Equals("2") OrElse _
               searchConf.GetSyoguksn().Equals("2") OrElse _
               searchConf.GetSyoguksn().Equals("3") OrElse _
               searchConf.GetSyoguksn().Equals("4") OrElse _
               searchConf.GetSyoguksn().Equals("5") OrElse _
               searchConf.GetSyoguksn().Equals("6") OrElse _
               searchConf.GetSyoguksn().Equals("7") OrElse _
               searchConf.GetSyoguksn().Equals("8") OrElse _
               searchConf.GetSyoguksn().Equals("9") OrElse _
               searchConf.GetSyoguksn().Equals("A") OrElse _
               searchConf.GetSyoguksn().Equals("B") OrElse _
               searchConf.GetSyoguksn().Equals("C") OrElse _
               searchConf.GetSyoguksn().Equals("D") OrElse _
               searchConf.GetSyoguksn().Equals("E") OrElse _
               searchConf.GetSyoguksn().Equals("F") OrElse _
               searchConf.GetSyoguksn().Equals("G") OrElse _
               searchConf.GetSyoguksn().Equals("H") OrElse _
               searchConf.GetSyoguksn().Equals("J") OrElse _
               searchConf.GetSyoguksn().Equals("K") OrElse _
               searchConf.GetSyoguksn().Equals("L") OrElse _
               searchConf.GetSyoguksn().Equals("M") OrElse _
               searchConf.GetSyoguksn().Equals("N") OrElse _
               searchConf.GetSyoguksn().Equals("P") OrElse _
               searchConf.GetSyoguksn().Equals("R") OrElse _
               searchConf.GetSyoguksn().Equals("S") OrElse _
               searchConf.GetSyoguksn().Equals("T") OrElse _
               searchConf.GetSybsgsn().Equals("2") OrElse _
               searchConf.GetSmbldgsn().Equals("2") OrElse _
               searchConf.GetTokuteiSyoguksn().Equals("2") OrElse _
               searchConf.GetTokuteiSyoguksn().Equals("3") OrElse _
               searchConf.GetKaigoKansenTokurei().Equals("2") OrElse _
               searchConf.GetSeikatuRiha().Equals("2") OrElse _
               searchConf.GetBaseupSienKsn().Equals("2") OrElse _
               searchConf.GetKaigoGyomuKeikakuMisakutei().Equals("2") Then
            ' Kubun is locked whenever any rate-type flag is set. This list also includes
            ' GetScaledivision, which the branch chain above does not test.
            Me.icmb_Kubun.Enabled = False
        ElseIf Me.icmb_Kubun.Items.Count > 0 Then
            ' Without rate flags, Kubun is editable only if the controller put at least one item
            ' into it.
            Me.icmb_Kubun.Enabled = True
        Else
            Me.icmb_Kubun.Enabled = False
        End If

        Dim ctrl As New Controller.Master.ServiceMasterController

        ' When the controller reports sample-service use for the Kubun selection, both rate inputs
        ' are disabled.
        If ctrl.isUseSampleService(Me.icmb_Kubun) = True Then

            Me.inm_Rate.Enabled = False
            Me.inm_Rate2.Enabled = False

            ' The start date's first six characters are compared as a string against a fixed
            ' year-month. At or after it, with Syoguksn "2" and unitage type "01", the rate labels
            ' and the first rate box are hidden entirely.
            If service.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 AndAlso _
               searchConf.GetSyoguksn().Equals("2") AndAlso _
               service.GetUnitageType().Equals("01") Then

                '1単位を選択時は率を使用できない状態にする
                Me.lbl_Rate.Visible = False
                Me.lbl_Rate2.Visible = False

                Me.inm_Rate.Enabled = False
                Me.inm_Rate.Visible = False
            End If

        End If


        ' Both combos are cleared first, so a selection from an earlier service never survives
        ' when nothing matches below.
        Me.icmb_GaibuCode.SelectedIndex = -1
        Me.icmb_ShisetuRukei.SelectedIndex = -1
        '2010/06/17
        For i = 0 To Me.icmb_ShisetuRukei.Items.Count - 1
            ' The loop does not stop at a match, so if several facility entries equal the
            ' service's facility type, the last one is selected.
            If service.GetSearchConfiguration().GetFacilityType().Equals(Me.icmb_ShisetuRukei.SubItems(i)) Then
                Me.icmb_ShisetuRukei.SelectedIndex = i
            End If
        Next

        ' This search starts at index 1, so the entry at index 0 is never matched to the external
        ' service kind code.
        For index = 1 To Me.icmb_GaibuCode.Items.Count - 1

            If CType(Me.icmb_GaibuCode.SubItems(index), ServiceKind).GetServiceKindCode.Equals(ctrlConf.GetExternalServiceKindCode()) Then
                Me.icmb_GaibuCode.SelectedIndex = index
            End If
        Next

        ' In copy mode, focus goes to the kind code combo. Otherwise it goes to the service name
        ' field.
        If isCopyFlag = True Then

            Me.ActiveControl = Me.icmb_Code

        Else

            Me.ActiveControl = Me.ied_ServiceRyakusyo
        End If

        '参照モードの時は項目を非活性によりラベルの色を戻す
        If strIsRef Then

            ' Reference mode disables the whole entry group and resets every required-style label
            ' to the optional style, so nothing looks required while editing is off.
            Me.grp_Touroku.Enabled = False

            Me.lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_ShisetuRukei.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!)
            ' Hidden here, and made visible again by SetUpdateMode.
            Me.lbl_Taisyousya.Visible = False
        End If

        ' Runs last so Kubun's background is white regardless of the enable and disable decisions
        ' above.
        SetComboBoxBackColor(Color.White, icmb_Kubun)

    End Sub

End Class
End Namespace
