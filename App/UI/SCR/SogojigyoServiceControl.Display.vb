' Fills the service register control's input fields from a service record, decides which fields
' can be edited, and styles the labels so that lime with bold text marks a required entry and pale
' cyan with regular text marks one that is not. SetService is the entry point through
' IServiceRegister. It has SetServiceDetail select the matching kind and copy the record's values,
' then runs setRateEnable, applies the reference-mode lock and colors three combos.
' SetServiceDetail reads the shared fields sogojigyoTab, isCopy and dispMasterFlag together with
' the master-import state to choose both whether to load values and which layout to apply, and it
' clears dispMasterFlag when it finishes. SetMasterMode and SetEnabledAbbreviate give the fixed
' master layout, and SetDispMasterButton enables the master button only when a master is imported
' and a kind is selected.
Imports Business.Master.TO
Imports UI.Util

Namespace UI.SCR
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister



    '-------------------------------------------------------------------------------
    ' 略称チェックの使用可否を設定
    '-------------------------------------------------------------------------------
    Private Sub SetEnabledAbbreviate(ByVal allow As Boolean)

        ' The enabled state follows allow. A disabled checkbox is also unchecked, so no
        ' abbreviation choice carries over from an earlier state.
        chk_Abbreviate.Enabled = allow
        If Not allow Then
            chk_Abbreviate.Checked = False
        End If

        ' A new controller is created on each call only to ask whether the service master has been
        ' imported. That answer is what separates the 独自-tab case below from the normal case.
        Dim masterController As New Controller.Master.ServiceMasterController

        ' On the 独自 tab with the master imported, the checkbox is disabled even when allow is
        ' True. Its checked state is only cleared when allow is False, so in this case an existing
        ' check is kept.
        If sogojigyoTab = EnterpriseServiceType.独自 AndAlso masterController.IsImported(False) Then
            chk_Abbreviate.Enabled = False
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' 編集モードをマスタ用に設定
    '-------------------------------------------------------------------------------
    Private Sub SetMasterMode()

        '総合事業の場合
        '編集可否の設定
        '編集対象項目の設定
        icmb_Code.Enabled = False
        ' Master mode locks the identifying inputs (item code, abbreviation) and the insured,
        ' calculation and option groups. Only the unit count and the period stay editable, so
        ' those are the only values that can change for a master row.
        ied_Code.Enabled = False
        ied_ServiceRyakusyo.Enabled = False
        grp_Hihokensya.Enabled = False
        grp_Santei.Enabled = False
        grp_Option.Enabled = False

        '単位数は活性
        inm_Tani.Enabled = True

        idt_KikanStart.Enabled = True
        idt_KikanEnd.Enabled = True
        ' Passing False both disables and unchecks the abbreviation checkbox, so a row in master
        ' mode never keeps an abbreviation flag.
        SetEnabledAbbreviate(False)

        '限度額控除後自己負担額
        inm_Kyufuritsu.Enabled = False
        ' The benefit rate and the user charge are locked here. This decides the style of the 定率定額
        ' label further down.
        inm_RiyosyaFtnGaku.Enabled = False


        '色設定（対象者マスタでは必須ではないので設定しない）
        '-----------------種類コード------------------
        If icmb_Code.Enabled = True Then
            lbl_ShuruiCode.BackColor = System.Drawing.Color.Lime
            lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            ' Because icmb_Code was disabled at the top of this method, this is the style the kind
            ' code label gets in master mode.
            lbl_ShuruiCode.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If
        '-----------------項目コード------------------
        lbl_KomokuCode.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        ' The item code and abbreviation labels use the plain style because their inputs were
        ' locked above.
        lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        '-----------------略称------------------------
        lbl_Ryakusyo.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        '------------------年月期間：開始---------------
        If idt_KikanStart.Enabled = True Then
            ' idt_KikanStart was enabled above, so in master mode the period label is marked as
            ' required.
            lbl_NengetsuKikan.BackColor = System.Drawing.Color.Lime
            lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_NengetsuKikan.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If
        '------------------算定単位-------------------
        lbl_SanteiTani.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        ' The calculation unit and count limit labels stay plain in master mode, matching the
        ' disabled grp_Santei.
        lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        '------------------回数上限期間---------------
        lbl_KaisuuLmtTrm.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        '基本タブ
        If sogojigyoTab = EnterpriseServiceType.独自 Then
            ' The target label is hidden on the 独自 tab.
            lbl_Taisyousya.Visible = False
            '単位数（あってもなくても算定単位を持っているため）
            If inm_Tani.Enabled = True Then
                ' inm_Tani was enabled earlier in this method, so on the 独自 tab the unit count
                ' label ends up marked as required.
                lbl_Tanisu.BackColor = System.Drawing.Color.Lime
                lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                lbl_Tanisu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        Else
            ' On tabs other than the 独自 one, the unit count is always marked as required and
            ' the target label is shown.
            lbl_Taisyousya.Visible = True
            lbl_Tanisu.BackColor = System.Drawing.Color.Lime
            lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        End If
        '特定入所のときだけ色がつく
        If sogojigyoTab = EnterpriseServiceType.定率定額 Then
            ' inm_Kyufuritsu was disabled earlier, so on the 定率定額 tab the benefit rate label gets
            ' the plain style. On other tabs this label keeps whatever style it already had.
            If inm_Kyufuritsu.Enabled = True Then
                lbl_Kyufuritsu.BackColor = System.Drawing.Color.Lime
                lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                lbl_Kyufuritsu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        End If

        ' The kind combo is disabled above, so SetComboBoxBackColor gives it SystemColors.Control,
        ' not white.
        SetComboBoxBackColor(System.Drawing.Color.White, icmb_Code)
    End Sub

    '-------------------------------------------------------------------------------
    ' [マスタ取りこむボタン]の使用可否を設定
    '-------------------------------------------------------------------------------
    Private Sub SetDispMasterButton()

        Dim masterController As New Controller.Master.ServiceMasterController


        ' Both conditions must hold. If no master is imported, or no kind is selected in
        ' icmb_Code, the master button is disabled.
        If masterController.IsImported(False) = True AndAlso icmb_Code.SelectedItem IsNot Nothing Then
            btn_DispMaster.Enabled = True
        Else
            btn_DispMaster.Enabled = False
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' サービス内容の設定
    '-------------------------------------------------------------------------------
    Friend Sub SetService(ByVal service As CareService, ByVal strIsRef As Boolean, ByVal isCopyFlag As Boolean) Implements IServiceRegister.SetService
        ' SetServiceDetail runs first so that the kind selection, field values and tab-specific
        ' enabled states are in place before setRateEnable runs and before the reference-mode
        ' block below overrides the label styles.
        SetServiceDetail(service)
        setRateEnable()

        ' ★追加 20100121 参照モードのときの分岐
        If strIsRef Then
            ' In reference mode the grp_Touroku group is disabled. The labels listed below are
            ' reset to the plain style and the target label is hidden, replacing whatever
            ' SetServiceDetail chose for them.
            grp_Touroku.Enabled = False

            ' 色設定
            lbl_Ryakusyo.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_Tanisu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_NengetsuKikan.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_SanteiTani.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_KaisuuLmtTrm.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            lbl_Taisyousya.Visible = False
            lbl_Kyufuritsu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        End If
        ' These three combos get the white background call on every path, after any reference-mode
        ' lock has been applied.
        Me.SetComboBoxBackColor(System.Drawing.Color.White, Me.icmb_Tani)
        Me.SetComboBoxBackColor(System.Drawing.Color.White, Me.icmb_KaisuuLmtTrm)
        Me.SetComboBoxBackColor(System.Drawing.Color.White, Me.icmb_Kubun)
    End Sub

    '-------------------------------------------------------------------------------
    ' サービス明細の設定
    '-------------------------------------------------------------------------------
    Private Sub SetServiceDetail(ByVal service As EnterpriseService)
        'サービス種類コード振り分け
        For i As Integer = 0 To Me.icmb_Code.Items.Count - 1

            'サービス内容(service)の種類コード と同じ種類コードなら、選択する
            If CType(icmb_Code.SubItems(i), ServiceKind).GetServiceKindCode.Equals(service.GetServiceKindCode) Then
                ' The handler is detached while the index is set, so selecting the matching kind
                ' from code does not run icmb_Code_SelectedIndexChanged. It is reattached right
                ' after. Exit For stops at the first match. If no item matches, the current
                ' selection is left unchanged.
                RemoveHandler Me.icmb_Code.SelectedIndexChanged, AddressOf icmb_Code_SelectedIndexChanged
                Me.icmb_Code.SelectedIndex = i
                AddHandler Me.icmb_Code.SelectedIndexChanged, AddressOf icmb_Code_SelectedIndexChanged
                Exit For

            End If

        Next


        ' The controller is kept in sMasterChk because the import state is checked again when the
        ' field layout is chosen below.
        Dim sMasterChk As New Controller.Master.ServiceMasterController()
        ' Field values are loaded unless every condition here holds: the service master is
        ' imported, the tab is the 独自 one, the load did not come from the master button, the
        ' screen was opened as a copy, and the kind code is not "AF". In that one case the fields
        ' keep their current contents, and the locked layout further down asks the user to pull
        ' the values in with the master button.
        If Not (sMasterChk.IsImported(False) AndAlso sogojigyoTab = EnterpriseServiceType.独自 AndAlso _
            Not dispMasterFlag AndAlso isCopy AndAlso _
            service.GetServiceKindCode <> "AF") Then

            'サービス内容を表示する

            Me.ied_Code.Text = service.GetServiceItemCode()
            Me.ied_ServiceRyakusyo.Text = service.GetServiceName()
            ' serviceNameMoto holds the name as it was loaded, separately from the text box, which
            ' the user can edit.
            serviceNameMoto = service.GetServiceName()                      'serviceNameMotoを設定する

            ' Only the first six characters of the numeric start and end dates are passed to the
            ' date controls, so a number such as 20150401 would arrive as 201504. A numeric date
            ' with fewer than six characters would make Substring throw
            ' ArgumentOutOfRangeException.
            idt_KikanStart.DominicalDate = Util.DateUtil.ToNumberDate(service.GetStartDate()).ToString().Substring(0, 6)
            idt_KikanEnd.DominicalDate = Util.DateUtil.ToNumberDate(service.GetEndDate()).ToString().Substring(0, 6)
            'マスタコピー

            Me.chk_Jigyotaisyousya.Checked = service.GetJigyoTaisyo.Equals("1")
            '支援１
            chk_Shien1.Checked = service.GetNeedOfSupport1.Equals("1")
            '支援２
            chk_Shien2.Checked = service.GetNeedOfSupport2.Equals("1")
            '介護
            chk_Kaigo1.Checked = service.GetNeedOfCare1.Equals("1")
            ' Each eligibility checkbox is checked only when its flag equals "1". Any other value
            ' leaves it unchecked.
            chk_Kaigo2.Checked = service.GetNeedOfCare2.Equals("1")
            chk_Kaigo3.Checked = service.GetNeedOfCare3.Equals("1")
            chk_Kaigo4.Checked = service.GetNeedOfCare4.Equals("1")
            chk_Kaigo5.Checked = service.GetNeedOfCare5.Equals("1")

            '算定単位
            Me.icmb_Tani.SelectedIndex = GetSelectedComboIndex(Me.icmb_Tani, service.GetCalcUnit)
            '算定上限
            Me.inm_Kaisu.Text = service.GetLimitCount.ToString
            '算定期間
            Me.icmb_KaisuuLmtTrm.SelectedIndex = GetSelectedComboIndex(Me.icmb_KaisuuLmtTrm, service.GetCalcPriod)


            ' addItemForService fills icmb_Kubun for this service before the index lookup, so the
            ' lookup searches the freshly filled list.
            Dim masterctl As New Controller.Master.ServiceMasterDataController
            '区分コンボ設定
            masterctl.addItemForService(service, icmb_Kubun)
            ' The resulting SelectedIndex decides where the stored unit value goes. Index -1 puts
            ' it as a plain unit count in inm_Tani. Any other index sends it to inm_Rate,
            ' formatted by the code groups below.
            Me.icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(Me.icmb_Kubun, service)

            '単位／率入力


            'マスタ参照する場合とそうでない場合
            If Me.icmb_Kubun.SelectedIndex = -1 Then

                '区分の指定がない場合

                Me.inm_Tani.Text = service.GetUnitage.ToString()

            Else


                ' With a division selected, the unit value is shown by code group. This group and
                ' the next show the absolute value divided by 10 as a percentage, so a stored -55
                ' appears as 5.5. The area, office and building codes after them show the absolute
                ' value unchanged. When no group matches, inm_Rate keeps its previous text and
                ' format.
                If service.GetSearchConfiguration.GetSyoguksn.Equals("2") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("5") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("6") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("3") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("4") OrElse _
                    service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("2") OrElse _
                    service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("3") OrElse _
                    service.GetSearchConfiguration.GetBaseupSienKsn.Equals("2") OrElse _
                    service.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") Then

                    inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Percent
                    Me.inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString()
                ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("7") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("8") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("9") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("A") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("B") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("C") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("D") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("E") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("F") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("G") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("H") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("J") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("K") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("L") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("M") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("N") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("P") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("R") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("S") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("T") Then


                    inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Percent
                    Me.inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString()
                ElseIf service.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") OrElse _
                    service.GetSearchConfiguration.GetOfficedivision.Equals("2") OrElse _
                    service.GetSearchConfiguration.GetAreaivision.Equals("2") OrElse _
                    service.GetSearchConfiguration.GetSmbldgsn.Equals("2") Then

                    ' Setting TextFormat to Nothing removes the percentage format that an earlier
                    ' call may have left on this same control.
                    inm_Rate.TextFormat = Nothing
                    Me.inm_Rate.Text = Math.Abs(service.GetUnitage).ToString()
                End If
            End If

            ' When isUseSampleService returns True for the chosen division, both rate inputs are
            ' locked after being filled. Otherwise their enabled state is left as it was.
            If sMasterChk.isUseSampleService(icmb_Kubun) Then
                inm_Rate.Enabled = False
                inm_Rate2.Enabled = False
            End If


            Call setTaisyoTaisyogai2Enable()

            '対象/対象外
            Dim controlConfiguration As ServiceControlConfiguration = service.GetControlConfiguration

            'サービスにより、存在しない場合がある
            rdo_Taisyo2.Checked = controlConfiguration.GetSupplyLimitType.Equals("1")
            ' A supply limit type of "1" checks 対象 and "0" checks 対象外. Any other value leaves both
            ' unchecked. Syoguksn codes 3 and 4 also fall in the first rate group above, so for
            ' them inm_Rate is filled too, and inm_Rate2 additionally receives GetUnitageSyoguksn.
            rdo_Taisyogai2.Checked = controlConfiguration.GetSupplyLimitType.Equals("0")

            '夜勤の場合
            If service.GetSearchConfiguration.GetSyoguksn().Equals("3") OrElse _
               service.GetSearchConfiguration.GetSyoguksn().Equals("4") Then

                '率2
                Me.inm_Rate2.Text = service.GetUnitageSyoguksn().ToString()
            End If

            '特定入所の場合

            '給付率
            Me.inm_Kyufuritsu.Text = service.GetBenefitRate.ToString()

            '利用者負担額
            Me.inm_RiyosyaFtnGaku.Text = service.GetUserWeightedAmount.ToString()

            '被保険者番号
            Me.insuranceNo = service.GetInsuranceNo

        End If


        '種類：総合事業サービスの場合　マスタ選択されている場合
        ' ======================================================
        '編集可否の設定
        '編集対象項目の設定
        icmb_Kubun.Enabled = False

        ' The division combo is disabled for every tab and mode. Only the 独自 tab changes field
        ' availability here, and other tabs keep the states they already had.
        If sogojigyoTab = EnterpriseServiceType.独自 Then

            ' Substring(0, 2) needs at least two characters in icmb_Code.Text. For "AF" kinds a
            ' copy unlocks every field, including the kind combo and the start date. An existing
            ' service keeps its item code and start date locked and does not touch the kind
            ' combo's state.
            If Me.icmb_Code.Text.Substring(0, 2).Equals("AF") Then

                If Not isCopy Then

                    ' The master button is disabled in both "AF" branches. For "AF" kinds the
                    ' fields were already loaded above, because the load condition excludes that
                    ' code.
                    grp_Santei.Enabled = True   '算定項目
                    grp_Hihokensya.Enabled = True   '対象被保険者
                    btn_DispMaster.Enabled = False
                    ied_Code.Enabled = False
                    ied_ServiceRyakusyo.Enabled = True
                    inm_Tani.Enabled = True
                    chk_Abbreviate.Enabled = True
                    ' On an existing "AF" service the start date stays fixed while the end date
                    ' can change.
                    idt_KikanStart.Enabled = False
                    idt_KikanEnd.Enabled = True
                    chk_Jigyotaisyousya.Enabled = True
                    chk_Shien1.Enabled = True
                    chk_Shien2.Enabled = True
                    chk_Kaigo1.Enabled = True
                    chk_Kaigo2.Enabled = True
                    chk_Kaigo3.Enabled = True
                    chk_Kaigo4.Enabled = True
                    chk_Kaigo5.Enabled = True
                    icmb_Tani.Enabled = True
                    icmb_KaisuuLmtTrm.Enabled = True

                    '-----------------種類コード------------------
                    lbl_ShuruiCode.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    ' The kind and item code labels stay plain here because the item code input is
                    ' locked. The abbreviation, period, calculation unit and unit count labels are
                    ' marked as required.
                    lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                    '-----------------項目コード------------------
                    lbl_KomokuCode.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                    '-----------------略称------------------------
                    lbl_Ryakusyo.BackColor = System.Drawing.Color.Lime
                    lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    '------------------年月期間：開始---------------
                    lbl_NengetsuKikan.BackColor = System.Drawing.Color.Lime
                    lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    '------------------算定単位-------------------
                    lbl_SanteiTani.BackColor = System.Drawing.Color.Lime
                    lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    '------------------回数上限期間---------------
                    lbl_Taisyousya.Visible = True
                    '------------------単位数---------------------
                    lbl_Tanisu.BackColor = System.Drawing.Color.Lime
                    lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

                Else

                    grp_Santei.Enabled = True   '算定項目
                    grp_Hihokensya.Enabled = True   '対象被保険者
                    icmb_Code.Enabled = True    '種類就ドンボ
                    ' The background call comes after icmb_Code is enabled, so the combo is styled
                    ' for its new state.
                    SetComboBoxBackColor(Color.White, icmb_Code)
                    btn_DispMaster.Enabled = False
                    ied_Code.Enabled = True
                    ied_ServiceRyakusyo.Enabled = True
                    inm_Tani.Enabled = True
                    chk_Abbreviate.Enabled = True
                    idt_KikanStart.Enabled = True
                    idt_KikanEnd.Enabled = True
                    chk_Jigyotaisyousya.Enabled = True
                    chk_Shien1.Enabled = True
                    chk_Shien2.Enabled = True
                    chk_Kaigo1.Enabled = True
                    chk_Kaigo2.Enabled = True
                    chk_Kaigo3.Enabled = True
                    chk_Kaigo4.Enabled = True
                    chk_Kaigo5.Enabled = True
                    icmb_Tani.Enabled = True
                    icmb_KaisuuLmtTrm.Enabled = True

                    '色設定（対象者マスタでは必須ではないので設定しない）
                    '-----------------種類コード------------------
                    lbl_ShuruiCode.BackColor = System.Drawing.Color.Lime
                    lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    '-----------------項目コード------------------
                    lbl_KomokuCode.BackColor = System.Drawing.Color.Lime
                    lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    '-----------------略称------------------------
                    lbl_Ryakusyo.BackColor = System.Drawing.Color.Lime
                    lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    '------------------年月期間：開始---------------
                    lbl_NengetsuKikan.BackColor = System.Drawing.Color.Lime
                    lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    '------------------算定単位-------------------
                    lbl_SanteiTani.BackColor = System.Drawing.Color.Lime
                    lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    '------------------回数上限期間---------------
                    lbl_Taisyousya.Visible = True
                    '------------------単位数---------------------
                    lbl_Tanisu.BackColor = System.Drawing.Color.Lime
                    lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

                End If
            Else
                ' This is the same combination in which the field load above was skipped. Here the
                ' kind combo and the master button are the only editable inputs, and the kind code
                ' label is the only one marked, so the user picks a kind and pulls its values in
                ' with the master button.
                If sMasterChk.IsImported(False) AndAlso isCopy AndAlso Not dispMasterFlag Then
                    grp_Santei.Enabled = True   '算定項目
                    grp_Hihokensya.Enabled = True   '対象被保険者
                    icmb_Code.Enabled = True    '種類就ドンボ
                    SetComboBoxBackColor(Color.White, icmb_Code)
                    ' Unlike SetDispMasterButton, this enables the button without checking that a
                    ' kind is selected.
                    btn_DispMaster.Enabled = True
                    ' When the master is imported but the screen is not a copy, or the load came
                    ' from the master button, neither branch applies and every field keeps the
                    ' state it had before this call.
                    ied_Code.Enabled = False
                    ied_ServiceRyakusyo.Enabled = False
                    inm_Tani.Enabled = False
                    chk_Abbreviate.Enabled = False
                    idt_KikanStart.Enabled = False
                    idt_KikanEnd.Enabled = False
                    chk_Jigyotaisyousya.Enabled = False
                    chk_Shien1.Enabled = False
                    chk_Shien2.Enabled = False
                    chk_Kaigo1.Enabled = False
                    chk_Kaigo2.Enabled = False
                    chk_Kaigo3.Enabled = False
                    chk_Kaigo4.Enabled = False
                    chk_Kaigo5.Enabled = False
                    icmb_Tani.Enabled = False
                    icmb_KaisuuLmtTrm.Enabled = False

                    '色設定（対象者マスタでは必須ではないので設定しない）
                    '-----------------種類コード------------------
                    lbl_ShuruiCode.BackColor = System.Drawing.Color.Lime
                    lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    '-----------------項目コード------------------
                    lbl_KomokuCode.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                    '-----------------略称------------------------
                    lbl_Ryakusyo.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                    '------------------年月期間：開始---------------
                    lbl_NengetsuKikan.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                    '------------------算定単位-------------------
                    lbl_SanteiTani.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                    '------------------回数上限期間---------------
                    lbl_Taisyousya.Visible = False
                    '------------------単位数---------------------
                    lbl_Tanisu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                    lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

                ElseIf Not sMasterChk.IsImported(False) Then
                    '総合事業時、マスタ非導入の場合
                    chk_Kaigo1.Enabled = False
                    ' When the master is not imported on the 独自 tab, the care-level checkboxes
                    ' stay disabled. Every other field keeps its current state.
                    chk_Kaigo2.Enabled = False
                    chk_Kaigo3.Enabled = False
                    chk_Kaigo4.Enabled = False
                    chk_Kaigo5.Enabled = False
                End If
            End If

        End If


        ' dispMasterFlag is read both by the load condition and by the layout choice above, so it
        ' must stay set until this point. Once cleared, the next call treats its load as not
        ' coming from the master button unless the flag is set again beforehand.
        dispMasterFlag = False


    End Sub

End Class
End Namespace
