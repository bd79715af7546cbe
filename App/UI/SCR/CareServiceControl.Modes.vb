' Switches the care-service registration panel between its screen modes through the
' IServiceRegister members, so the hosting screen can ask for the service type and whether
' registration is allowed. SetDefaultMode and SetInsertMode both begin with ClearGrpTouroku, so
' each starts from blank entries and a False regist flag. SetCopyMode reuses the insert state, and
' SetUpdateMode locks the key entries of a loaded record. SetServiceMode then narrows which groups
' are usable for the selected service kind. Entries the user must fill are shown as lime labels in
' bold, and the others as light cyan labels in regular weight.
Imports Business.Master.TO

Namespace UI.SCR
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "ServiceRegister実装"

    ''' <summary>
    ''' 登録用のサービス種類を返します。
    ''' </summary>
    ''' <returns>登録用のサービス種類</returns>
    Friend Function GetServiceType() As ServiceType Implements IServiceRegister.GetServiceType
        ' This panel always registers care services.
        Return ServiceType.CARE
    End Function

    ''' <summary>
    ''' 登録が可能かどうかを返します
    ''' </summary>
    ''' <returns>登録可能であればTrueそうでなければFalse</returns>
    Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist
        ' CheckData sets this flag and ClearGrpTouroku resets it to False.
        Return regist
    End Function

    ''' <summary>
    ''' 初期状態にする
    ''' </summary>
    Friend Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode
        'サービス登録の内容をクリア
        ClearGrpTouroku()
        ' Nothing in the group can be edited until insert, copy or update mode is set.
        Me.grp_Touroku.Enabled = False
        ' The radio-button colour is applied after the blanket colour, so the light green is the
        ' colour the radio buttons keep.
        Me.SetAllControlBackColor(Color.White)
        'すべてのラジオボタンの背景色を薄緑にする
        Me.SetRadioButtonBackgroundColor(Color.FromArgb(192, 255, 192))
        'ラベル背景色とフォント
        Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
        ' Each assignment creates a new Font. A light cyan label with regular weight marks an
        ' entry that is not required, while the insert and update modes use lime and bold for
        ' required entries.
        Me.lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ShisetuRukei.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!)
        ' The target label is hidden while nothing can be edited, and SetInsertMode and
        ' SetUpdateMode show it again.
        Me.lbl_Taisyousya.Visible = False
    End Sub

    ''' <summary>
    ''' 新規作成状態にする
    ''' </summary>
    Friend Sub SetInsertMode() Implements IServiceRegister.SetInsertMode
        'サービス登録の内容をクリア
        ClearGrpTouroku()
        '「サービス登録」に属するコントロールの使用を可能にする
        Me.grp_Touroku.Enabled = True
        ' Insert mode enables every group broadly, and SetServiceMode later disables the parts
        ' that do not apply to the chosen kind.
        Me.grp_Hihokensya.Enabled = True
        Me.grp_Santei.Enabled = True
        Me.grp_Option.Enabled = True
        Me.grp_KijunTeiinChokaKetsujo.Enabled = True
        Me.inm_Kaisu.Enabled = True
        ' The external-service group starts disabled, and SetServiceMode enables it only when the
        ' selected kind's summary pattern is "2".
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
        ' The deduction check and the condition and category combos stay disabled until a
        ' service kind is picked.
        Me.chk_Kyushochinyusyosya.Enabled = False
        Me.icmb_Jyoken.Enabled = False
        Me.icmb_Kubun.Enabled = False
        Me.lbl_Shikyugendogaku.Enabled = True
        Me.lbl_ServiceNissu.Enabled = True
        Me.grp_TaisyoTaisyogai.Enabled = True
        Me.grp_TaisyoTaisyogai2.Enabled = True
        ' Both target radio buttons start checked, matching the defaults ClearGrpTouroku sets.
        Me.rdo_Taisyo2.Checked = True
        Me.rdo_Taisyo1.Checked = True
        Me.lbl_ShisetuRukei.Enabled = True
        ' The facility combo stays disabled and its label stays light cyan until SetServiceMode
        ' sees kind "23", "26" or "53".
        Me.icmb_ShisetuRukei.Enabled = False
        Me.SetAllControlBackColor(Color.White)
        Me.SetRadioButtonBackgroundColor(Color.White)
        ' Focus starts on the kind combo, the first required entry of a new record.
        Me.ActiveControl = Me.icmb_Code
        ' Kind, item code, name, period, calculation unit and units are marked as required for a
        ' new record. The facility label and the remarks label keep the non-required style.
        Me.lbl_ShuruiCode.BackColor = Color.Lime
        Me.lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.lbl_KomokuCode.BackColor = Color.Lime
        Me.lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.lbl_Ryakusyo.BackColor = Color.Lime
        Me.lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.lbl_NengetsuKikan.BackColor = Color.Lime
        Me.lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.lbl_SanteiTani.BackColor = Color.Lime
        Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.lbl_ShisetuRukei.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Taisyousya.Visible = True
        Me.lbl_Tanisu.BackColor = Color.Lime
        Me.lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!)
    End Sub

    ''' <summary>
    ''' 複写作成状態にする
    ''' </summary>
    Friend Sub SetCopyMode() Implements IServiceRegister.SetCopyMode
        ' A copy starts from the same screen state as a new entry. SetService then fills it from
        ' the copied record.
        SetInsertMode()
    End Sub

    ''' <summary>
    ''' 更新できる状態にする
    ''' </summary>
    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode
        'サービス登録の内容の操作を有効にする
        Me.grp_Touroku.Enabled = True
        ' On update, the kind, item code and start month cannot be changed. Every other entry
        ' stays editable.
        Me.icmb_Code.Enabled = False
        ' The update state does not clear the entries, so the loaded record's values stay in the
        ' locked fields.
        Me.ied_Code.Enabled = False
        Me.idt_KikanStart.Enabled = False
        Me.SetAllControlBackColor(Color.White)
        Me.SetRadioButtonBackgroundColor(Color.White)
        Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Ryakusyo.BackColor = Color.Lime
        Me.lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.lbl_NengetsuKikan.BackColor = Color.Lime
        Me.lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        ' Enabled reads False when the combo or any container around it is disabled, so the state
        ' left for the loaded kind decides whether the unit label is marked as required.
        If Me.icmb_Tani.Enabled Then
            Me.lbl_SanteiTani.BackColor = Color.Lime
            Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Else
            Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!)
        End If
        Me.lbl_Taisyousya.Visible = True
    End Sub

    ''' <summary>
    ''' サービス登録内容を初期状態に戻す
    ''' </summary>
    Friend Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku
        ' Every entry goes back to its empty default: selections become -1, texts become empty and
        ' numeric texts become "0".
        Me.icmb_Code.SelectedIndex = -1
        Me.ied_Code.Text = String.Empty
        Me.icmb_GaibuCode.SelectedIndex = -1
        Me.ied_ServiceRyakusyo.Text = String.Empty
        ' The numeric entries get the text "0" rather than an empty string, so they show a zero
        ' value.
        Me.inm_Tani.Text = "0"
        Me.chk_Abbreviate.Checked = False
        ' The start month is emptied with the era combo at index 1, and the end month gets the
        ' latest allowed month.
        Me.idt_KikanStart.DominicalDate = String.Empty
        Me.idt_KikanStart.Gengou.SelectedIndex = 1
        Me.idt_KikanEnd.DominicalDate = Util.DateUtil.GetMaxDominicalMonth()
        Me.chk_Kaigo1.Checked = False
        Me.chk_Kaigo2.Checked = False
        Me.chk_Kaigo3.Checked = False
        Me.chk_Kaigo4.Checked = False
        Me.chk_Kaigo5.Checked = False
        Me.chk_Higaito.Checked = False
        Me.chk_Kyushochinyusyosya.Checked = False
        Me.icmb_Tani.SelectedIndex = -1
        Me.icmb_Kikan.SelectedIndex = -1
        Me.inm_Kaisu.Text = "0"
        ' The radio buttons are reset by checking the default button of each group, never by
        ' unchecking.
        Me.rdo_Taisyo1.Checked = True
        Me.rdo_Taisyo2.Checked = True
        Me.rdo_Kijun.Checked = True
        Me.rdo_DpcNasi.Checked = True
        ' The condition, category and facility lists are emptied, not just deselected. They are
        ' filled again when a kind is selected.
        Me.icmb_Jyoken.Clear()
        Me.icmb_Kubun.Clear()
        Me.icmb_ShisetuRukei.Clear()
        ' With regist False, CanRegist reports that nothing can be registered until the flag is
        ' set again.
        Me.regist = False
        '特殊設定分の制御を初期化
        SetRateControl(False, RateControlID.MD)
    End Sub

#End Region

#Region "画面制御"

    ''' <summary>
    ''' 略称の作成機能を使用可能にするかを設定する
    ''' </summary>
    ''' <param name="allow">使用可能にする場合はTrue</param>
    Private Sub SetEnabledAbbreviate(ByVal allow As Boolean)
        ' Disabling also unchecks, so a disabled box never keeps a checked value.
        Me.chk_Abbreviate.Enabled = allow
        If allow = False Then
            Me.chk_Abbreviate.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' 単位・期間と回数を初期状態に戻す
    ''' </summary>
    Private Sub ClearGrpCalc()
        ' The count entry is enabled as well as zeroed, so it is editable again whatever state it
        ' was left in.
        Me.icmb_Tani.SelectedIndex = -1
        Me.icmb_Kikan.SelectedIndex = -1
        Me.inm_Kaisu.Enabled = True
        Me.inm_Kaisu.Text = "0"
    End Sub

    ''' <summary>
    ''' サービス種類毎に行う画面の制御
    ''' </summary>
    Private Sub SetServiceMode()
        ' The common enables run before the Select Case, so switching from kind "43", which
        ' disables the recipient, calculation and option groups, to any other kind makes those
        ' groups usable again.
        Me.grp_Hihokensya.Enabled = True
        Me.grp_Santei.Enabled = True
        Me.grp_Option.Enabled = True
        Me.grp_TaisyoTaisyogai.Enabled = True
        Me.lbl_ServiceNissu.Enabled = True
        Me.lbl_ShuruiCode.Enabled = True
        Me.lbl_KomokuCode.Enabled = True
        Me.lbl_Ryakusyo.Enabled = True
        Me.lbl_NengetsuKikan.Enabled = True
        Me.ied_ServiceRyakusyo.Enabled = True
        Me.idt_KikanEnd.Enabled = True
        Me.rdo_Kijun.Checked = True

        ' The kind is read once and used by both Select Case blocks and by the summary-pattern
        ' check.
        Dim kind As ServiceKind = GetSelectedServiceKind()
        Select Case kind.GetServiceKindCode()
            ' For these kinds the deduction check and the limit label are disabled, and the second
            ' target group is locked on 対象外. Kind "53" also reaches the facility case below, so it
            ' both forces 対象外 and enables the facility combo.
            Case "31", "32", "52", "53"
                Me.chk_Kyushochinyusyosya.Enabled = False
                Me.lbl_Shikyugendogaku.Enabled = False
                Me.grp_TaisyoTaisyogai2.Enabled = False
                Me.rdo_Taisyogai2.Checked = True
            Case "33"
                Me.chk_Kyushochinyusyosya.Enabled = False
                Me.lbl_Shikyugendogaku.Enabled = True
                Me.grp_TaisyoTaisyogai2.Enabled = True
                Me.rdo_Taisyo2.Checked = True
            ' This branch does not set the deduction check, the limit label or the second target
            ' group, so they keep whatever state the previous kind left them in.
            Case "43"
                Me.grp_Hihokensya.Enabled = False
                Me.grp_Santei.Enabled = False
                Me.rdo_Taisyogai2.Checked = True
                Me.grp_Option.Enabled = False
            ' Kind "51" is the only kind that enables the deduction check, and it still forces the
            ' second target group to 対象外.
            Case "51"
                Me.chk_Kyushochinyusyosya.Enabled = True
                Me.lbl_Shikyugendogaku.Enabled = False
                Me.grp_TaisyoTaisyogai2.Enabled = False
                Me.rdo_Taisyogai2.Checked = True
            ' Any other kind enables the limit label and the second target group, and checks 対象 in
            ' both target groups.
            Case Else
                Me.chk_Kyushochinyusyosya.Enabled = False
                Me.lbl_Shikyugendogaku.Enabled = True
                Me.grp_TaisyoTaisyogai2.Enabled = True
                Me.rdo_Taisyo2.Checked = True
                Me.rdo_Taisyo1.Checked = True
        End Select

        ' The target and unit labels are required only while the care-recipient group is in use.
        If Me.grp_Hihokensya.Enabled Then
            Me.lbl_Taisyousya.BackColor = Color.Lime
            Me.lbl_Taisyousya.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Me.lbl_SanteiTani.BackColor = Color.Lime
            Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Else
            Me.lbl_Taisyousya.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Taisyousya.Font = New Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!)
        End If

        '外部サービスの場合のみ外部サービスコードを表示
        If kind.GetSummaryPattern().Equals("2") Then
            Me.grp_GaibuService.Enabled = True
        Else
            ' The external code is deselected for other kinds, so a code picked under a previous
            ' external kind does not stay selected.
            Me.grp_GaibuService.Enabled = False
            Me.icmb_GaibuCode.SelectedIndex = -1
        End If

        ' The facility combo is enabled for kinds "23", "26" and "53" only, and its label shows as
        ' required exactly when the combo is enabled.
        Select Case kind.GetServiceKindCode()
            Case "23", "26", "53"
                Me.icmb_ShisetuRukei.Enabled = True
                Me.lbl_ShisetuRukei.BackColor = Color.Lime
                Me.lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Case Else
                Me.icmb_ShisetuRukei.Enabled = False
                Me.lbl_ShisetuRukei.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!)
        End Select
    End Sub

#End Region

End Class
End Namespace
