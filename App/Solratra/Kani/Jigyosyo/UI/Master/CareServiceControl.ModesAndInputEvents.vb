' Drives the care-service entry form: it reacts to selections in the kind, unit and category
' combos and switches the form between default, insert and update modes. It also loads a stored
' CareService into the controls. Choosing a kind is the central step, because its handler calls
' SetServiceMode, resets unit and count and rebuilds the status and special-setting lists. The
' unit and category handlers then adjust the count and rate fields within that setup. SetService
' depends on this order: it selects the kind first so the handler prepares the form, and then
' overwrites the defaults with stored values. The regist flag and the combo selections are the
' state that these methods share.
Imports Solratra.Kani.Jigyosyo.UI
Imports Solratra.Kani.Jigyosyo.Business
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.UI.Common

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "コントロール"
#End Region

#Region "フィールド"
#End Region

#Region "イベント"
    ''' <summary>
    ''' 選択された項目の種類によって控除を表示します
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged
        ' A cleared selection ends the handler at once, so Delete, ClearGrpTouroku and the -1
        ' reset in SetService leave the dependent controls as they are.
        If icmb_Code.SelectedItem Is Nothing Then
            Exit Sub
        End If

        ' Order matters: SetServiceMode enables the groups for the kind, ClearGrpCalc drops any
        ' earlier unit and count, and then the status and special-setting lists are rebuilt from
        ' the kind code. Only BusinessException is caught and shown in a dialog; other exceptions
        ' pass on to the caller.
        Try
            Dim serviceKind As ServiceKind = GetSelectedServiceKind()

            '画面のモードの設定
            SetServiceMode()

            '略称の設定
            SetEnabledAbbreviate(serviceKind.CanAbbreviation)

            '控除の設定
            chk_Kyushochinyusyosya.Checked = False

            'グループの初期化
            ClearGrpCalc()

            '状況区分の設定
            SetRemarksCondition(serviceKind.GetServiceKindCode)

            '特殊設定の設定
            SetSpecialSettingType(serviceKind.GetServiceKindCode)

            '施設入所系移動候補先の設定
            SetShisetuRukeiType()

            '外部事業所の場合のみ行う処理
            If serviceKind.CanUseExternalService Then
                ' External-kind data is loaded only for kinds that allow external services.
                ' Otherwise the external combo keeps the state SetServiceMode gave it, which is
                ' cleared when the summary pattern is not "2".
                SetExternalServiceKindData(serviceKind.GetServiceKindCode)
            End If

            'レート（参考情報）の設定
            findSampleService()


        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' 「Kaisu」テキストボックスのKeyPressイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub inm_Kaisu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles inm_Kaisu.KeyPress
        ' A typed '-' is swallowed by setting Handled, so the count cannot be entered with a minus
        ' sign from the keyboard. Every other key is left to the control.
        Dim my_key As String = e.KeyChar.ToString()

        Select Case my_key
            Case "-"    '-が入力された場合は無視
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 「Tani」コンボボックスのSelectedIndexChangedイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub icmb_Tani_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Tani.SelectedIndexChanged
        ' With no unit selected, the count becomes editable and keeps its value. ClearGrpCalc and
        ' the Delete key on this combo produce the same state.
        If icmb_Tani.SelectedItem Is Nothing = True Then    '入力内容の保障
            '回数を編集可能にする
            inm_Kaisu.Enabled = True
            Exit Sub
        End If
        ' Decision table: unit "03" with kind "17" or "33" gives an editable count of 0, and unit
        ' "03" with any other kind gives a locked count of 1. Unit "03" with no kind selected
        ' changes nothing. Example: unit "03" and kind "51" give Value 1 and Enabled False.
        If CStr(icmb_Tani.SelectedItem.SubItems(1).Value).Equals("03") Then '単位コードが03の場合
            If icmb_Code.SelectedItem Is Nothing = False Then
                ' The kind is read straight from the combo's second sub-item, which is guarded by
                ' the Nothing check just above.
                Dim serviceKind As ServiceKind = CType(icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind)
                '種類が17または33の場合、回数は入力可能かつ初期値0
                If serviceKind.GetServiceKindCode.Equals("17") OrElse serviceKind.GetServiceKindCode.Equals("33") Then
                    inm_Kaisu.Value = 0
                    inm_Kaisu.Enabled = True
                Else
                    '上記以外は編集不可かつ初期値1とする
                    inm_Kaisu.Value = 1
                    inm_Kaisu.Enabled = False
                End If
            End If
        Else    '単位コードが"03"以外の場合
            ' Any other unit resets the count to 0, even if a count was already typed, so the unit
            ' has to be chosen before the count.
            inm_Kaisu.Value = 0
            inm_Kaisu.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 区分を選択した場合のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Kubun_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Kubun.SelectedIndexChanged
        ' When the category is cleared, only the rate input is turned off. The service-day label
        ' and the target group keep their current enablement.
        If icmb_Kubun.SelectedItem Is Nothing Then
            '単位の設定
            SetRateControl(False, 0)
            Exit Sub
        End If
        Dim serviceKind As ServiceKind

        '画面制御
        Select Case CStr(icmb_Kubun.SelectedItem.SubItems(1).Value)
            ' These codes all turn rate input on, reset the unit to 0 and set both target radio
            ' pairs to exclusion. The second argument of SetRateControl is 2 for "14" and "17", 1
            ' for "15" and "16", and 0 for the rest.
            Case "01", "10", "11", "14", "15", "16", "17"
                '区分が「01(加算対象)」、「10（初期加算(I)）)」「11（初期加算(I以外)）)」「14（若年性認知症利用対象者受入加算）」
                '「15（看護体制強化加算（I））」「16（看護体制強化加算（II））」「17(看護・介護職員待遇改善加算（I）)」の場合

                'サービス日数を必須とする
                Me.lbl_ServiceNissu.Enabled = True
                '対象・対象外、を表示する
                Me.grp_TaisyoTaisyogai.Enabled = True

                ' 単位を0に設定
                Me.inm_Tani.Value = 0

                '対象・対象外（訪問回数基準）の初期状態　対象外
                Me.rdo_Taisyogai1.Checked = True
                '対象・対象外（超過分基準）の初期状態 対象外
                Me.rdo_Taisyogai2.Checked = True

                If CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("14") Or CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("17") Then
                    '区分で14（若年性認知症利用対象者受入加算）および17(看護・介護職員待遇改善加算（I）)を選択時
                    Call SetRateControl(True, 2)
                ElseIf CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("15") Or CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("16") Then
                    ' Example: code "16" fails the "14"/"17" test and matches here, which gives
                    ' SetRateControl(True, 1).
                    Call SetRateControl(True, 1)
                Else
                    Call SetRateControl(True, 0)
                End If

            ' "04" and "13" behave the same: both radio pairs go to exclusion, rate input is off
            ' and the unit value is left untouched.
            Case "04"
                Me.lbl_ServiceNissu.Enabled = True
                Me.grp_TaisyoTaisyogai.Enabled = True

                Me.rdo_Taisyogai1.Checked = True    '対象外
                Me.rdo_Taisyogai2.Checked = True    '対象外
                Call SetRateControl(False, 0)
            Case "13"
                Me.lbl_ServiceNissu.Enabled = True
                Me.grp_TaisyoTaisyogai.Enabled = True

                Me.rdo_Taisyogai1.Checked = True
                Me.rdo_Taisyogai2.Checked = True

                Call SetRateControl(False, 0)
            ' For "08" and "09" only the first radio pair is reset, and the second pair keeps its
            ' current choice.
            Case "08", "09"
                Me.lbl_ServiceNissu.Enabled = True
                Me.grp_TaisyoTaisyogai.Enabled = True

                Me.rdo_Taisyogai1.Checked = True

                Call SetRateControl(False, 0)
            ' For "12" the radio is set before the group is disabled, so the disabled group still
            ' shows exclusion for the first pair.
            Case "12"
                Me.rdo_Taisyogai1.Checked = True

                Call SetRateControl(False, 0)
                '区分が12（日常生活自立支援)の場合
                'サービス日数と対象・対象外を非表示とする
                Me.lbl_ServiceNissu.Enabled = False
                Me.grp_TaisyoTaisyogai.Enabled = False
            ' Unlisted codes re-enable the label and the group and turn rate input off, but they
            ' touch no radio button.
            Case Else
                'それ以外の場合
                'サービス日数と対象・対象外を表示とする
                Me.lbl_ServiceNissu.Enabled = True
                Me.grp_TaisyoTaisyogai.Enabled = True

                Call SetRateControl(False, 0)
        End Select

        ' This check runs after the Select, so kind "17" always wins. For example, category "14"
        ' under kind "17" first calls SetRateControl(True, 2) and then SetRateControl(False, 0),
        ' which leaves rate input off.
        serviceKind = GetSelectedServiceKind()

        '種類が17の場合、レートは初期値0とする
        If serviceKind.GetServiceKindCode.Equals("17") Then
            Call SetRateControl(False, 0)
        End If

    End Sub

    ''' <summary>
    ''' 「項目コード」コンボボックスのKeyDownイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub icmb_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_Code.KeyDown
        ' Delete on the kind combo discards the whole entry, not only this combo. SetInsertMode
        ' clears every field through ClearGrpTouroku and restores the insert-mode enablement.
        If e.KeyCode = Keys.Delete Then
            icmb_Code.SelectedIndex = -1
            SetInsertMode()
        End If
    End Sub

    ''' <summary>
    ''' 「単位」コンボボックスのKeyDownイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub icmb_Tani_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_Tani.KeyDown
        ' This produces the same state as the unit handler's Nothing branch, and it also forces
        ' the count to 0.
        If e.KeyCode = Keys.Delete Then
            icmb_Tani.SelectedIndex = -1
            inm_Kaisu.Enabled = True
            inm_Kaisu.Value = 0 '回数を0にする
        End If
    End Sub

    ''' <summary>
    ''' 「状況区分」コンボボックスのKeyDownイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub icmb_Jyoken_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_Jyoken.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Only the status selection is cleared here, and the list items stay in place.
            icmb_Jyoken.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' 「区分」コンボボックスのKeyDownイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub icmb_Kubun_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_Kubun.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' This mirrors the category handler's Nothing branch. It also re-enables the label and
            ' the group in case category "12" had disabled them.
            icmb_Kubun.SelectedIndex = -1
            SetRateControl(False, 0)
            lbl_ServiceNissu.Enabled = True
            grp_TaisyoTaisyogai.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 「外部事業所に限る項目コード」コンボボックスのKeyDownイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub icmb_GaibuCode_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_GaibuCode.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Only the external-kind selection is cleared, and nothing else on the form depends on
            ' this handler.
            icmb_GaibuCode.SelectedIndex = -1
        End If
    End Sub
