' Drives the input events of the 総合事業 service entry panel and its IServiceRegister members.
' Picking a service code rebuilds or trims the fee-category list in icmb_Kubun, sets default rate
' and target values, and enables or locks fields based on sogojigyoTab and on whether
' ServiceMasterController.IsImported(False) reports an import. Picking a unit fixes or frees the
' count, and picking a category chooses which rate controls SetRateControl enables. The handlers
' share the form's fields, so later blocks in a handler override the enable and check states that
' earlier blocks or helper calls set. SetDefaultMode resets the entry group and the label styles
' that these handlers change.
Namespace UI.SCR
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "フィールド"

#End Region

#Region "イベント"

    ''' <summary>
    ''' 総合事業サービスマスタ呼出ボタンがクリックされた場合に、呼び出し処理を発生させます。
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub btn_DispMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DispMaster.Click

        'サービス種類を取得
        Dim serviceKind As Business.Master.TO.ServiceKind
        ' The selected kind is read here for ShowDialog and read again below for the search
        ' condition's kind code.
        serviceKind = Me.GetSelectedServiceKind

        ' The list form is created on first use and kept in communityServiceListForm, so later
        ' clicks reuse the same instance and any state it still holds.
        If communityServiceListForm Is Nothing Then
            communityServiceListForm = New CommunityServiceListForm
        End If

        ' The flag and the search condition are set on every click before ShowDialog, so the
        ' dialog always opens with current values and not with values left from an earlier call.
        communityServiceListForm.setSogojigyouFlag(True)

        ' The search starts from the selected kind code and the item code typed in ied_Code, so
        ' the dialog opens already narrowed to what the user entered.
        Dim enterpriseService As New Business.Master.TO.EnterpriseService
        enterpriseService.SetServiceKindCode(Me.GetSelectedServiceKind.GetServiceKindCode)
        enterpriseService.SetServiceItemCode(Me.ied_Code.Text)
        communityServiceListForm.setSearchCondition(enterpriseService)

        ' The selection is applied only when the dialog returns OK; on any other result the panel
        ' is left as it was.
        If communityServiceListForm.ShowDialog(Me, serviceKind) = System.Windows.Forms.DialogResult.OK Then

            Dim communityService As Business.Master.TO.CareService = communityServiceListForm.GetSelectedCommunityService

            ' SetMasterMode runs and dispMasterFlag is set before SetService fills the fields from
            ' the chosen service, then focus moves to the unit count.
            Me.SetMasterMode()
            Me.dispMasterFlag = True
            Me.SetService(communityService, False, False)
            Me.ActiveControl = Me.inm_Tani

        End If

    End Sub

    ''' <summary>
    ''' コードComboBox変更時、種別内容の追加と単位数テキストボックスの更新を行います。
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged

        ' With no selection, for example after the Delete key clears the combo, the handler
        ' changes nothing.
        If Me.icmb_Code.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Me.SetDispMasterButton()

        ' The controller is only used further down, for the IsImported checks.
        Dim controller As New Controller.Master.ServiceMasterController
        ' On the 定率定額 tab, rate enabling is set before the fee-category list is
        ' rebuilt.
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then
            Me.setRateEnable()
        End If

        ' Collects the icmb_Kubun positions to remove in the A5/A6 case.
        Dim deleteIndex As New ArrayList

        '単独選択の種類
        Select Case Me.icmb_Code.Text.Substring(0, 2)
        ' A5 and A6 do not rebuild the list. They remove the entries whose subitem is "01" or "10"
        ' and stop after two are found; for subitems 01, 05, 10, 12 the collected indices are 0
        ' and 2. Entries removed this way stay gone until another code rebuilds the list.
        Case "A5", "A6"

            Dim count As Integer = 0

            For i As Integer = 0 To Me.icmb_Kubun.Items.Count - 1
                Dim subitems As String = CStr(Me.icmb_Kubun.SubItems(i))
                If subitems = "01" OrElse subitems = "10" Then
                    deleteIndex.Add(i)
                    count += 1
                    If count = 2 Then
                        Exit For
                    End If
                End If
            Next
            If deleteIndex.Count > 0 Then
                ' If the current selection is one of the entries about to be removed, it is
                ' cleared first so that no selection points at a removed item.
                If Me.icmb_Kubun.SelectedIndex >= 0 AndAlso
                   (CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)) = "01" OrElse CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)) = "10") Then

                    Me.icmb_Kubun.SelectedIndex = -1
                End If
            End If
            Me.icmb_Kubun.Remove(deleteIndex)

        Case Else

            ' Any other code clears the selection before clearing the items, then SetKubunData
            ' refills the list from scratch.
            Me.icmb_Kubun.SelectedIndex = -1
            Me.icmb_Kubun.Clear()
            'サービス内容の構築
            Call Me.SetKubunData()

        End Select


        ' On the 独自 tab, AF defaults to a rate of 100 with "not subject 2". Any other code
        ' defaults to 0 with "subject 2".
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then
            If Me.icmb_Code.Text.Substring(0, 2).Equals("AF") Then
                Me.inm_Kyufuritsu.Text = "100"
                Me.rdo_Taisyogai2.Checked = True
            Else
                Me.inm_Kyufuritsu.Text = "0"
                Me.rdo_Taisyo2.Checked = True
            End If
        End If

        ' 総合事業サービスコードを生成
        Call ied_Code_Leave(sender, e)

        '対象者・対象者以外２の変更を行う
        Call Me.setTaisyoTaisyogai2Enable()
        '単独選択の場合の処理
        Call Me.setSogojigyoServiceAloneMode()

        ' The label style follows inm_Kyufuritsu.Enabled as left by setRateEnable and the helper
        ' calls above: lime bold when enabled, light cyan regular when disabled.
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then
            If Me.inm_Kyufuritsu.Enabled = True Then
                Me.lbl_Kyufuritsu.BackColor = System.Drawing.Color.Lime
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single), System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_Kyufuritsu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))
            End If

            ' On the 定率定額 tab, A3/A4/A7/A8 enable the five care-level checks and A9 to AE disable
            ' them without clearing them. Other codes leave them unchanged, and the blocks below
            ' may still change them.
            Select Case Me.icmb_Code.Text.Substring(0, 2)
            Case "A3", "A4", "A7", "A8"
                Me.chk_Kaigo1.Enabled = True
                Me.chk_Kaigo2.Enabled = True
                Me.chk_Kaigo3.Enabled = True
                Me.chk_Kaigo4.Enabled = True
                Me.chk_Kaigo5.Enabled = True
            Case "A9", "AA", "AB", "AC", "AD", "AE"
                Me.chk_Kaigo1.Enabled = False
                Me.chk_Kaigo2.Enabled = False
                Me.chk_Kaigo3.Enabled = False
                Me.chk_Kaigo4.Enabled = False
                Me.chk_Kaigo5.Enabled = False
            End Select
        End If

        ' On the 独自 tab with an import present, only AF allows manual entry. Any other code
        ' locks the fields, clears the care-level checks and leaves the master button as the way
        ' to fill them.
        If controller.IsImported(False) = True AndAlso
           Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then
            '訪問介護員（総合事業）の読込がある場合
            If Me.icmb_Code.Text.Substring(0, 2).Equals("AF") Then
                Me.grp_Santei.Enabled = True
                Me.grp_Hihokensya.Enabled = True
                Me.btn_DispMaster.Enabled = False

                Me.ied_Code.Enabled = True
                Me.ied_ServiceRyakusyo.Enabled = True
                Me.inm_Tani.Enabled = True
                Me.chk_Abbreviate.Enabled = True
                Me.idt_KikanStart.Enabled = True
                Me.idt_KikanEnd.Enabled = True
                Me.chk_Jigyotaisyousya.Enabled = True
                Me.chk_Shien1.Enabled = True
                Me.chk_Shien2.Enabled = True
                Me.chk_Kaigo1.Enabled = True
                Me.chk_Kaigo2.Enabled = True
                Me.chk_Kaigo3.Enabled = True
                Me.chk_Kaigo4.Enabled = True
                Me.chk_Kaigo5.Enabled = True
                Me.icmb_Tani.Enabled = True
                Me.inm_Kaisu.Enabled = True
                Me.icmb_KaisuuLmtTrm.Enabled = True
            Else
                Me.grp_Santei.Enabled = False
                Me.grp_Hihokensya.Enabled = False
                Me.btn_DispMaster.Enabled = True

                Me.ied_Code.Enabled = False
                Me.ied_ServiceRyakusyo.Enabled = False
                Me.inm_Tani.Enabled = False
                Me.chk_Abbreviate.Enabled = False
                ' Locking also unchecks chk_Abbreviate and the care-level checks, so no stale
                ' ticks stay behind in fields the user can no longer change.
                Me.chk_Abbreviate.Checked = False
                Me.idt_KikanStart.Enabled = False
                Me.idt_KikanEnd.Enabled = False
                Me.chk_Jigyotaisyousya.Enabled = False
                Me.chk_Shien1.Enabled = False
                Me.chk_Shien2.Enabled = False
                Me.chk_Kaigo1.Checked = False
                Me.chk_Kaigo1.Enabled = False
                Me.chk_Kaigo2.Checked = False
                Me.chk_Kaigo2.Enabled = False
                Me.chk_Kaigo3.Checked = False
                Me.chk_Kaigo3.Enabled = False
                Me.chk_Kaigo4.Checked = False
                Me.chk_Kaigo4.Enabled = False
                Me.chk_Kaigo5.Checked = False
                Me.chk_Kaigo5.Enabled = False
                Me.icmb_Tani.Enabled = False
                Me.inm_Kaisu.Enabled = False
                Me.icmb_KaisuuLmtTrm.Enabled = False
            End If
        Else
            ' Without an import, or on any tab other than 独自, the master button is disabled. A2/A6
            ' then clear and disable the care levels and AF enables them. Other codes keep the
            ' states set earlier, such as those from the 定率定額 block above.
            Me.btn_DispMaster.Enabled = False

            Select Case Me.icmb_Code.Text.Substring(0, 2)
            Case "A2", "A6"
                Me.chk_Kaigo1.Checked = False
                Me.chk_Kaigo1.Enabled = False
                Me.chk_Kaigo2.Checked = False
                Me.chk_Kaigo2.Enabled = False
                Me.chk_Kaigo3.Checked = False
                Me.chk_Kaigo3.Enabled = False
                Me.chk_Kaigo4.Checked = False
                Me.chk_Kaigo4.Enabled = False
                Me.chk_Kaigo5.Checked = False
                Me.chk_Kaigo5.Enabled = False
            Case "AF"
                Me.chk_Kaigo1.Enabled = True
                Me.chk_Kaigo2.Enabled = True
                Me.chk_Kaigo3.Enabled = True
                Me.chk_Kaigo4.Enabled = True
                Me.chk_Kaigo5.Enabled = True
            End Select
        End If

        'サービスコード,単位数を非活性に設定する
        Me.SogojigyoServiceAloneMode()

        ' Both unit combos return to a white background at the end of every code change.
        Call Me.SetComboBoxBackColor(System.Drawing.Color.White, Me.icmb_Tani)
        Call Me.SetComboBoxBackColor(System.Drawing.Color.White, Me.icmb_KaisuuLmtTrm)

    End Sub

    ''' <summary>
    ''' 単位ComboBox変更時、回数テキストボックスの更新を行います。
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub icmb_Tani_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Tani.SelectedIndexChanged

        ' With no unit selected, the count is made editable and reset to "0", and the method
        ' returns before it touches chk_Abbreviate.
        If Me.icmb_Tani.SelectedItem Is Nothing Then
            Me.inm_Kaisu.Enabled = True
            Me.inm_Kaisu.Text = "0"
            Exit Sub
        End If

        ' Detaching the handler keeps the Checked changes below from running
        ' chk_Abbreviate_CheckedChanged; it is attached again once the unit logic is done.
        RemoveHandler Me.chk_Abbreviate.CheckedChanged, AddressOf Me.chk_Abbreviate_CheckedChanged

        Dim controller As New Controller.Master.ServiceMasterController

        ' Subitem "03" means month: the count is fixed at 1 and locked, and chk_Abbreviate is
        ' ticked.
        If CStr(Me.icmb_Tani.SubItems(Me.icmb_Tani.SelectedIndex)).Equals("03") Then
            '単位が「月」の場合
            Me.inm_Kaisu.Text = "1"
            Me.inm_Kaisu.Enabled = False
            Me.chk_Abbreviate.Checked = True
            ' Outside the 独自 tab, a month unit always highlights the limit-term label. On the
            ' 独自 tab it does so only when nothing is imported or the kind code is AF.
            If Me.sogojigyoTab <> Business.Master.TO.EnterpriseServiceType.独自 Then
                Me.lbl_KaisuuLmtTrm.BackColor = System.Drawing.Color.Lime
                Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single), System.Drawing.FontStyle.Bold)
            ElseIf Me.icmb_Code.SelectedIndex <> -1 Then
                ' This branch takes the kind code from the ServiceKind held in the combo's
                ' subitem, whereas the import check further down uses the first two characters of
                ' the combo text.
                Dim servicekindcode As String = CType(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode
                If controller.IsImported(False) = False OrElse _
                   servicekindcode.Equals("AF") Then

                    Me.lbl_KaisuuLmtTrm.BackColor = System.Drawing.Color.Lime
                    Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single), System.Drawing.FontStyle.Bold)
                End If

            End If
        Else
            ' Any unit other than month makes the count editable again with "0", unticks
            ' chk_Abbreviate and returns the limit-term label to its light cyan regular style.
            Me.inm_Kaisu.Text = "0"
            Me.inm_Kaisu.Enabled = True
            Me.chk_Abbreviate.Checked = False
            Me.lbl_KaisuuLmtTrm.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))
        End If

        AddHandler Me.chk_Abbreviate.CheckedChanged, AddressOf Me.chk_Abbreviate_CheckedChanged


        ' This runs after the branch above. For a non-AF code on the 独自 tab with an import,
        ' it locks the count again even when a non-day unit enabled it.
        If Me.icmb_Code.SelectedIndex <> -1 Then
            If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 AndAlso _
                Not Me.icmb_Code.Text.Substring(0, 2).Equals("AF") AndAlso _
                controller.IsImported(False) = True Then
                Me.inm_Kaisu.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' 費用Combo変更時、サービス内容に応じて、保険請求を選択します。
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub icmb_Kubun_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Kubun.SelectedIndexChanged

        ' A cleared category disables the rate controls with the MD id and returns, so the rest of
        ' the method never indexes SubItems with -1.
        If Me.icmb_Kubun.SelectedItem Is Nothing Then
            Call Me.SetRateControl(False, RateControlID.MD)
            Exit Sub
        End If

        ' The category code chooses the rate control set. 14, 17, 18, 30, 31 and 46 select Shogu,
        ' 15/16 select Syogu, 25 selects Sybsgsn, 41 selects MD with inm_Rate then disabled, and
        ' any other code selects MD.
        If CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("14") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("17") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("18") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("30") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("31") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("46") Then
            Call Me.SetRateControl(True, RateControlID.Shogu)

        ElseIf CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("15") OrElse
               CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("16") Then
            '増額
            Call Me.SetRateControl(True, RateControlID.Syogu)

        ElseIf CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("25") Then
            '減額
            Call Me.SetRateControl(True, RateControlID.Sybsgsn)

        ElseIf CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("41") Then
            '介護型
            Call Me.SetRateControl(True, RateControlID.MD)
            Me.inm_Rate.Enabled = False

        Else
            Call Me.SetRateControl(True, RateControlID.MD)

        End If

        '対象者区分説明
        If CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("49") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("50") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("51") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("52") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("53") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("54") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("55") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("56") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("57") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("58") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("59") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("60") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("61") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("62") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("63") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("65") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("66") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("67") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("68") OrElse
           CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("69") Then
            Call Me.SetRateControl(True, RateControlID.Shogu)
        End If
        ' These tab rules run after SetRateControl and disable both rate fields whatever it
        ' enabled: on 独自 only when an import exists, on 定率定額 always.
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 AndAlso _
            New Controller.Master.ServiceMasterController().IsImported(False) = True Then
            '訪問介護員（総合事業）の読込がある場合
            Me.inm_Rate.Enabled = False
            Me.inm_Rate2.Enabled = False
        End If
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then
            Me.inm_Rate.Enabled = False
            Me.inm_Rate2.Enabled = False
        End If

        ' The unit count is reset to "0" on every category change.
        Me.inm_Tani.Text = "0"


        ' Category 41 selects rdo_Taisyo2 and every other category selects rdo_Taisyogai2, with
        ' both buttons set explicitly.
        If CStr(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex)).Equals("41") Then
            Me.rdo_Taisyo2.Checked = True
            Me.rdo_Taisyogai2.Checked = False
        Else
            Me.rdo_Taisyo2.Checked = False
            Me.rdo_Taisyogai2.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Delete が押された時に選択を解除する.
    ''' </summary>
    Private Sub icmb_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Code.KeyDown

        ' Delete clears the code selection; if that raises the SelectedIndexChanged handler, the
        ' handler returns at once because nothing is selected. SetInsertMode then resets the entry
        ' state.
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Code.SelectedIndex = -1
            'サービスコードを入力不可にする
            Me.SetInsertMode()
        End If

    End Sub

    ''' <summary>
    ''' Delete が押された時に選択を解除する.
    ''' </summary>
    Private Sub icmb_Kubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Kubun.KeyDown

        ' Clearing the category with Delete also disables the rate controls directly, matching
        ' what the SelectedIndexChanged handler does for an empty selection.
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Kubun.SelectedIndex = -1
            Call Me.SetRateControl(False, RateControlID.MD)
        End If

    End Sub

    ''' <summary>
    ''' Typed minus signs are marked handled and never reach the count box, so a negative sign
    ''' cannot be keyed in.
    ''' </summary>
    Private Sub inm_Kaisu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Kaisu.KeyPress
        Dim pressChar As String = e.KeyChar.ToString()
        If pressChar = "-" Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "パブリックメソッド"

    ''' <summary>
    ''' サービス種類を取得します。（総合事業）
    ''' </summary>
    ''' <returns>サービス種類</returns>
    Friend Function GetServiceType() As Business.Master.TO.ServiceType Implements IServiceRegister.GetServiceType
        ' Always returns the same constant, which identifies this panel to IServiceRegister
        ' callers.
        Return Business.Master.TO.ServiceType.SogoJigyoService
    End Function

    ''' <summary>
    ''' 登録可能かどうかの状態を取得します。
    ''' </summary>
    ''' <returns>登録可能かどうか</returns>
    Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist
        ' Returns the regist field as it was last set; nothing in these handlers changes it.
        Return Me.regist
    End Function

    ''' <summary>
    ''' 既定の状態にします。
    ''' </summary>
    Friend Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode

        '登録部クリア
        Me.ClearGrpTouroku()
        ' The entry group is cleared first and then disabled, so it stays locked until something
        ' enables it again.
        Me.grp_Touroku.Enabled = False
        '背景色を設定
        SetAllControlBackColor(System.Drawing.Color.White)
        ' Radio buttons get pale green after the blanket white, so if SetAllControlBackColor also
        ' reaches them, the green is the colour that stays.
        Me.SetRadioButtonBackgroundColor(System.Drawing.Color.FromArgb(192, 255, 192))

        '通常必須でないラベルの色を設定する。
        Me.lbl_ShuruiCode.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))
        Me.lbl_KomokuCode.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))
        Me.lbl_Ryakusyo.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))
        Me.lbl_NengetsuKikan.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))
        Me.lbl_SanteiTani.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))
        Me.lbl_KaisuuLmtTrm.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))
        Me.lbl_Taisyousya.Visible = False
        Me.lbl_Tanisu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))
        Me.lbl_Kyufuritsu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", CType(9.75, Single))


        ' isCopy is cleared so that a reset panel is no longer in copy state.
        Me.isCopy = False


    End Sub

#End Region

End Class
End Namespace
