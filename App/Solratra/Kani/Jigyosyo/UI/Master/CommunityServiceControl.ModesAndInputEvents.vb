' Switches a care-service registration control between its default, insert and update layouts, and
' reacts to keys and selections in its combo boxes. Most layout choices depend on
' ServiceMasterController.IsImported(False): without an imported master the fields are open for
' manual entry, and with one most inputs stay locked. ClearGrpTouroku is the shared reset, and
' both default and insert mode run it first. SetService fills every input from a CareService and
' applies the import lock last. The regist flag is cleared by ClearGrpTouroku and read back
' through CanRegist.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Controller.Master

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "デザイナメソッド"

    ''' <summary>
    ''' 特殊処遇（GcComboBox）の変更時処理（回数を0設定、エリア加算をチェック）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Kubun_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Kubun.SelectedIndexChanged
        ' An empty selection turns the linked-rate inputs off. This happens when the Delete key
        ' clears the combo or ClearGrpTouroku empties its items.
        If icmb_Kubun.SelectedItem Is Nothing Then

            SetRateControl(False, 0) '連動単位数の利用不可

        Else

            ' The treatment code comes from the second sub-item of the selected row. The second
            ' argument of SetRateControl picks the rate layout: 2 for codes 14 and 17, 1 for 15
            ' and 16, and 0 for the other codes in this case.
            Select Case CStr(icmb_Kubun.SelectedItem.SubItems(1).Value)
                Case "01", "10", "11", "14", "15", "16", "17"

                    lbl_ServiceNissu.Enabled = True
                    grp_TaisyoTaisyogai1.Enabled = True

                    ' Picking any of these codes zeroes inm_Tani and moves both the service-day
                    ' and the supply-limit radios to 対象外. This would overwrite values loaded by
                    ' SetService, which is why SetService detaches this handler while it selects.
                    inm_Tani.Value = 0
                    rdo_Taisyogai1.Checked = True
                    rdo_Taisyogai2.Checked = True

                    ' Example: code "15" fails the first test, matches the second and calls
                    ' SetRateControl(True, 1). Code "01" falls through to the last branch and gets
                    ' layout 0.
                    If CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("14") _
                        OrElse CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("17") Then
                        SetRateControl(True, 2) '連動単位数の利用可能(減算用)
                    ElseIf CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("15") _
                        OrElse CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("16") Then
                        SetRateControl(True, 1) '連動単位数の利用可能(加算用)
                    Else
                        SetRateControl(True, 0) '連動単位数の利用可能
                    End If

                ' Codes 08 and 09 only force the service-day radio to 対象外. The limit radio and
                ' inm_Tani keep their current values.
                Case "08", "09"

                    rdo_Taisyogai1.Checked = True
                    lbl_ServiceNissu.Enabled = True
                    grp_TaisyoTaisyogai1.Enabled = True
                    SetRateControl(False, 0) '連動単位数の利用不可

                ' Code 12 sets the service-day radio to 対象外 and then disables its group, so the
                ' user cannot switch it back.
                Case "12"

                    rdo_Taisyogai1.Checked = True
                    lbl_ServiceNissu.Enabled = False
                    grp_TaisyoTaisyogai1.Enabled = False
                    SetRateControl(False, 0) '連動単位数の利用不可

                ' Any other code re-enables the service-day label and group, undoing an earlier
                ' choice of code 12.
                Case Else

                    lbl_ServiceNissu.Enabled = True
                    grp_TaisyoTaisyogai1.Enabled = True
                    SetRateControl(False, 0) '連動単位数の利用不可

            End Select
        End If
    End Sub

    ''' <summary>
    ''' 種類コード（GcComboBox）にてdeleteのときの処理（選択の削除 → 新規モード）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Code_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Code.KeyDown
        ' Clearing the type code restarts insert mode. That runs ClearGrpTouroku, so every entry
        ' field is reset, not just this combo.
        If e.KeyCode = Keys.Delete Then
            icmb_Code.SelectedIndex = -1
            SetInsertMode()
        End If
    End Sub

    ''' <summary>
    ''' 算定単位（GcComboBox）にてdeleteのときの処理(選択の削除 → 回数を入力可能にする）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Tani_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Tani.KeyDown
        ' Once the calculation unit is cleared, the count input is enabled again whatever state it
        ' had before.
        If e.KeyCode = Keys.Delete Then
            icmb_Tani.SelectedIndex = -1
            inm_Kaisu.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 上限用件（GcComboBox）にてdeleteのときの処理（選択の削除）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Jyoken_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Jyoken.KeyDown
        If e.KeyCode = Keys.Delete Then
            icmb_Jyoken.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' 特殊処遇（GcComboBox）にてdeleteのときの処理（選択の削除）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Kubun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Kubun.KeyDown
        ' Clearing the treatment selection also switches the linked-rate inputs off, matching the
        ' empty-selection branch of the change handler.
        If e.KeyCode = Keys.Delete Then
            icmb_Kubun.SelectedIndex = -1
            SetRateControl(False, 0) '連動単位数の利用不可
        End If
    End Sub

    ''' <summary>
    ''' 回数（GcNumber）にマイナスを押下された場合の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub inm_Kaisu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Kaisu.KeyPress
        ' Only the '-' character is swallowed. Every other key passes through to the number
        ' control.
        Dim v_e As String = e.KeyChar.ToString()
        Select Case v_e
            Case "-"    '「-」（マイナス）
                e.Handled = True
        End Select
    End Sub

#End Region

#Region "デリゲートメソッド"

    ''' <summary>
    ''' 制御しているサービスの種類を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetServiceType() As ServiceType Implements IServiceRegister.GetServiceType
        ' Always reports the KAIGO service type, whatever state the control is in.
        Return ServiceType.KAIGO
    End Function

    ''' <summary>
    ''' 登録可能かどうか示すフラグを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist
        ' Returns the regist field as it stands. ClearGrpTouroku sets it to False, so just after
        ' any mode reset the control reports that it cannot register.
        Return regist
    End Function

    ''' <summary>
    ''' 初期モードにセットする
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode
        ' Clears the inputs first and then disables the whole registration group, so nothing is
        ' editable until insert or update mode is set.
        ClearGrpTouroku()

        grp_Touroku.Enabled = False

        SetAllControlBackColor(Color.White)
        ' The default mode gives the radio buttons a light green background; insert and update
        ' mode switch them back to white.
        SetRadioButtonBackgroundColor(Color.FromArgb(192, 255, 192))
    End Sub


    ''' <summary>
    ''' 新規登録モードにセットする
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetInsertMode() Implements IServiceRegister.SetInsertMode
        '入力項目の クリア
        ClearGrpTouroku()

        'サービスマスタのコントローラ生成
        Dim ctlMst As New ServiceMasterController()

        ' Each call creates a new controller and asks whether the master is imported. The result
        ' picks one of two full layouts, and both branches set the same set of controls so that no
        ' state carries over from the previous mode.
        If ctlMst.IsImported(False) = False Then

            'マスタ未取込の場合

            'グループの 使用可否設定
            grp_Touroku.Enabled = True
            ' The master button starts disabled in both branches. SetDispMasterButton turns it on
            ' only when the master is imported and a type code is selected.
            btn_DispMaster.Enabled = False
            grp_Hihokensya.Enabled = True
            grp_Santei.Enabled = True
            grp_Option.Enabled = True
            grp_KijunTeiinChokaKetsujo.Enabled = True

            '回数の 使用可否設定
            inm_Kaisu.Enabled = True

            '各入力項目の 名前ラベル設定
            lbl_ShuruiCode.Enabled = True
            lbl_KomokuCode.Enabled = True
            lbl_Ryakusyo.Enabled = True
            lbl_NengetsuKikan.Enabled = True
            lbl_Teiin.Enabled = True
            lbl_TokusyuKubun.Enabled = True

            '各入力項目の 使用可否設定
            ied_ServiceRyakusyo.Enabled = True          'サービス略称
            idt_KikanEnd.Enabled = True                 '期間終了年月日
            icmb_Code.Enabled = True                    '種類コード
            ied_Code.Enabled = True                     'コード
            idt_KikanStart.Enabled = True               '期間開始年月日
            ' SetEnabledAbbreviate checks the import state again on its own, so the abbreviation
            ' box stays off here in either case.
            SetEnabledAbbreviate(False)                 '略称は初期状態として不使用
            chk_Kyushochinyusyosya.Enabled = False        '老健・入所者は初期状態不使用
            icmb_Jyoken.Enabled = False                 '上限用件
            icmb_Kubun.Enabled = False                  '処遇区分
            lbl_Shikyugendogaku.Enabled = True         '支給限度額

            '各入力項目のデフォルト選択（対象と対象外の選択）
            grp_TaisyoTaisyogai2.Enabled = True
            ' Both target groups start on 対象, matching the radio defaults that ClearGrpTouroku
            ' sets.
            rdo_Taisyo2.Checked = True
            rdo_Taisyo1.Checked = True

            '背景色の設定
            SetAllControlBackColor(Color.White)
            SetRadioButtonBackgroundColor(Color.White)

            '初期フォーカス設定
            Me.ActiveControl = icmb_Code

        Else

            'マスタ取込の場合

            '使用可否設定をまとめてリセット
            grp_Touroku.Enabled = True
            ' In the imported layout only the type-code combo and the name labels stay enabled.
            ' inm_Tani is disabled here, while the manual-entry branch leaves it untouched.
            btn_DispMaster.Enabled = False
            grp_Hihokensya.Enabled = False
            grp_Santei.Enabled = False
            grp_Option.Enabled = False
            grp_KijunTeiinChokaKetsujo.Enabled = False
            inm_Kaisu.Enabled = False
            inm_Tani.Enabled = False
            lbl_ShuruiCode.Enabled = True
            lbl_KomokuCode.Enabled = True
            lbl_Ryakusyo.Enabled = True
            lbl_NengetsuKikan.Enabled = True
            lbl_Teiin.Enabled = True
            lbl_TokusyuKubun.Enabled = True
            ied_ServiceRyakusyo.Enabled = False
            idt_KikanEnd.Enabled = False
            icmb_Code.Enabled = True                    '種類コード
            ied_Code.Enabled = False
            idt_KikanStart.Enabled = False
            SetEnabledAbbreviate(False)                 '略称は初期状態として不使用
            chk_Kyushochinyusyosya.Enabled = False        '老健・入所者は初期状態不使用
            icmb_Jyoken.Enabled = False                 '上限用件
            icmb_Kubun.Enabled = False                  '処遇区分
            lbl_Shikyugendogaku.Enabled = False         '支給限度額

            grp_TaisyoTaisyogai2.Enabled = False
            rdo_Taisyo2.Checked = True
            rdo_Taisyo1.Checked = True

            '背景色の設定
            SetAllControlBackColor(Color.White)
            SetRadioButtonBackgroundColor(Color.White)

            '初期フォーカス設定
            Me.ActiveControl = icmb_Code
        End If

    End Sub

    ''' <summary>
    ''' 変更モードにセットする
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode
        ' Update mode locks the type code, item code and start date, and reopens the target,
        ' calculation and option groups. It neither clears the inputs nor checks the import state,
        ' so values loaded by SetService remain.
        grp_Touroku.Enabled = True
        btn_DispMaster.Enabled = False
        icmb_Code.Enabled = False
        ied_Code.Enabled = False
        idt_KikanStart.Enabled = False
        grp_Hihokensya.Enabled = True
        grp_Santei.Enabled = True
        grp_Option.Enabled = True

        ied_ServiceRyakusyo.Enabled = True

        SetAllControlBackColor(Color.White)
        SetRadioButtonBackgroundColor(Color.White)

    End Sub

    ''' <summary>
    ''' 登録グループのクリアをする
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overridable Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku

        ' Resets every input of the registration group. The condition and treatment combos lose
        ' their items, not just their selection, so they must be filled again before a value can
        ' be selected, as SetService does for icmb_Kubun.
        icmb_Code.SelectedIndex = -1
        ied_Code.Text = String.Empty
        ied_ServiceRyakusyo.Text = String.Empty
        inm_Tani.Value = 0
        chk_Abbreviate.Checked = False
        ' The period defaults are 14-digit numbers in the same numeric form that SetService
        ' produces with DateUtil.ToNumberDate.
        idt_KikanStart.Number = 20150401000000
        idt_KikanEnd.Number = 20871231000000
        chk_Shien1.Checked = False
        chk_Shien2.Checked = False
        chk_Kaigo1.Checked = False
        chk_Kaigo2.Checked = False
        chk_Kaigo3.Checked = False
        chk_Kaigo4.Checked = False
        chk_Kaigo5.Checked = False
        chk_Higaito.Checked = False
        chk_Kyushochinyusyosya.Checked = False
        icmb_Tani.SelectedIndex = -1
        inm_Kaisu.Value = 0
        ' The radios return to 対象 in both target groups and to 基準 for the special-condition group.
        rdo_Taisyo1.Checked = True
        rdo_Taisyo2.Checked = True
        rdo_Kijun.Checked = True
        icmb_Jyoken.Items.Clear()
        icmb_Kubun.Items.Clear()
        ' Registration is marked unavailable on every clear.
        regist = False
        ' Resetting also switches the linked-rate inputs off, so no rate layout survives a clear.
        SetRateControl(False, 0) '連動単位数の利用不可
    End Sub

    ''' <summary>
    ''' 画面へサービスを設定する
    ''' </summary>
    ''' <param name="service"></param>
    ''' <remarks></remarks>
    Friend Sub SetService(ByVal service As CareService) Implements IServiceRegister.SetService
        ' The interface entry always passes fromMaster as False, so the type-code combo is located
        ' by matching the service's kind code.
        SetService(service, False)
    End Sub

#End Region

#Region "Privateメソッド"

    ''' <summary>
    ''' 略称の使用可否設定を行う
    ''' </summary>
    ''' <param name="allow">略称を使用可能か否か</param>
    ''' <remarks></remarks>
    Private Sub SetEnabledAbbreviate(ByVal allow As Boolean)
        ' The checkbox and its reference label are toggled together.
        chk_Abbreviate.Enabled = allow
        lbl_Reference.Enabled = allow

        '使用不可の場合は略称チェックもクリアする
        If Not allow Then
            chk_Abbreviate.Checked = False
        End If

        ' An imported master overrides the argument. Even when allow is True, both controls end up
        ' disabled.
        Dim ctlMst As New ServiceMasterController
        If ctlMst.IsImported(False) Then
            chk_Abbreviate.Enabled = False
            lbl_Reference.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 算定グループのクリアをする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearGrpCalc()
        ' Resets the calculation unit and count and re-enables the count input, as the Delete key
        ' on icmb_Tani does.
        icmb_Tani.SelectedIndex = -1
        inm_Kaisu.Enabled = True
        inm_Kaisu.Value = 0
    End Sub

    ''' <summary>
    ''' マスタ用のパラメタを全てセットする
    ''' （マスタからコールされた際の動作）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetMasterMode()

        '使用不可は どんどん設定
        icmb_Code.Enabled = False
        ' Master mode locks the identifying fields and the target, calculation and option groups.
        ' It opens only the unit value and the two period dates.
        ied_Code.Enabled = False
        ied_ServiceRyakusyo.Enabled = False
        grp_Hihokensya.Enabled = False
        grp_Santei.Enabled = False
        grp_Option.Enabled = False

        '使用可能にする
        inm_Tani.Enabled = True
        idt_KikanStart.Enabled = True
        idt_KikanEnd.Enabled = True

        '略称の設定
        SetEnabledAbbreviate(False)

    End Sub

    ''' <summary>
    ''' サービス用のパラメタを全てセットする
    ''' （サービスからコールされた際の動作）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetServiceMode()

        Dim ctlMst As New ServiceMasterController

        ' The method does nothing when the master is imported. Only manual-entry setups get these
        ' settings.
        If Not ctlMst.IsImported(False) Then

            'マスタ未取込の場合

            grp_Hihokensya.Enabled = True
            grp_Santei.Enabled = True
            grp_Option.Enabled = True

            '各入力項目の 名前ラベル設定
            lbl_ShuruiCode.Enabled = True
            lbl_KomokuCode.Enabled = True
            lbl_Ryakusyo.Enabled = True
            lbl_NengetsuKikan.Enabled = True

            '各入力項目の 使用可否設定
            ied_ServiceRyakusyo.Enabled = True          'サービス略称
            idt_KikanEnd.Enabled = True                 '期間終了年月日

            rdo_Kijun.Checked = True
            ' The selected kind code decides the supply-limit settings. Kinds 32, 36 and 37 lock
            ' the limit group on 対象外. Kind 54 does the same but enables the 入所者 checkbox. Every
            ' other kind opens the limit group with 対象 selected in both target groups.
            Select Case GetSelectedServiceKind().GetServiceKindCode()
                Case "32", "37", "36"
                    chk_Kyushochinyusyosya.Enabled = False
                    lbl_Shikyugendogaku.Enabled = False
                    grp_TaisyoTaisyogai2.Enabled = False
                    rdo_Taisyogai2.Checked = True        '対象外
                Case "54"
                    chk_Kyushochinyusyosya.Enabled = True
                    lbl_Shikyugendogaku.Enabled = False
                    grp_TaisyoTaisyogai2.Enabled = False
                    rdo_Taisyogai2.Checked = True        '対象外
                Case Else
                    chk_Kyushochinyusyosya.Enabled = False
                    lbl_Shikyugendogaku.Enabled = True
                    grp_TaisyoTaisyogai2.Enabled = True
                    rdo_Taisyo2.Checked = True
                    rdo_Taisyo1.Checked = True
            End Select

            '期間開始年月日
            idt_KikanStart.Number = 20150401000000

        End If

    End Sub

    ''' <summary>
    ''' マスタ呼出ボタンを制御する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDispMasterButton()
        Dim ctlMst As New ServiceMasterController
        ' Both conditions are required. A selected type code without an imported master, or an
        ' imported master with nothing selected, leaves the button disabled.
        If ctlMst.IsImported(False) = True AndAlso icmb_Code.SelectedItem IsNot Nothing Then
            btn_DispMaster.Enabled = True
        Else
            btn_DispMaster.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' サービスマスタから呼び出された際に、マスタのサービスを選択状態にする
    ''' </summary>
    ''' <param name="service"></param>
    ''' <remarks></remarks>
    Private Sub SetService(ByVal service As CareService, ByVal fromMaster As Boolean)

        Dim index As Integer

        'サービスマスタから呼ばれた場合は種類コードの設定を行わない
        If Not fromMaster Then

            '種類コードの設定
            icmb_Code.SelectedIndex = -1
            ' A linear scan compares the ServiceKind in sub-item 1 of each row with the service's
            ' kind code. The first match wins, and with no match the combo stays at index -1.
            For index = 0 To icmb_Code.Items.Count - 1
                Dim itemServiceKind As ServiceKind = DirectCast(icmb_Code.Items(index).SubItems(1).Value, ServiceKind)
                If itemServiceKind.GetServiceKindCode.Equals(service.GetServiceKindCode) Then
                    icmb_Code.SelectedIndex = index
                    Exit For
                End If
            Next

            'マスタボタンの制御
            btn_DispMaster.Enabled = False

        End If

        'コードの設定
        ied_Code.Text = service.GetServiceItemCode

        'サービス略称の設定
        ied_ServiceRyakusyo.Text = service.GetServiceName

        'エリア加算の設定
        If service.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") _
            OrElse service.GetSearchConfiguration.GetOfficedivision.Equals("2") _
            OrElse service.GetSearchConfiguration.GetAreaivision.Equals("2") Then

            SetRateControl(True, 0) '連動単位数の利用可能
            inm_Rate.Value = CDec(service.GetUnitage)

        ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("2") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("5") Then
            '処遇改善加算（Ⅰ）、（Ⅳ）の場合
            SetRateControl(True, 2)                             '連動単位数の利用可能(減算用)
            inm_Rate.Value = CDec(service.GetUnitage)

        ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("3") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("4") Then
            '処遇改善加算（Ⅱ）、（Ⅲ）の場合
            SetRateControl(True, 1)                             '連動単位数の利用可能(加算用)
            inm_Rate.Value = CDec(service.GetUnitage)
            inm_Rate2.Value = CDec(service.GetUnitageSyoguksn)

        Else
            ' With no linked rate, the unitage goes into inm_Tani, and SetRateControl is not
            ' called on this path.
            inm_Tani.Value = CDec(service.GetUnitage)

        End If

        '単位種類の設定
        If service.GetUnitageType.Equals("06") _
            OrElse service.GetUnitageType.Equals("07") _
            OrElse service.GetUnitageType.Equals("09") Then

            chk_Abbreviate.Checked = True

        Else
            chk_Abbreviate.Checked = False

        End If

        If fromMaster Then
            SetEnabledAbbreviate(False)
        End If

        '期間開始・終了年月日の設定
        idt_KikanStart.Number = Solratra.Kani.Jigyosyo.Util.DateUtil.ToNumberDate(service.GetStartDate)
        idt_KikanEnd.Number = Solratra.Kani.Jigyosyo.Util.DateUtil.ToNumberDate(service.GetEndDate)

        ' Each care-level flag checks its box only when it equals "1". Any other value leaves the
        ' box unchecked.
        chk_Shien1.Checked = service.GetNeedOfSupport1.Equals("1")
        chk_Shien2.Checked = service.GetNeedOfSupport2.Equals("1")
        chk_Kaigo1.Checked = service.GetNeedOfCare1.Equals("1")
        chk_Kaigo2.Checked = service.GetNeedOfCare2.Equals("1")
        chk_Kaigo3.Checked = service.GetNeedOfCare3.Equals("1")
        chk_Kaigo4.Checked = service.GetNeedOfCare4.Equals("1")
        chk_Kaigo5.Checked = service.GetNeedOfCare5.Equals("1")
        chk_Higaito.Checked = service.GetNonSupport.Equals("1")

        ' 老健、入所者の設定
        If service.GetServiceKindCode.Equals("54") Then
            chk_Kyushochinyusyosya.Enabled = True
            chk_Kyushochinyusyosya.Checked = (service.GetOldMeasure.Equals("2") OrElse service.GetOldMeasure.Equals(""))
            rdo_KyushochiKihon.Checked = (service.GetOldMeasure.Equals("2"))
            rdo_KyushochiKagensan.Checked = (service.GetOldMeasure.Equals(""))
        Else
            chk_Kyushochinyusyosya.Enabled = False
            chk_Kyushochinyusyosya.Checked = False
        End If

        '算定単位
        icmb_Tani.SelectedIndex = GetSelectedComboIndex(icmb_Tani, service.GetCalcUnit)

        '回数上限
        inm_Kaisu.Value = CDec(service.GetLimitCount)

        '上限用件
        icmb_Jyoken.SelectedIndex = GetSelectedComboIndex(icmb_Jyoken, service.GetRemarksCondition)

        'サービス日数
        Dim control As ServiceControlConfiguration = service.GetControlConfiguration
        ' Service-day type "2" selects 対象 and "1" selects 対象外. Any other value sets both radios to
        ' False rather than picking a default.
        rdo_Taisyo1.Checked = control.GetServiceDayType.Equals("2")
        rdo_Taisyogai1.Checked = control.GetServiceDayType.Equals("1")

        '支給限度額
        rdo_Taisyo2.Checked = control.GetSupplyLimitType.Equals("1")
        rdo_Taisyogai2.Checked = control.GetSupplyLimitType.Equals("0")

        '特殊な条件
        Dim searchConfiguration As ServiceSearchConfiguration = service.GetSearchConfiguration
        ' Over/loss type "00", "10" or "20" selects 基準, 超過 or 欠如. Other values leave all three
        ' radios set to False.
        rdo_Kijun.Checked = (searchConfiguration.GetOverLossType.Equals("00"))
        rdo_Choka.Checked = (searchConfiguration.GetOverLossType.Equals("10"))
        rdo_Ketsujo.Checked = (searchConfiguration.GetOverLossType.Equals("20"))

        Dim dataController As New ServiceMasterDataController
        ' The treatment items are built for this service before the stored setting is looked up,
        ' because ClearGrpTouroku may have emptied the list.
        dataController.addItemForService(service, icmb_Kubun)
        ' The handler is detached while the stored setting is selected, so it does not reset
        ' inm_Tani to 0 or the service-day and limit radios filled above to 対象外.
        RemoveHandler icmb_Kubun.SelectedIndexChanged, AddressOf icmb_Kubun_SelectedIndexChanged
        icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(icmb_Kubun, service)
        AddHandler icmb_Kubun.SelectedIndexChanged, AddressOf icmb_Kubun_SelectedIndexChanged

        Dim ctlMst As New ServiceMasterController
        ' For a sample service both rate inputs are disabled, even if SetRateControl enabled them
        ' earlier in this method.
        If ctlMst.isUseSampleService(icmb_Kubun) = True Then
            inm_Rate.Enabled = False
            inm_Rate2.Enabled = False
        End If

        Me.ActiveControl = ied_ServiceRyakusyo

        '-----------------------------------------------------------------------
        'マスタ取込済のときの処理
        If ctlMst.IsImported(False) Then
            grp_Hihokensya.Enabled = False
            grp_Santei.Enabled = False
            grp_Option.Enabled = False
            ied_ServiceRyakusyo.Enabled = False
            chk_Abbreviate.Enabled = False
            lbl_Reference.Enabled = False
            inm_Tani.Enabled = True
            idt_KikanEnd.Enabled = True
        End If
        '-----------------------------------------------------------------------
    End Sub

#End Region

End Class
End Namespace