#End Region

#Region "メソッド"
    ''' <summary>
    ''' サービスの登録・参照を可能にする、種類を取得する
    ''' </summary>
    ''' <returns>サービス区分</returns>
    ''' <remarks></remarks>
    Friend Function GetServiceType() As ServiceType Implements IServiceRegister.GetServiceType
        ' The value is constant, so callers working through IServiceRegister can tell this control
        ' apart as the care-service register.
        Return ServiceType.CARE_SERVICE
    End Function

    ''' <summary>
    ''' 登録可能な状態か判定する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist
        ' ClearGrpTouroku resets regist to False, so after any clear the control reports that it
        ' cannot register until the flag is set True again.
        Return regist
    End Function

    ''' <summary>
    ''' 初期状態にする
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode
        'サービス登録の内容をクリア
        ClearGrpTouroku()
        '「サービス登録」に属するコントロールの使用を不可にする
        Me.grp_Touroku.Enabled = False
        'すべてのコントロールの背景色を白にする
        SetAllControlBackColor(Color.White)
        'すべてのラジオボタンの背景色を薄緑にする
        SetRadioButtonBackgroundColor(Color.FromArgb(192, 255, 192))
    End Sub

    ''' <summary>
    ''' 新規作成状態にする
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetInsertMode() Implements IServiceRegister.SetInsertMode
        'サービス登録の内容をクリア
        ClearGrpTouroku()
        '「サービス登録」に属するコントロールの使用を可能にする
        Me.grp_Touroku.Enabled = True
        ' Insert mode enables the entry groups and the basic fields. The deduction checkbox, the
        ' status, category and facility combos and the external group start disabled, and the kind
        ' handler later enables what the chosen kind allows.
        Me.grp_Hihokensya.Enabled = True
        Me.grp_Santei.Enabled = True
        Me.grp_Option.Enabled = True
        Me.grp_KijunTeiinChokaKetsujo.Enabled = True
        Me.inm_Kaisu.Enabled = True
        Me.grp_GaibuService.Enabled = False
        Me.lbl_ShuruiCode.Enabled = True
        Me.lbl_KomokuCode.Enabled = True
        Me.lbl_Ryakusyo.Enabled = True
        Me.lbl_NengetsuKikan.Enabled = True
        Me.lbl_Teiin.Enabled = True
        Me.lbl_TokusyuKubun.Enabled = True
        Me.ied_ServiceRyakusyo.Enabled = True
        Me.idt_KikanEnd.Enabled = True
        Me.icmb_Code.Enabled = True
        Me.ied_Code.Enabled = True
        Me.idt_KikanStart.Enabled = True
        '略称の作成機能を使用不可にする
        SetEnabledAbbreviate(False)
        Me.chk_Kyushochinyusyosya.Enabled = False
        Me.icmb_Jyoken.Enabled = False
        Me.icmb_Kubun.Enabled = False
        Me.lbl_Shikyugendogaku.Enabled = True
        Me.lbl_ServiceNissu.Enabled = True
        Me.grp_TaisyoTaisyogai.Enabled = True
        Me.grp_TaisyoTaisyogai2.Enabled = True
        ' Both target radios are checked, which repeats what ClearGrpTouroku already set, so the
        ' insert form always starts with the target choices selected.
        Me.rdo_Taisyo2.Checked = True
        Me.rdo_Taisyo1.Checked = True
        Me.lbl_ShisetuRukei.Enabled = True
        Me.icmb_ShisetuRukei.Enabled = False
        'すべてのコントロールの背景色を白にする
        SetAllControlBackColor(Color.White)
        'すべてのラジオボタンの背景色を白にする
        SetRadioButtonBackgroundColor(Color.White)
        ' Focus goes to the kind combo, because choosing a kind is the step that enables and fills
        ' the rest of the form.
        Me.ActiveControl = Me.icmb_Code
    End Sub

    ''' <summary>
    ''' 更新できる状態にする
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode
        'サービス登録の内容の操作を有効にする
        Me.grp_Touroku.Enabled = True
        'サービス登録に含まれる作成不可能なコントロールの使用を不可にする
        Me.icmb_Code.Enabled = False
        ' In update mode the kind, the item code and the start date cannot be edited. All other
        ' fields keep the enablement set by the kind handler and SetService.
        Me.ied_Code.Enabled = False
        Me.idt_KikanStart.Enabled = False
        'すべてのコントロールの背景色を白にする
        SetAllControlBackColor(Color.White)
        'すべてのラジオボタンの背景色を白にする
        SetRadioButtonBackgroundColor(Color.White)
    End Sub

    ''' <summary>
    ''' サービス登録内容を初期状態に戻す
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overridable Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku
        ' The kind is cleared first, and the kind handler ignores a Nothing selection, so no
        ' dependent setup runs in the middle of the clear.
        Me.icmb_Code.SelectedIndex = -1
        Me.ied_Code.Text = String.Empty
        Me.icmb_GaibuCode.SelectedIndex = -1
        Me.ied_ServiceRyakusyo.Text = String.Empty
        Me.inm_Tani.Value = 0
        Me.chk_Abbreviate.Checked = False
        ' The period fields reset to fixed default numbers. SetServiceMode applies the same start
        ' value whenever a kind is chosen.
        Me.idt_KikanStart.Number = 20150401000000
        Me.idt_KikanEnd.Number = 20871231000000
        Me.chk_Kaigo1.Checked = False
        Me.chk_Kaigo2.Checked = False
        Me.chk_Kaigo3.Checked = False
        Me.chk_Kaigo4.Checked = False
        Me.chk_Kaigo5.Checked = False
        Me.chk_Higaito.Checked = False
        Me.chk_Kyushochinyusyosya.Checked = False
        Me.icmb_Tani.SelectedIndex = -1
        Me.inm_Kaisu.Value = 0
        Me.rdo_Taisyo1.Checked = True
        Me.rdo_Taisyo2.Checked = True
        Me.rdo_Kijun.Checked = True
        ' These three lists are emptied instead of just deselected, and they are refilled only
        ' when the next kind is chosen.
        Me.icmb_Jyoken.Items.Clear()
        Me.icmb_Kubun.Items.Clear()
        Me.icmb_ShisetuRukei.Items.Clear()
        ' Clearing the form always marks it as not registrable, and the rate controls are reset
        ' after it.
        Me.regist = False
        '特殊設定分の制御を初期化
        SetRateControl(False, 0)
    End Sub

    ''' <summary>
    ''' 略称の作成機能を使用可能にするかを設定する
    ''' </summary>
    ''' <param name="allow">使用可能にする場合はtrueを設定する。使用不可の場合、falseを設定する</param>
    ''' <remarks></remarks>
    Private Sub SetEnabledAbbreviate(ByVal allow As Boolean)
        ' Disabling the checkbox also unchecks it. SetService, however, sets Checked directly from
        ' the unit type whatever the enablement is.
        Me.chk_Abbreviate.Enabled = allow
        Me.lbl_Reference.Enabled = allow
        If allow = False Then
            Me.chk_Abbreviate.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' 単位と回数を初期状態に戻す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearGrpCalc()
        ' Clearing the unit and then re-enabling and zeroing the count gives the same state that
        ' the unit handler gives for no selection.
        Me.icmb_Tani.SelectedIndex = -1
        Me.inm_Kaisu.Enabled = True
        Me.inm_Kaisu.Value = 0
    End Sub

    ''' <summary>
    ''' サービス毎に行う画面の制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetServiceMode()
        '各パーツ表示有効化
        Me.grp_Hihokensya.Enabled = True            '被保険者 区分支給額
        ' Everything is enabled first and the Select below then disables parts per kind. The cast
        ' on icmb_Code.SelectedItem further down needs a selected kind, which holds because the
        ' only caller is the kind handler after its Nothing check.
        Me.grp_Santei.Enabled = True                'サービス算定項目
        Me.grp_Option.Enabled = True                '【任意入力】項目
        Me.grp_TaisyoTaisyogai.Enabled = True       'サービス日数 対象・対象外
        Me.lbl_ServiceNissu.Enabled = True
        Me.lbl_ShuruiCode.Enabled = True
        Me.lbl_KomokuCode.Enabled = True
        Me.lbl_Ryakusyo.Enabled = True
        Me.lbl_NengetsuKikan.Enabled = True
        Me.ied_ServiceRyakusyo.Enabled = True
        Me.idt_KikanEnd.Enabled = True
        Me.rdo_Kijun.Checked = True

        '種類が31（地域密着認知症共同）もしくは32（訪問入浴）もしくは52（短期入所（療養介護））もしくは53（短期入所（療養介護（医療型 ））の場合
        Select Case GetSelectedServiceKind().GetServiceKindCode
            ' For these four kinds the deduction checkbox, the limit label and the second target
            ' group are disabled, and the second pair is forced to exclusion.
            Case "31", "32", "52", "53"
                '控除の表示を緩和する
                Me.chk_Kyushochinyusyosya.Enabled = False
                '支給限度基準額計算対象を非表示にする
                lbl_Shikyugendogaku.Enabled = False
                'サービス不足分限確認区分を非表示にする
                grp_TaisyoTaisyogai2.Enabled = False
                '対象外にチェックを入れる
                Me.rdo_Taisyogai2.Checked = True
            ' Kind "33" keeps the deduction checkbox off but enables the limit label and the
            ' second target group with target selected.
            Case "33"
                '控除の表示を緩和する
                Me.chk_Kyushochinyusyosya.Enabled = False
                '支給限度基準額計算対象を表示にする
                lbl_Shikyugendogaku.Enabled = True
                'サービス不足分限確認区分を表示にする
                grp_TaisyoTaisyogai2.Enabled = True
                Me.rdo_Taisyo2.Checked = True
            ' Kind "43" disables three groups. Unlike the other branches, it leaves the deduction
            ' checkbox, the limit label and the second target group as the previous kind left
            ' them.
            Case "43"
                '被保険者自己負担限度額計算対象 は非表示にする
                grp_Hihokensya.Enabled = False
                '算定項目 は非表示にする
                grp_Santei.Enabled = False
                Me.rdo_Taisyogai2.Checked = True
                '【任意入力】項目 は非表示にする
                grp_Option.Enabled = False
            ' Kind "51" is the only branch that enables the deduction checkbox.
            Case "51"
                '控除の表示を緩和する
                Me.chk_Kyushochinyusyosya.Enabled = True
                'ラベルを見せない
                lbl_Shikyugendogaku.Enabled = False
                'ラベルを見せない
                grp_TaisyoTaisyogai2.Enabled = False
                Me.rdo_Taisyogai2.Checked = True
            ' All other kinds reset both target radio pairs to target.
            Case Else
                '控除の表示を緩和する
                Me.chk_Kyushochinyusyosya.Enabled = False
                '支給限度基準額計算対象を表示にする
                lbl_Shikyugendogaku.Enabled = True
                '支給限度欄計算対象を表示にする
                grp_TaisyoTaisyogai2.Enabled = True
                Me.rdo_Taisyo2.Checked = True
                Me.rdo_Taisyo1.Checked = True
        End Select

        ' Summary pattern "2" enables the external-service group. Any other pattern disables it
        ' and drops the external selection, so no stale external kind remains.
        Dim selectedserviceKind As ServiceKind = CType(icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind)
        If selectedserviceKind.GetSummaryPattern.Equals("2") = True Then
            '要約パターンが「2」の場合には、外部事業所の項目が表示されるようにする。
            grp_GaibuService.Enabled = True
        Else
            '要約パターンが「2」でない場合には、外部事業所の項目が表示されないようにする。
            grp_GaibuService.Enabled = False
            icmb_GaibuCode.SelectedIndex = -1
        End If

        ' The start date returns to its default on every kind change, and SetService overwrites it
        ' with the stored date afterwards.
        idt_KikanStart.Number = 20150401000000

        '種類が23（認知症短期共同），26（定期巡回集同型），もしくは53の場合
        Select Case GetSelectedServiceKind().GetServiceKindCode
            ' The facility combo can be edited only for kinds "23", "26" and "53".
            Case "23", "26", "53"
                icmb_ShisetuRukei.Enabled = True
            Case Else
                icmb_ShisetuRukei.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' SERVICEレイアウトからサービス情報をServiceオブジェクトに設定する
    ''' </summary>
    ''' <param name="service"></param>
    ''' <remarks></remarks>
    Friend Overridable Sub SetService(ByVal service As CareService) Implements IServiceRegister.SetService
        ' Loading order matters: selecting the kind runs the kind handler, which sets enablement,
        ' resets unit and count and rebuilds the status and category lists. The stored values are
        ' then written over those defaults, and the combos that depend on the rebuilt lists are
        ' selected last.
        Dim i As Integer

        ' Setting -1 first means the later assignment counts as a change even when the same kind
        ' was already selected, so the handler runs again. If no kind code matches, the selection
        ' stays at -1.
        Me.icmb_Code.SelectedIndex = -1
        For i = 0 To icmb_Code.Items.Count - 1
            Dim kind As ServiceKind = icmb_Code.Items(i).SubItems(1).Value
            If kind.GetServiceKindCode.Equals(service.GetServiceKindCode) Then
                Me.icmb_Code.SelectedIndex = i
                Exit For
            End If
        Next

        Me.ied_Code.Text = service.GetServiceItemCode
        Me.ied_ServiceRyakusyo.Text = service.GetServiceName

        '単位数 

        If service.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") = True Or service.GetSearchConfiguration.GetOfficedivision.Equals("2") = True Or service.GetSearchConfiguration.GetAreaivision.Equals("2") = True Then
            '特殊地域加算の入力が２ならレート制御
            '種類が17(保健所)なら、何もしない
            If GetSelectedServiceKind.GetServiceKindCode.Equals("17") = False Then
                ' The rate mode follows the first matching search flag. If any of the three flags
                ' is "2", mode 0 is used with the unit count as the rate, but for kind "17"
                ' neither the rate nor the unit field is filled in this branch.
                Call SetRateControl(True, 0)
                Me.inm_Rate.Value = service.GetUnitage
            End If

        ElseIf (service.GetSearchConfiguration.GetSyoguksn.Equals("2") Or service.GetSearchConfiguration.GetSyoguksn.Equals("5")) Then
            'COpt1 新規項目入力区分２（準超過の場合）または５（準超過第二の入力がある場合）ならレート2つ制御
            Call SetRateControl(True, 2)
            ' Improvement codes "2" and "5" choose mode 2, and only the first rate is loaded.
            Me.inm_Rate.Value = service.GetUnitage
        ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("3") = True Or service.GetSearchConfiguration.GetSyoguksn.Equals("4") = True Then
            ' Codes "3" and "4" choose mode 1 and load both rates. Example: special-area flag "2"
            ' together with code "3" matches the first branch, so only mode 0 applies.
            Call SetRateControl(True, 1)
            Me.inm_Rate.Value = service.GetUnitage
            Me.inm_Rate2.Value = service.GetUnitageSyoguksn
        Else
            ' When no flag calls for rate input, the stored count goes into the plain unit field
            ' instead.
            inm_Tani.Value = service.GetUnitage
        End If


        ' Unit types "06", "07" and "09" check the abbreviation box. All other types uncheck it.
        If service.GetUnitageType.Equals("06") = True OrElse service.GetUnitageType.Equals("07") = True OrElse service.GetUnitageType.Equals("09") = True Then
            Me.chk_Abbreviate.Checked = True
        Else
            Me.chk_Abbreviate.Checked = False
        End If

        ' Stored dates are converted with DateUtil into the number format the date fields use, and
        ' they replace the defaults set by the kind handler.
        idt_KikanStart.Number = DateUtil.ToNumberDate(service.GetStartDate)
        idt_KikanEnd.Number = DateUtil.ToNumberDate(service.GetEndDate)

        '各種介護度の負担額
        chk_Kaigo1.Checked = service.GetNeedOfCare1.Equals("1")
        ' A care-level box is checked only when the stored value is exactly "1".
        chk_Kaigo2.Checked = service.GetNeedOfCare2.Equals("1")
        chk_Kaigo3.Checked = service.GetNeedOfCare3.Equals("1")
        chk_Kaigo4.Checked = service.GetNeedOfCare4.Equals("1")
        chk_Kaigo5.Checked = service.GetNeedOfCare5.Equals("1")
        chk_Higaito.Checked = service.GetNonSupport.Equals("1")

        '種類が51の場合のみの項目
        If service.GetServiceKindCode.Equals("51") = True Then
            '控除の表示を緩和する
            Me.chk_Kyushochinyusyosya.Enabled = True
            ' For kind "51", old measure "2" checks the box and the basic radio, and an empty
            ' value checks the box and the other radio. Example: "1" leaves the box and both
            ' radios unchecked.
            Me.chk_Kyushochinyusyosya.Checked = (service.GetOldMeasure.Equals("2")) OrElse (service.GetOldMeasure.Equals(""))
            Me.rdo_KyushochiKihon.Checked = service.GetOldMeasure.Equals("2")
            Me.rdo_KyushochiKagensan.Checked = service.GetOldMeasure.Equals("")
        Else
            Me.chk_Kyushochinyusyosya.Enabled = False
            Me.chk_Kyushochinyusyosya.Checked = False
        End If

        ' Selecting the unit runs the unit handler, which resets the count and may lock it, so the
        ' stored count has to be written after this line.
        icmb_Tani.SelectedIndex = Me.GetSelectedComboIndex(icmb_Tani, service.GetCalcUnit)
        inm_Kaisu.Value = service.GetLimitCount
        icmb_Jyoken.SelectedIndex = Me.GetSelectedComboIndex(icmb_Jyoken, service.GetRemarksCondition)
        Dim config As ServiceControlConfiguration = service.GetControlConfiguration
        ' Day type "2" selects target and "1" selects exclusion. Any other value leaves both
        ' radios of the pair unchecked, and the supply-limit pair works the same way with "1" and
        ' "0".
        rdo_Taisyo1.Checked = config.GetServiceDayType.Equals("2")
        rdo_Taisyogai1.Checked = config.GetServiceDayType.Equals("1")
        rdo_Taisyo2.Checked = config.GetSupplyLimitType.Equals("1")
        rdo_Taisyogai2.Checked = config.GetSupplyLimitType.Equals("0")
        Dim search As ServiceSearchConfiguration = service.GetSearchConfiguration
        ' Over/loss codes "00", "10" and "20" each select one radio. Any other code leaves all
        ' three unchecked.
        rdo_Kijun.Checked = search.GetOverLossType.Equals("00")
        rdo_Choka.Checked = search.GetOverLossType.Equals("10")

        rdo_Ketsujo.Checked = search.GetOverLossType.Equals("20")
        ' The handler is detached while the stored setting is selected, so its rate mode, unit
        ' reset and target-radio defaults do not replace the values loaded above.
        RemoveHandler icmb_Kubun.SelectedIndexChanged, AddressOf icmb_Kubun_SelectedIndexChanged
        icmb_Kubun.SelectedIndex = -1
        ' The helper receives the whole service, so the category index can depend on more than one
        ' stored field.
        icmb_Kubun.SelectedIndex = Me.GetSelectedSpecialSettingsComboIndex(icmb_Kubun, service)
        AddHandler icmb_Kubun.SelectedIndexChanged, AddressOf icmb_Kubun_SelectedIndexChanged

        'サンプルサービスでのレート設定ならレートの更新ができないように変更
        Dim masterController As New Controller.Master.ServiceMasterController
        ' When the category matches a sample-service rate, both rate inputs are locked. Nothing
        ' here enables them again.
        If masterController.isUseSampleService(icmb_Kubun) Then
            inm_Rate.Enabled = False
            inm_Rate2.Enabled = False
        End If

        ' The loop below has no Exit For, so the last matching facility item wins, and no match
        ' leaves the combo at -1.
        icmb_ShisetuRukei.SelectedIndex = -1

        Dim j As Integer
        For j = 0 To Me.icmb_ShisetuRukei.Items.Count - 1
            If service.GetSearchConfiguration.GetFacilityType.Equals(icmb_ShisetuRukei.Items.Item(j).SubItems(1).Value) Then
                Me.icmb_ShisetuRukei.SelectedIndex = j
            End If
        Next

        ' The external combo is matched the same way, comparing each item's kind code with the
        ' external code in the control configuration.
        Me.icmb_GaibuCode.SelectedIndex = -1
        Dim k As Integer
        For k = 0 To icmb_GaibuCode.Items.Count - 1
            Dim kind As ServiceKind = icmb_GaibuCode.Items(k).SubItems(1).Value
            If kind.GetServiceKindCode.Equals(config.GetExternalServiceKindCode) Then
                Me.icmb_GaibuCode.SelectedIndex = k
            End If
        Next
        ' Focus goes to the abbreviation field, because the kind, item code and start date are
        ' locked in update mode.
        Me.ActiveControl = Me.ied_ServiceRyakusyo
    End Sub

#End Region

End Class
End Namespace
