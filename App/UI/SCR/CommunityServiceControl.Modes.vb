' Switches the service registration form of this user control between copy, update, master and
' per-service-kind input states by enabling or disabling inputs, resetting radio buttons and
' restyling the field labels. Most mode methods create a new ServiceMasterController and call
' IsImported(False); when it returns True, more fields are locked and fewer labels are
' highlighted. Where the label style depends on its input, a label gets Lime with a bold font when
' the input is enabled, and the 192/255/255 color with a regular font when it is not. SetCopyMode
' calls ClearGrpTouroku first and then applies its states, and every mode that touches the
' abbreviation checkbox goes through SetEnabledAbbreviate.
Namespace UI.SCR
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "Publicメソッド"

    ''' <summary>
    ''' コピーモードに設定します
    ''' </summary>
    Friend Sub SetCopyMode() Implements IServiceRegister.SetCopyMode

        ' The form is reset first, so a copy always starts from the ClearGrpTouroku defaults (no
        ' kind selected, units "0", empty start date, maximum end month) before the enable states
        ' and label styles below are applied.
        ClearGrpTouroku()
        ' A new controller is created on each call, and its IsImported(False) result picks one of
        ' two branches: broad editing when False, restricted editing when True.
        Dim ctrl As New Controller.Master.ServiceMasterController

        '厚労省マスタがインポート済みの場合は一部の項目更新不可
        If Not ctrl.IsImported(False) Then
            ' In the not-imported branch the key inputs (kind code combo, item code, start period)
            ' and the calculation groups are all enabled, so every part of the copied record can
            ' be changed.
            grp_Touroku.Enabled = True              '登録
            grp_Hihokensya.Enabled = True           '被保険者証記載時
            grp_Santei.Enabled = True               '算定
            grp_Option.Enabled = True               'オプション
            grp_KijunTeiinChokaKetsujo.Enabled = True '基準・定員超過減算
            inm_Kaisu.Enabled = True                '初期算定回数
            lbl_ShuruiCode.Enabled = True           '種類ｺｰﾄﾞ
            lbl_KomokuCode.Enabled = True           '項目ｺｰﾄﾞ
            lbl_Ryakusyo.Enabled = True             '略称
            lbl_NengetsuKikan.Enabled = True        '年月期間
            lbl_Teiin.Enabled = True                '定員
            lbl_TokusyuKubun.Enabled = True         '特殊区分
            ied_ServiceRyakusyo.Enabled = True      '介護予防サービスコード略称
            idt_KikanEnd.Enabled = True             '有効期間終了日
            icmb_Code.Enabled = True                '種類コード
            ied_Code.Enabled = True                 '項目コード
            idt_KikanStart.Enabled = True           '年月期間
            ' Every call here passes False, so the abbreviation checkbox is always disabled and
            ' unchecked in copy mode, whatever the import state.
            Call SetEnabledAbbreviate(False) ' 項目_略称
            chk_Kyushochinyusyosya.Enabled = False  '旧措置入所者
            icmb_Jyoken.Enabled = False             '適用条件
            icmb_Kubun.Enabled = False              '区分
            lbl_ServiceNissu.Enabled = True         '給付管理単位数
            grp_TaisyoTaisyogai1.Enabled = True     '対象種類
            lbl_Shikyugendogaku.Enabled = True      '支給限度額基準編入区分
            grp_TaisyoTaisyogai2.Enabled = True     '対象対象外
            ' Both target radio groups go back to their first option, which is the same result
            ' ClearGrpTouroku sets.
            rdo_Taisyo2.Checked = True
            rdo_Taisyo1.Checked = True

            ' Control backgrounds are reset to white before the label colors below are applied, so
            ' the highlights are set on a uniform base.
            Call SetAllControlBackColor(Color.White)
            Call SetRadioButtonBackgroundColor(Color.White)
            ' Focus goes to the kind code combo, which stays enabled in both branches.
            Me.ActiveControl = icmb_Code
            '項目_種類コード
            lbl_ShuruiCode.BackColor = Color.Lime
            ' In this branch the kind code, item code, abbreviation, period, calculation unit and
            ' units labels all get Lime and bold without any condition, and lbl_Taisyousya is
            ' shown.
            lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            '項目_項目コード
            lbl_KomokuCode.BackColor = Color.Lime
            lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            '項目_略称
            lbl_Ryakusyo.BackColor = Color.Lime
            lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            '項目_年月期間
            lbl_NengetsuKikan.BackColor = Color.Lime
            lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            '項目_算定単位
            lbl_SanteiTani.BackColor = Color.Lime
            lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            '項目_対象種類
            lbl_Taisyousya.Visible = True
            '項目_単位数
            lbl_Tanisu.BackColor = Color.Lime
            lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            ' In the imported branch, the registration group and the kind code combo are the only
            ' inputs left enabled. The item code, period dates, abbreviation, units, initial count
            ' and the calculation groups are locked.
            grp_Touroku.Enabled = True              '登録
            grp_Hihokensya.Enabled = False          '被保険者証記載時
            grp_Santei.Enabled = False              '算定
            grp_Option.Enabled = False              'オプション
            grp_KijunTeiinChokaKetsujo.Enabled = False '基準・定員超過減算
            inm_Kaisu.Enabled = False                '初期算定回数
            inm_Tani.Enabled = False                 '単位数
            lbl_ShuruiCode.Enabled = True           '種類ｺｰﾄﾞ
            lbl_KomokuCode.Enabled = True           '項目ｺｰﾄﾞ
            lbl_Ryakusyo.Enabled = True             '略称
            lbl_NengetsuKikan.Enabled = True        '年月期間
            lbl_Teiin.Enabled = True                '定員
            lbl_TokusyuKubun.Enabled = True         '特殊区分
            ied_ServiceRyakusyo.Enabled = False     '介護予防サービスコード略称
            idt_KikanEnd.Enabled = False            '有効期間終了日
            icmb_Code.Enabled = True                '種類コード
            ied_Code.Enabled = False                '項目コード
            idt_KikanStart.Enabled = False          '年月期間
            Call SetEnabledAbbreviate(False) ' 項目_略称
            chk_Kyushochinyusyosya.Enabled = False  '旧措置入所者
            icmb_Jyoken.Enabled = False             '適用条件
            icmb_Kubun.Enabled = False              '区分
            lbl_Shikyugendogaku.Enabled = False     '支給限度額基準編入区分
            grp_TaisyoTaisyogai2.Enabled = False     '対象対象外
            rdo_Taisyo2.Checked = True
            rdo_Taisyo1.Checked = True

            Call SetAllControlBackColor(Color.White)
            Call SetRadioButtonBackgroundColor(Color.White)
            Me.ActiveControl = icmb_Code
            '項目_種類コード
            If icmb_Code.Enabled = True Then
                ' icmb_Code was enabled a few lines above, so this branch runs and the kind code
                ' label gets Lime and bold.
                lbl_ShuruiCode.BackColor = Color.Lime
                lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
                lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
            '項目_項目コード
            lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            '項目_略称
            lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            '項目_年月期間
            If idt_KikanStart.Enabled = True Then
                ' idt_KikanStart was disabled above, so the Else branch runs instead and the
                ' period label gets the 192/255/255 color with a regular font.
                lbl_NengetsuKikan.BackColor = Color.Lime
                lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
                lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
            '項目_算定単位
            lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
            lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            '項目_対象種類
            lbl_Taisyousya.Visible = False
            '項目_単位数
            If inm_Tani.Enabled = True Then
                ' inm_Tani was disabled at the top of this branch, so the Else branch is the one
                ' taken here as well.
                lbl_Tanisu.BackColor = Color.Lime
                lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
                lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        End If

    End Sub

    ''' <summary>
    ''' 更新モードに設定します
    ''' </summary>
    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode

        ' In update mode the enable states do not depend on the import state. The kind code, item
        ' code and start period stay locked in both cases, and the other groups and the
        ' abbreviation field are enabled.
        grp_Touroku.Enabled = True              '登録
        icmb_Code.Enabled = False         '種類コード
        ied_Code.Enabled = False          '項目コード
        idt_KikanStart.Enabled = False    '年月期間
        grp_Hihokensya.Enabled = True           '被保険者証記載時
        grp_Santei.Enabled = True               '算定
        grp_Option.Enabled = True               'オプション
        ied_ServiceRyakusyo.Enabled = True      '介護予防サービスコード略称
        Call SetAllControlBackColor(Color.White)
        Call SetRadioButtonBackgroundColor(Color.White)

        ' Here the import check only changes label styling; the enable states set above are the
        ' same for both outcomes.
        Dim ctrl As New Controller.Master.ServiceMasterController
        '厚労省マスタがインポート済みの場合は一部の項目更新不可
        If Not ctrl.IsImported(False) Then
            '項目_種類コード
            lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
            ' The kind code and item code labels use the 192/255/255 color with a regular font in
            ' both branches, because their inputs are disabled above.
            lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            '項目_項目コード
            lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            '項目_略称
            lbl_Ryakusyo.BackColor = Color.Lime
            ' When the master has not been imported, the abbreviation, period, calculation unit
            ' and units labels get Lime and bold, and lbl_Taisyousya is shown.
            lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            '項目_年月期間
            lbl_NengetsuKikan.BackColor = Color.Lime
            lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            '項目_算定単位
            lbl_SanteiTani.BackColor = Color.Lime
            lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            '項目_対象種類
            lbl_Taisyousya.Visible = True
            '項目_単位数
            lbl_Tanisu.BackColor = Color.Lime
            lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            '項目_種類コード
            lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            '項目_項目コード
            lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            '項目_略称
            lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
            ' When the master has been imported, the abbreviation and calculation unit labels use
            ' the 192/255/255 style and lbl_Taisyousya is hidden. The period and units labels keep
            ' Lime and bold.
            lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            '項目_年月期間
            lbl_NengetsuKikan.BackColor = Color.Lime
            lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            '項目_算定単位
            lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
            lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            '項目_対象種類
            lbl_Taisyousya.Visible = False
            '項目_単位数
            lbl_Tanisu.BackColor = Color.Lime
            lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        End If

    End Sub

    ''' <summary>
    ''' 登録フォームをクリアします
    ''' </summary>
    Friend Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku

        ' Each registration input goes back to its default. A SelectedIndex of -1 leaves a combo
        ' with nothing selected.
        icmb_Code.SelectedIndex = -1        'サービス種類コード
        ied_Code.Text = String.Empty              'サービス項目コード
        ied_ServiceRyakusyo.Text = String.Empty   'サービス略称
        ' Numeric inputs are reset to the text "0", not to an empty string.
        inm_Tani.Text = "0"                 '単位数
        chk_Abbreviate.Checked = False         '選択項目_略称
        ' The start date is cleared and its era combo set to index 1. The end date is set to the
        ' value DateUtil.GetMaxDominicalMonth returns.
        idt_KikanStart.DominicalDate = String.Empty                'サービス期間
        idt_KikanStart.Gengou.SelectedIndex = 1               '元号
        idt_KikanEnd.DominicalDate = Util.DateUtil.GetMaxDominicalMonth()                  'サービス期間
        chk_Shien1.Checked = False             '支援区分による基準に該当する者
        chk_Shien2.Checked = False             '支援区分による基準に該当する者
        chk_Kaigo1.Checked = False             '要介護状態区分による基準に該当する者
        chk_Kaigo2.Checked = False             '要介護状態区分による基準に該当する者
        chk_Kaigo3.Checked = False             '要介護状態区分による基準に該当する者
        chk_Kaigo4.Checked = False             '要介護状態区分による基準に該当する者
        chk_Kaigo5.Checked = False             '要介護状態区分による基準に該当する者
        chk_Kyushochinyusyosya.Checked = False '旧措置入所者
        icmb_Tani.SelectedIndex = -1        '算定単位
        icmb_Kikan.SelectedIndex = -1       '算定期間
        inm_Kaisu.Text = "0"                '初期算定回数
        rdo_Taisyo1.Checked = True             '対象種類
        rdo_Taisyo2.Checked = True             '対象対象外

        ' rdo_Kijun becomes the default choice. The two combos below are cleared with their own
        ' Clear method rather than by setting SelectedIndex.
        rdo_Kijun.Checked = True
        icmb_Jyoken.Clear()                  '適用条件
        icmb_Kubun.Clear()                   '区分
        ' The clear also sets the regist field to False and calls SetRateControl(False,
        ' RateControlID.MD), so SetCopyMode, which starts here, gets those resets too.
        regist = False
        SetRateControl(False, RateControlID.MD)

    End Sub

    ''' <summary>
    ''' サービスにより画面入力項目の制御を行います。
    ''' </summary>
    Private Sub SetEnabledAbbreviate(ByVal allow As Boolean)
        ' The checkbox's enabled state follows allow. When allow is False the box is also
        ' unchecked, so a disabled box is never left checked.
        chk_Abbreviate.Enabled = allow
        If allow = False Then
            chk_Abbreviate.Checked = False
        End If

        Dim ctrl As New Controller.Master.ServiceMasterController
        '厚労省マスタがインポート済みの場合は一部の項目更新不可
        If ctrl.IsImported(False) Then
            ' An imported master overrides allow. With allow True the box is still disabled, but
            ' its checked state is left as it was.
            chk_Abbreviate.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 算定関連項目をクリアします
    ''' </summary>
    Private Sub ClearGrpCalc()

        ' Clears the calculation unit and period selections, then re-enables the initial count and
        ' resets it to "0". This undoes the disabled state that SetCopyMode's imported branch
        ' gives inm_Kaisu.
        icmb_Tani.SelectedIndex = -1        '算定単位
        icmb_Kikan.SelectedIndex = -1       '算定期間
        inm_Kaisu.Enabled = True
        inm_Kaisu.Text = "0"                '初期算定回数

    End Sub

    ''' <summary>
    ''' マスタモードに設定します
    ''' </summary>
    Private Sub SetMasterMode()

        ' Master mode locks the identity fields, the abbreviation and the calculation groups, and
        ' leaves the units and both period dates editable.
        icmb_Code.Enabled = False         '種類コード
        ied_Code.Enabled = False          '項目コード
        ied_ServiceRyakusyo.Enabled = False     '介護予防サービスコード略称
        grp_Hihokensya.Enabled = False          '被保険者証記載時
        grp_Santei.Enabled = False              '算定
        grp_Option.Enabled = False              'オプション
        inm_Tani.Enabled = True                 '単位数
        idt_KikanStart.Enabled = True           '年月期間
        idt_KikanEnd.Enabled = True             '有効期間終了日
        Call SetEnabledAbbreviate(False) ' 項目_略称
        '項目_種類コード
        If icmb_Code.Enabled = True Then
            ' icmb_Code is disabled above, so the Else branch runs and the kind code label gets
            ' the 192/255/255 style. The period and units labels below take Lime and bold, because
            ' their inputs are enabled.
            lbl_ShuruiCode.BackColor = Color.Lime
            lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If
        '項目_項目コード
        lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
        lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        '項目_略称
        lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
        lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        '項目_年月期間
        If idt_KikanStart.Enabled = True Then
            lbl_NengetsuKikan.BackColor = Color.Lime
            lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
            lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If
        '項目_算定単位
        lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
        lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        '項目_対象種類
        lbl_Taisyousya.Visible = False
        '項目_単位数
        If inm_Tani.Enabled = True Then
            lbl_Tanisu.BackColor = Color.Lime
            lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If
    End Sub

    ''' <summary>
    ''' サービスのモードに設定します
    ''' </summary>
    Private Sub SetServiceMode()
        ' When IsImported(False) returns True, this method changes nothing at all, so the per-kind
        ' rules below apply only to a master that has not been imported.
        Dim ctrl As New Controller.Master.ServiceMasterController
        '厚労省マスタがインポート済みの場合は一部の項目更新不可
        If Not ctrl.IsImported(False) Then
            grp_Hihokensya.Enabled = True           '被保険者証記載時
            grp_Santei.Enabled = True               '算定
            grp_Option.Enabled = True               'オプション
            lbl_ShuruiCode.Enabled = True           '種類コード
            lbl_KomokuCode.Enabled = True           '項目コード
            lbl_Ryakusyo.Enabled = True             '略称
            lbl_NengetsuKikan.Enabled = True        '年月期間
            ied_ServiceRyakusyo.Enabled = True      '介護予防サービスコード略称
            idt_KikanEnd.Enabled = True             '有効期間終了日
            rdo_Kijun.Checked = True
            lbl_ServiceNissu.Enabled = True            '給付管理単位数
            grp_TaisyoTaisyogai1.Enabled = True        '対象種類
            ' The kind code is compared as a string against fixed codes. Each case sets the
            ' old-measure checkbox, the limit label, the target/non-target group, its radio button
            ' and the two support checkboxes.
            Select Case GetSelectedServiceKind.GetServiceKindCode
                ' For codes 32, 37 and 36, the old-measure checkbox and the limit label are
                ' disabled, the target/non-target group is locked on rdo_Taisyogai2, and the
                ' support checkboxes are enabled.
                Case "32", "37", "36"
                    chk_Kyushochinyusyosya.Enabled = False '旧措置入所者
                    lbl_Shikyugendogaku.Enabled = False   '支給限度額基準編入区分
                    grp_TaisyoTaisyogai2.Enabled = False     '対象対象外
                    rdo_Taisyogai2.Checked = True
                    chk_Shien1.Enabled = True
                    chk_Shien2.Enabled = True
                ' Code 54 matches the case above, except that the old-measure checkbox is enabled.
                Case "54"
                    chk_Kyushochinyusyosya.Enabled = True '旧措置入所者
                    lbl_Shikyugendogaku.Enabled = False   '支給限度額基準編入区分
                    grp_TaisyoTaisyogai2.Enabled = False     '対象対象外
                    rdo_Taisyogai2.Checked = True
                    chk_Shien1.Enabled = True
                    chk_Shien2.Enabled = True
                ' For code 78, the target/non-target group is enabled and set to rdo_Taisyo2, and
                ' the support checkboxes are disabled but not unchecked. rdo_Taisyo1 is left as it
                ' was.
                Case "78"
                    chk_Kyushochinyusyosya.Enabled = False '旧措置入所者
                    lbl_Shikyugendogaku.Enabled = True   '支給限度額基準編入区分
                    grp_TaisyoTaisyogai2.Enabled = True     '対象対象外
                    rdo_Taisyo2.Checked = True
                    chk_Shien1.Enabled = False
                    chk_Shien2.Enabled = False
                ' Any other code enables the limit label and the target/non-target group, resets
                ' both target radio groups to their first option, and enables the support
                ' checkboxes.
                Case Else
                    chk_Kyushochinyusyosya.Enabled = False '旧措置入所者
                    lbl_Shikyugendogaku.Enabled = True   '支給限度額基準編入区分
                    grp_TaisyoTaisyogai2.Enabled = True     '対象対象外
                    rdo_Taisyo2.Checked = True
                    rdo_Taisyo1.Checked = True
                    chk_Shien1.Enabled = True
                    chk_Shien2.Enabled = True
            End Select
            ' After the per-kind settings, the start date is cleared and its era set to index 1,
            ' the same defaults that ClearGrpTouroku applies.
            idt_KikanStart.DominicalDate = String.Empty
            idt_KikanStart.Gengou.SelectedIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' サービスの情報を画面にセットします。
    ''' </summary>
    ''' <param name="service">サービスTO</param>
    Friend Sub SetService(ByVal service As Business.Master.TO.CareService, ByVal strIsRef As Boolean, ByVal isCopyFlag As Boolean) Implements IServiceRegister.SetService
        ' Delegates to the four-argument SetService overload, inserting False as the second
        ' argument, so strIsRef and isCopyFlag move to the third and fourth positions.
        Call SetService(service, False, strIsRef, isCopyFlag)
    End Sub

#End Region

End Class
End Namespace
