Imports UI.EMPF
Imports UI.USV
Imports Shisetsu = Business.Master.TO.JigyosyoShisetsuRirekiTO
Imports Service = Business.Master.TO.ServiceRirekiTO
Imports SvTani = Business.Master.TO.ServiceTaniRirekiTO
Imports _99_CMN

Namespace UI.SCR
Partial Public Class SogojigyoServiceControl
    Inherits UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' This sets up the entry group for adding a new service. The steps run in a fixed order: clear
    ''' the values first, then set enabled states by tab and import state, then style the
    ''' labels from those states, and last lower the copy flag.
    ''' </summary>
    Friend Sub SetInsertMode() Implements IServiceRegister.SetInsertMode
        '各グループの初期化を行う
        Me.ClearGrpTouroku()

        ' Each call to IsImported below asks the controller again rather than reusing an earlier
        ' answer.
        Dim myController As New Controller.Master.ServiceMasterController

        ' The 定率定額 tab always takes this first branch, whatever the import state. If the
        ' data is imported and the tab is neither 定率定額 nor 独自, neither branch runs, so
        ' enable states and colours are left as they were except for the settings further down.
        If myController.IsImported(False) = False OrElse _
            Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then

            ' Everything is enabled first, and the lines below then disable the specific
            ' exceptions. Reversing this order would re-enable those fields.
            Me.setEnable(True)
            Me.SetAllControlBackColor(Color.White)
            Me.SetRadioButtonBackgroundColor(Color.White)

            'フォーカスを先頭項目へ
            Me.ActiveControl = Me.icmb_Code

            '「給付率」を使用不可
            Me.inm_Kyufuritsu.Enabled = False

            '「利用者負担額」を使用不可
            Me.inm_RiyosyaFtnGaku.Enabled = False

            '略称対象チェックを使用可
            Me.SetEnabledAbbreviate(True)
        ElseIf Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then

            'グループ「登録」を有効
            Me.grp_Touroku.Enabled = True
            '「マスタ表示」ボタンを無効
            Me.btn_DispMaster.Enabled = False
            '「被保険者の範囲」グループを無効（TabStop無しのため後で背景色対応必要）
            grp_Hihokensya.Enabled = False
            ' Disabling these groups also disables their child controls. Their background colour
            ' is set later by SetAllControlBackColor.
            grp_Santei.Enabled = False
            grp_Option.Enabled = False
            '「回数」「単位数」を使用不可
            Me.inm_Kaisu.Enabled = False
            Me.inm_Tani.Enabled = False
            '以下のラベルを有効にする
            Me.lbl_ShuruiCode.Enabled = True
            Me.lbl_KomokuCode.Enabled = True
            Me.lbl_Ryakusyo.Enabled = True
            Me.lbl_NengetsuKikan.Enabled = True
            Me.lbl_TokusyuKubun.Enabled = True
            '「略称」「期間」を追加モード時、使用不能
            Me.ied_ServiceRyakusyo.Enabled = False
            Me.idt_KikanEnd.Enabled = False
            ' The code is the only editable key field here. The start month stays locked.
            Me.icmb_Code.Enabled = True
            Me.ied_Code.Enabled = False
            Me.idt_KikanStart.Enabled = False

            '略称対象チェックを使用不可
            Me.SetEnabledAbbreviate(False)

            '「特殊区分」を使用不可
            Me.icmb_Kubun.Enabled = False
            '支給限度額を使用不可
            Me.lbl_Shikyugendogaku.Enabled = False
            'グループ単位数を使用不可
            Me.grp_TaisyoTaisyogai2.Enabled = False
            ' The group is disabled, so this radio button keeps its default value and the user
            ' cannot change it.
            Me.rdo_Taisyo2.Checked = True
            Me.inm_Kyufuritsu.Enabled = False
            Me.inm_RiyosyaFtnGaku.Enabled = False

            'グループ「各項目」(左下)の背景色を白
            Me.SetAllControlBackColor(Color.White)
            '「対象・対象外(単位数以外)」の背景色を白
            Me.SetRadioButtonBackgroundColor(Color.White)
            'フォーカスを先頭項目へ
            Me.ActiveControl = Me.icmb_Code
        End If

        ' This block runs after the enable settings and overrides them. It also resets 給付率 to "0"
        ' even in copy and insert paths that have just cleared it. On the 定率定額 tab it
        ' disables fields that setEnable(True) turned on.
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.みなし Then
            Me.inm_Kyufuritsu.Text = "0"
            Me.inm_Kyufuritsu.Enabled = False
            Me.inm_RiyosyaFtnGaku.Enabled = False
        ElseIf Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then
            Me.inm_Kyufuritsu.Text = "0"
            Me.inm_Kyufuritsu.Enabled = False
            Me.inm_RiyosyaFtnGaku.Enabled = False
        ElseIf Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then
            ' Only the 定率定額 tab locks 保険費用 and both burden rates here. The other tabs
            ' leave them as the branch above set them.
            Me.icmb_Kubun.Enabled = False
            Me.inm_Rate.Enabled = False
            Me.inm_Rate2.Enabled = False
        End If

        '保険費用の選択肢を再設定
        Me.icmb_Kubun.Clear()
        ' The 保険費用 list is emptied and refilled on every mode change. Any selection made before is
        ' therefore not carried over.
        Me.SetKubunData()

        '総合事業サービスの場合
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then

            ' The imported branch below reads the Enabled state of icmb_Code, idt_KikanStart and
            ' inm_Tani to decide which labels look required, so it must stay after the enable
            ' settings above. For an imported 独自-tab service in insert mode, icmb_Code is enabled
            ' while idt_KikanStart and inm_Tani are not, so only lbl_ShuruiCode turns Lime and
            ' bold.
            If myController.IsImported(False) = False Then
                'インポートされていない場合、以下を必須項目にする（背景色 → Lime、文字 → 太字）
                Me.lbl_ShuruiCode.BackColor = Color.Lime
                Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_KomokuCode.BackColor = Color.Lime
                Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_Ryakusyo.BackColor = Color.Lime
                Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_NengetsuKikan.BackColor = Color.Lime
                Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_SanteiTani.BackColor = Color.Lime
                Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                ' Color 192,255,255 with the regular-weight font is the style this control uses
                ' for a label that is not required. Lime with bold marks a required one. The same
                ' pair is used throughout these methods.
                Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_Taisyousya.Visible = True
                Me.lbl_Tanisu.BackColor = Color.Lime
                Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                'インポート済みの場合、入力可能な項目のみ必須項目にする

                If Me.icmb_Code.Enabled = True Then
                    Me.lbl_ShuruiCode.BackColor = Color.Lime
                    Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If

                Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                If Me.idt_KikanStart.Enabled = True Then
                    Me.lbl_NengetsuKikan.BackColor = Color.Lime
                    Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If
                Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                ' The 対象者 label is hidden only for an imported 独自-tab service. Every other path in
                ' this method shows it.
                Me.lbl_Taisyousya.Visible = False
                If Me.inm_Tani.Enabled = True Then
                    Me.lbl_Tanisu.BackColor = Color.Lime
                    Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If
            End If
            '総合事業サービス以外の場合
        Else

            '以下を必須項目にする（背景色 → Lime、文字 → 太字）

            Me.lbl_ShuruiCode.BackColor = Color.Lime
            Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_KomokuCode.BackColor = Color.Lime
            Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_Ryakusyo.BackColor = Color.Lime
            Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_NengetsuKikan.BackColor = Color.Lime
            Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_SanteiTani.BackColor = Color.Lime
            Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_Taisyousya.Visible = True
            Me.lbl_Tanisu.BackColor = Color.Lime
            Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

        End If

        'オプションサービスの場合、給付率の入力可否に応じてラベルを設定
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then

            ' On the 定率定額 tab, inm_Kyufuritsu was disabled in the first branch and nothing
            ' since has enabled it, so in insert mode the label always ends up in the plain style.
            If Me.inm_Kyufuritsu.Enabled = True Then
                Me.lbl_Kyufuritsu.BackColor = Color.Lime
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_Kyufuritsu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        End If

        'コピーモードのフラグをOFF
        Me.isCopy = False

    End Sub

    ''' <summary>
    ''' This mirrors insert mode, with three differences for an imported 独自-tab service: the code is
    ''' locked, the period and 単位数 are editable, and the マスタ表示 button is enabled. It ends with the
    ''' copy flag raised.
    ''' </summary>
    Friend Sub SetCopyMode() Implements IServiceRegister.SetCopyMode
        '各グループを初期化する
        Me.ClearGrpTouroku()

        Dim myController As New Controller.Master.ServiceMasterController

        ' Same rule as insert mode: the 定率定額 tab always takes this branch, and an imported
        ' tab other than 定率定額 or 独自 skips both branches.
        If myController.IsImported(False) = False OrElse _
            Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then

            ' Enable everything first and then make the exceptions. The exceptions must stay after
            ' this call.
            Me.setEnable(True)

            'グループ「各項目」(左下)の背景色を白
            Me.SetAllControlBackColor(Color.White)
            Me.SetRadioButtonBackgroundColor(Color.White)

            'フォーカスを先頭項目へ
            Me.ActiveControl = Me.icmb_Code

            '「給付率」を使用不可
            Me.inm_Kyufuritsu.Enabled = False

            '「利用者負担額」を使用不可
            Me.inm_RiyosyaFtnGaku.Enabled = False

            '略称対象チェックを使用可
            Me.SetEnabledAbbreviate(True)

        ElseIf Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then

            'グループ「登録」を有効
            Me.grp_Touroku.Enabled = True
            '「マスタ表示」ボタンを有効
            Me.btn_DispMaster.Enabled = True
            '「被保険者の範囲」グループを無効
            grp_Hihokensya.Enabled = False
            ' Disabling these groups also disables their child controls, so every entry inside
            ' them is locked in copy mode.
            grp_Santei.Enabled = False
            grp_Option.Enabled = False
            '「回数」を使用不可、「単位数」を使用可
            Me.inm_Kaisu.Enabled = False
            ' This is the reverse of insert mode, where 単位数 is locked. The imported-label step
            ' further down depends on this.
            Me.inm_Tani.Enabled = True
            '以下のラベルを有効にする
            Me.lbl_ShuruiCode.Enabled = True
            Me.lbl_KomokuCode.Enabled = True
            Me.lbl_Ryakusyo.Enabled = True
            Me.lbl_NengetsuKikan.Enabled = True
            Me.lbl_TokusyuKubun.Enabled = True
            '「略称」を使用不能、「期間」を使用可
            Me.ied_ServiceRyakusyo.Enabled = False
            Me.idt_KikanEnd.Enabled = True
            Me.idt_KikanStart.Enabled = True
            ' In copy mode for an imported 独自-tab service the code cannot be changed, and the
            ' lbl_ShuruiCode styling further down depends on this.
            Me.icmb_Code.Enabled = False
            Me.ied_Code.Enabled = False

            '略称対象チェックを使用不可
            Me.SetEnabledAbbreviate(False)

            '「特殊区分」を使用不可
            Me.icmb_Kubun.Enabled = False
            '支給限度額を使用不可
            Me.lbl_Shikyugendogaku.Enabled = False
            'グループ単位数を使用不可
            Me.grp_TaisyoTaisyogai2.Enabled = False
            Me.rdo_Taisyo2.Checked = True
            Me.inm_Kyufuritsu.Enabled = False
            Me.inm_RiyosyaFtnGaku.Enabled = False

            'グループ「各項目」(左下)の背景色を白
            Me.SetAllControlBackColor(Color.White)
            '「対象・対象外(単位数以外)」の背景色を白
            Me.SetRadioButtonBackgroundColor(Color.White)
            'フォーカスを先頭項目へ
            Me.ActiveControl = Me.icmb_Code
        End If

        ' This overrides the enable settings above. On the 定率定額 tab it takes back the three
        ' fields that setEnable(True) enabled.
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.みなし Then
            Me.inm_Kyufuritsu.Text = "0"
            Me.inm_Kyufuritsu.Enabled = False
            Me.inm_RiyosyaFtnGaku.Enabled = False
        ElseIf Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then
            Me.inm_Kyufuritsu.Text = "0"
            Me.inm_Kyufuritsu.Enabled = False
            Me.inm_RiyosyaFtnGaku.Enabled = False
        ElseIf Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then
            Me.icmb_Kubun.Enabled = False
            Me.inm_Rate.Enabled = False
            Me.inm_Rate2.Enabled = False
        End If

        '保険費用の選択肢を再設定
        Me.icmb_Kubun.Clear()
        ' The list is emptied and refilled here, so no earlier selection survives the switch to
        ' copy mode.
        Me.SetKubunData()

        '総合事業サービスの場合
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then

            ' The imported branch reads Enabled states set above, so it must stay after them. In
            ' copy mode for an imported 独自-tab service, icmb_Code is disabled while idt_KikanStart
            ' and inm_Tani are enabled, so lbl_NengetsuKikan and lbl_Tanisu turn Lime and bold and
            ' lbl_ShuruiCode stays plain. This is the reverse of insert mode.
            If myController.IsImported(False) = False Then
                'インポートされていない場合、以下を必須項目にする（背景色 → Lime、文字 → 太字）
                Me.lbl_ShuruiCode.BackColor = Color.Lime
                Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_KomokuCode.BackColor = Color.Lime
                Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_Ryakusyo.BackColor = Color.Lime
                Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_NengetsuKikan.BackColor = Color.Lime
                Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_SanteiTani.BackColor = Color.Lime
                Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_Taisyousya.Visible = True
                Me.lbl_Tanisu.BackColor = Color.Lime
                Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                'インポート済みの場合、入力可能な項目のみ必須項目にする

                If Me.icmb_Code.Enabled = True Then
                    Me.lbl_ShuruiCode.BackColor = Color.Lime
                    Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If

                Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                If Me.idt_KikanStart.Enabled = True Then
                    Me.lbl_NengetsuKikan.BackColor = Color.Lime
                    Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If
                Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                ' As in insert mode, the 対象者 label is hidden only for an imported 独自-tab service.
                Me.lbl_Taisyousya.Visible = False
                If Me.inm_Tani.Enabled = True Then
                    Me.lbl_Tanisu.BackColor = Color.Lime
                    Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If
            End If
            '総合事業サービス以外の場合
        Else

            '以下を必須項目にする（背景色 → Lime、文字 → 太字）

            Me.lbl_ShuruiCode.BackColor = Color.Lime
            Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_KomokuCode.BackColor = Color.Lime
            Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_Ryakusyo.BackColor = Color.Lime
            Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_NengetsuKikan.BackColor = Color.Lime
            Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_SanteiTani.BackColor = Color.Lime
            Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_Taisyousya.Visible = True
            Me.lbl_Tanisu.BackColor = Color.Lime
            Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

        End If

        'オプションサービスの場合、給付率の入力可否に応じてラベルを設定
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then

            ' As in insert mode, inm_Kyufuritsu is always disabled at this point on the 定率定額
            ' tab, so the label always gets the plain style.
            If Me.inm_Kyufuritsu.Enabled = True Then
                Me.lbl_Kyufuritsu.BackColor = Color.Lime
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_Kyufuritsu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        End If

        'コピーモードのフラグをON
        Me.isCopy = True

    End Sub

    ''' <summary>
    ''' This method does not call ClearGrpTouroku or setEnable, so the values on screen are kept.
    ''' Controls it does not touch keep whatever enabled state they had before.
    ''' </summary>
    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode
        'グループ「登録」を有効
        Me.grp_Touroku.Enabled = True
        '「マスタ表示」ボタンを無効
        Me.btn_DispMaster.Enabled = False
        'サービスコードを使用不可
        Me.icmb_Code.Enabled = False
        Me.ied_Code.Enabled = False
        '開始年月を使用不可
        Me.idt_KikanStart.Enabled = False
        '各グループを使用可能にする
        grp_Hihokensya.Enabled = True
        grp_Santei.Enabled = True
        grp_Option.Enabled = True
        '略称は保険者ごとに変更可
        Me.ied_ServiceRyakusyo.Enabled = True
        '給付率、利用者負担額を使用不可
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.みなし Then
            Me.inm_Kyufuritsu.Enabled = False
            Me.inm_RiyosyaFtnGaku.Enabled = False
        End If

        Dim myController As New Controller.Master.ServiceMasterController

        '総合事業サービスの場合
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then

            'インポート済みの場合
            If myController.IsImported(False) = True Then

                Me.inm_Tani.Enabled = True
                Me.idt_KikanEnd.Enabled = True

                '略称を使用不可
                Me.ied_ServiceRyakusyo.Enabled = False

                '対象者のチェックを使用不可
                Me.chk_Jigyotaisyousya.Enabled = False
                Me.chk_Shien1.Enabled = False
                Me.chk_Shien2.Enabled = False
                Me.chk_Kaigo1.Enabled = False
                Me.chk_Kaigo2.Enabled = False
                Me.chk_Kaigo3.Enabled = False
                Me.chk_Kaigo4.Enabled = False
                Me.chk_Kaigo5.Enabled = False
                '単位を使用不可
                Me.icmb_Tani.Enabled = False
                '回数を使用不可
                Me.inm_Kaisu.Enabled = False
                '期間を使用不可
                Me.icmb_KaisuuLmtTrm.Enabled = False
                '保険費用を使用不可
                Me.icmb_Kubun.Enabled = False
                ' This field and the next are locked along with 保険費用 so that the cost settings
                ' cannot be edited one at a time.
                Me.inm_Rate.Enabled = False                 '被保険者負担費用
                Me.inm_Rate2.Enabled = False                '被保険者負担費用

                '支給限度額を使用不可
                Me.lbl_Shikyugendogaku.Enabled = False
                'グループ単位数を使用不可
                Me.grp_TaisyoTaisyogai2.Enabled = False
                Me.rdo_Taisyo2.Checked = True
                Me.lbl_Shikyugendogaku.Enabled = False
                Me.grp_TaisyoTaisyogai2.Enabled = False
            End If

            '給付率を使用不可
            Me.inm_Kyufuritsu.Enabled = False

            '「利用者負担額」を使用不可
            Me.inm_RiyosyaFtnGaku.Enabled = False

            ' The abbreviate check follows the import state: it is locked when the data is
            ' imported and editable otherwise.
            If myController.IsImported(False) = True Then

                '略称対象チェックを使用不可
                Me.SetEnabledAbbreviate(False)

            Else

                '略称対象チェックを使用可
                Me.SetEnabledAbbreviate(True)

            End If

        End If


        '総合事業サービスの場合
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then


            ' Unlike insert and copy mode, this step does not read any control's Enabled state.
            ' The label style depends only on the import state and the tab. The two code
            ' labels are plain in every branch because the code is locked in update mode.
            If myController.IsImported(False) = False Then

                'インポートされていない場合、以下を必須マークにする（背景色 → Lime、文字 → 太字）
                Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_Ryakusyo.BackColor = Color.Lime
                Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_NengetsuKikan.BackColor = Color.Lime
                Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_SanteiTani.BackColor = Color.Lime
                Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_Taisyousya.Visible = True
                Me.lbl_Tanisu.BackColor = Color.Lime
                Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

            Else    'インポート済みの場合
                '以下を必須マークにする（背景色 → Lime、文字 → 太字）
                Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_NengetsuKikan.BackColor = Color.Lime
                Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                ' The 対象者 label is hidden only in this imported 独自-tab branch.
                Me.lbl_Taisyousya.Visible = False
                Me.lbl_Tanisu.BackColor = Color.Lime
                Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

            End If

        Else    '総合事業サービス以外の場合

            '以下を必須マークにする（背景色 → Lime、文字 → 太字）
            Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_Ryakusyo.BackColor = Color.Lime
            Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_NengetsuKikan.BackColor = Color.Lime
            Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_SanteiTani.BackColor = Color.Lime
            Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_Taisyousya.Visible = True
            Me.lbl_Tanisu.BackColor = Color.Lime
            Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

        End If

        'オプションサービスの場合、給付率の入力可否に応じてラベルを設定
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then

            ' Update mode never sets inm_Kyufuritsu.Enabled on the 定率定額 tab, so this label
            ' follows whatever state the field had before the mode switch.
            If Me.inm_Kyufuritsu.Enabled = True Then
                Me.lbl_Kyufuritsu.BackColor = Color.Lime
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_Kyufuritsu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If

        End If

        'オプションサービスの場合、保険費用と被保険者負担費用を使用不可
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then
            ' This runs after the label step, so it does not affect how lbl_Kyufuritsu is styled.
            Me.icmb_Kubun.Enabled = False
            Me.inm_Rate.Enabled = False
            Me.inm_Rate2.Enabled = False
        End If

        '背景色を白にする
        Me.SetAllControlBackColor(Color.White)
        '対象、対象外の背景色を白にする
        Me.SetRadioButtonBackgroundColor(Color.White)

        'コピーモードのフラグをOFF
        Me.isCopy = False

    End Sub


    ''' <summary>
    ''' This resets values only. Enabled states are set by the mode methods that call it. It also
    ''' clears the registration flag and resets the rate helper controls with SetRateControl(False,
    ''' 0).
    ''' </summary>
    Friend Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku
        '各コントロールの初期化

        'サービスコード
        Me.icmb_Code.SelectedIndex = -1
        'サービスコード
        Me.ied_Code.Text = String.Empty
        '略称
        Me.ied_ServiceRyakusyo.Text = String.Empty
        '単位
        Me.inm_Tani.Text = "0"
        '略称対象チェック
        Me.chk_Abbreviate.Checked = False
        ' 開始年月
        Me.idt_KikanStart.DominicalDate = String.Empty
        ' The start month is emptied, but its Gengou list is left with the entry at index 1
        ' selected, not with no selection.
        Me.idt_KikanStart.Gengou.SelectedIndex = 1
        ' The default end month depends on the tab. The みなし tab gets the
        ' fixed value below, and every other tab gets the maximum month from DateUtil.
        Select Case Me.sogojigyoTab
            Case Business.Master.TO.EnterpriseServiceType.みなし
                ' This fixed value applies only to this tab. Any other tab falls through
                ' to the maximum month.
                Me.idt_KikanEnd.DominicalDate = "202103"
            Case Else
                ' 終了年月
                Me.idt_KikanEnd.DominicalDate = Util.DateUtil.GetMaxDominicalMonth()
        End Select

        'ｻｰﾋﾞｽ事業対象者
        Me.chk_Jigyotaisyousya.Checked = False
        '要支援1
        Me.chk_Shien1.Checked = False
        '要支援2
        Me.chk_Shien2.Checked = False
        '要介護1
        Me.chk_Kaigo1.Checked = False
        '要介護2
        Me.chk_Kaigo2.Checked = False
        '要介護3
        Me.chk_Kaigo3.Checked = False
        '要介護4
        Me.chk_Kaigo4.Checked = False
        '要介護5
        Me.chk_Kaigo5.Checked = False

        '単位　プルダウン
        Me.icmb_Tani.SelectedIndex = -1
        '回数
        Me.inm_Kaisu.Text = "0"
        '期間  プルダウン
        Me.icmb_KaisuuLmtTrm.SelectedIndex = -1


        '保険者―第一
        ' 保険費用
        Me.icmb_Kubun.SelectedIndex = -1
        '被保険者負担費用
        Me.inm_Rate.Text = "0"
        '対象・対象外(単位数以外)
        Me.rdo_Taisyo2.Checked = True

        '保険者―第二
        '被保険者負担費用
        Me.inm_Rate2.Text = "0"

        '給付率
        Me.inm_Kyufuritsu.Text = "0"
        ' 利用者負担額
        Me.inm_RiyosyaFtnGaku.Text = "0"


        '登録フラグを初期状態に戻す
        Me.regist = False

        ' 給付率の補助項目制御メソッドを呼び出し
        Me.SetRateControl(False, RateControlID.MD)

    End Sub

End Class
End Namespace
