' Fills the community service editing control from one CareService and then decides which inputs
' stay editable. SetService first selects the service kind unless the record came from the master,
' then copies code, name, unit or rate, dates, care-level flags and calculation settings into the
' controls. Flags in the service's search configuration choose how the rate is shown. The same
' flags, the sample-service check, the import state and the reference flag then lock controls,
' each step running after the earlier ones. icmb_Kubun must be filled by the controller before its
' selection is computed, and its change handler is detached while the selection is set.
Imports Business.Master.TO
Imports UI.ControlMaster
Imports Business.Master
Imports CustomControl
Imports Controller.Master

Namespace UI.SCR

    Partial Public Class CommunityServiceControl
        Inherits System.Windows.Forms.UserControl

#Region "抽象関数実装"

        ''' <summary>
        ''' サービスを画面にセットする
        ''' </summary>
        ''' <param name="service"></param>
        ''' <remarks></remarks>
        Private Sub SetService(ByVal service As CareService, ByVal fromMaster As Boolean, _
                                ByVal strIsRef As Boolean, ByVal isCopyFlag As Boolean)
            ' マスタからでない場合は、サービス種類を設定する
            If fromMaster = False Then
                ' Reset first so that a kind left over from an earlier service does not stay
                ' selected when no item matches.
                icmb_Code.SelectedIndex = -1
                ' Compares each entry's kind code with the service's code; the first match wins
                ' and ends the loop.
                For i As Integer = 0 To icmb_Code.Items.Count - 1 Step 1
                    If DirectCast(icmb_Code.SubItems(i), ServiceKind).GetServiceKindCode.Equals(service.GetServiceKindCode) Then
                        icmb_Code.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If

            'サービスコード
            ied_Code.Text = service.GetServiceItemCode
            'サービス略称
            ied_ServiceRyakusyo.Text = service.GetServiceName
            ' The rate branches are tested in order and only the first matching flag decides the
            ' display; a later flag is ignored once an earlier one matches.
            If service.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") OrElse service.GetSearchConfiguration.GetOfficedivision.Equals("2") _
                        OrElse service.GetSearchConfiguration.GetAreaivision.Equals("2") Then
                SetRateControl(True, RateControlID.MD)
                inm_Rate.TextFormat = CustomNumber.DataFormat.Number0
                ' The absolute value is shown, so a stored unitage of -30 displays as 30 with
                ' whole-number format.
                inm_Rate.Text = Math.Abs(service.GetUnitage).ToString
            ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("2") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("5") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("6") _
                        OrElse service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("2") _
                        OrElse service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("3") _
                        OrElse service.GetSearchConfiguration.GetBaseupSienKsn.Equals("2") Then
                SetRateControl(True, RateControlID.Shogu)
                inm_Rate.TextFormat = CustomNumber.DataFormat.Number1
                ' Display value is the absolute unitage divided by ten with one decimal; for
                ' example -255 gives 255 / 10 = 25.5.
                inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString
            ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("7") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("8") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("9") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("A") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("B") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("C") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("D") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("E") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("F") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("G") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("H") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("J") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("K") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("L") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("M") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("N") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("P") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("R") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("S") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("T") Then
                ' Same display as the previous branch, reached through the remaining Syoguksn
                ' codes.
                SetRateControl(True, RateControlID.Shogu)
                inm_Rate.TextFormat = CustomNumber.DataFormat.Number1
                inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString
            ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("3") _
                        OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("4") Then
                ' For Syoguksn "3" or "4" a second value is also shown, so this branch fills both
                ' rate inputs.
                SetRateControl(True, RateControlID.Syogu)
                inm_Rate.TextFormat = CustomNumber.DataFormat.Number1 '単位
                inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString
                ' Unlike inm_Rate, this value is written with its sign and without scaling.
                inm_Rate2.Text = service.GetUnitageSyoguksn.ToString
            ElseIf service.GetSearchConfiguration.GetSybsgsn.Equals("2") OrElse _
                service.GetSearchConfiguration.GetSmbldgsn.Equals("2") OrElse _
                service.GetSearchConfiguration.GetKaigoKsyouService.Equals("2") OrElse _
                service.GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") Then
                ' Whole-number display of the absolute unitage for these configuration flags.
                SetRateControl(True, RateControlID.Sybsgsn)
                inm_Rate.TextFormat = CustomNumber.DataFormat.Number0
                inm_Rate.Text = Math.Abs(service.GetUnitage).ToString
            ElseIf service.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") Then
                ' Uses the MD rate identifier like the first branch, but shows the value divided
                ' by ten with one decimal.
                SetRateControl(True, RateControlID.MD)
                inm_Rate.TextFormat = CustomNumber.DataFormat.Number1
                inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString
            ElseIf service.GetSearchConfiguration.GetKansenTiaou.Equals("2") Then
                ' Whole-number display of the absolute unitage with the MD rate identifier.
                inm_Rate.TextFormat = CustomNumber.DataFormat.Number0
                SetRateControl(True, RateControlID.MD)
                inm_Rate.Text = Math.Abs(service.GetUnitage).ToString
            Else
                ' When no flag matches, the raw unitage goes to inm_Tani with its sign kept, and
                ' the rate inputs are left unchanged.
                inm_Tani.Text = service.GetUnitage.ToString
            End If

            ''注釈略称
            If service.GetUnitageType.Equals("06") OrElse _
                service.GetUnitageType.Equals("07") OrElse _
                service.GetUnitageType.Equals("09") Then
                ' Unit types "06", "07" and "09" mark the abbreviation box; any other type clears
                ' it.
                chk_Abbreviate.Checked = True
            Else
                chk_Abbreviate.Checked = False
            End If

            ' Only a master-sourced service disables the abbreviation box here; otherwise its
            ' enabled state is left as it was.
            If fromMaster Then
                SetEnabledAbbreviate(False)
            End If

            ''期間
            idt_KikanStart.DominicalDate = Util.DateUtil.ToNumberDate(service.GetStartDate()).ToString.Substring(0, 6)
            ' Both dates keep only the first six characters of their numeric form.
            idt_KikanEnd.DominicalDate = Util.DateUtil.ToNumberDate(service.GetEndDate()).ToString.Substring(0, 6)

            ''被保険者要件
            chk_Shien1.Checked = service.GetNeedOfSupport1.Equals("1")
            ' Each care-level box is checked only for the value "1"; any other value, including an
            ' empty string, leaves it unchecked.
            chk_Shien2.Checked = service.GetNeedOfSupport2.Equals("1")
            chk_Kaigo1.Checked = service.GetNeedOfCare1.Equals("1")
            chk_Kaigo2.Checked = service.GetNeedOfCare2.Equals("1")
            chk_Kaigo3.Checked = service.GetNeedOfCare3.Equals("1")
            chk_Kaigo4.Checked = service.GetNeedOfCare4.Equals("1")
            chk_Kaigo5.Checked = service.GetNeedOfCare5.Equals("1")

            ' サービス種類が"54"のとき、"・旧措置入居者"を有効にしてセットする
            If service.GetServiceKindCode.Equals("54") Then
                ' For kind "54", an old-measure value of "2" checks the box and the basic radio,
                ' and an empty value checks the box and the other radio; any other value leaves
                ' all three unchecked.
                chk_Kyushochinyusyosya.Enabled = True
                chk_Kyushochinyusyosya.Checked = service.GetOldMeasure.Equals("2") OrElse service.GetOldMeasure.Equals("")
                rdo_KyushochiKihon.Checked = service.GetOldMeasure.Equals("2")
                rdo_KyushochiKagensan.Checked = service.GetOldMeasure.Equals("")
            Else
                ' ただし、上記以外の場合、"・旧措置入居者"を無効にしてセットする
                chk_Kyushochinyusyosya.Enabled = False
                ' For other kinds the box is disabled and cleared, and the two radios keep
                ' whatever state they had.
                chk_Kyushochinyusyosya.Checked = False
            End If

            ''単位
            icmb_Tani.SelectedIndex = GetSelectedComboIndex(icmb_Tani, service.GetCalcUnit)

            ''期間
            icmb_Kikan.SelectedIndex = GetSelectedComboIndex(icmb_Kikan, service.GetCalcPriod)

            ''上限回数
            inm_Kaisu.Text = service.GetLimitCount().ToString

            ''利用条件
            icmb_Jyoken.SelectedIndex = GetSelectedComboIndex(icmb_Jyoken, service.GetRemarksCondition)

            ''開始／終了日と請求に対する設定（ControlConfiguration）
            Dim ccfg As ServiceControlConfiguration = service.GetControlConfiguration
            ' Day type "2" selects the first option and "1" the second; any other value leaves
            ' both radios unchecked.
            rdo_Taisyo1.Checked = ccfg.GetServiceDayType.Equals("2")
            rdo_Taisyogai1.Checked = ccfg.GetServiceDayType.Equals("1")
            ' Supply limit type "1" and "0" map to the two radios; other values select neither.
            rdo_Taisyo2.Checked = ccfg.GetSupplyLimitType.Equals("1")
            rdo_Taisyogai2.Checked = ccfg.GetSupplyLimitType.Equals("0")

            '検索時の適用単価の条件
            Dim scfg As ServiceSearchConfiguration = service.GetSearchConfiguration
            ' Over/loss types "00", "10" and "20" map to the three radios; any other code leaves
            ' all three unchecked.
            rdo_Kijun.Checked = scfg.GetOverLossType.Equals("00")
            rdo_Choka.Checked = scfg.GetOverLossType.Equals("10")
            rdo_Ketsujo.Checked = scfg.GetOverLossType.Equals("20")

            ' The controller adds the items for this service to icmb_Kubun; this has to happen
            ' before the index lookup below, which searches those items.
            Dim controller As ServiceMasterDataController = New ServiceMasterDataController()
            controller.addItemForService(service, icmb_Kubun)

            '特別な設定に応じたコンボボックスの項目を設定する
            RemoveHandler Me.icmb_Kubun.SelectedIndexChanged, AddressOf Me.icmb_Kubun_SelectedIndexChanged
            ' The handler is removed so that setting the index from code does not run
            ' icmb_Kubun_SelectedIndexChanged; it is attached again right after.
            Me.icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(icmb_Kubun, service)
            AddHandler Me.icmb_Kubun.SelectedIndexChanged, AddressOf Me.icmb_Kubun_SelectedIndexChanged

            '区分が設定されている場合、区分コンボボックスを無効にする
            If scfg.GetSpecialAreaAdder.Equals("2") OrElse _
                scfg.GetOfficedivision.Equals("2") OrElse _
                scfg.GetScaledivision.Equals("2") OrElse _
                scfg.GetAreaivision.Equals("2") OrElse _
                scfg.GetSyoguksn.Equals("2") OrElse scfg.GetSyoguksn.Equals("3") OrElse scfg.GetSyoguksn.Equals("4") OrElse scfg.GetSyoguksn.Equals("5") OrElse scfg.GetSyoguksn.Equals("6") _
                OrElse scfg.GetSyoguksn.Equals("7") OrElse scfg.GetSyoguksn.Equals("8") OrElse scfg.GetSyoguksn.Equals("9") _
                OrElse scfg.GetSyoguksn.Equals("A") OrElse scfg.GetSyoguksn.Equals("B") OrElse scfg.GetSyoguksn.Equals("C") OrElse scfg.GetSyoguksn.Equals("D") OrElse scfg.GetSyoguksn.Equals("E") OrElse scfg.GetSyoguksn.Equals("F") _
                OrElse scfg.GetSyoguksn.Equals("G") OrElse scfg.GetSyoguksn.Equals("H") OrElse scfg.GetSyoguksn.Equals("J") OrElse scfg.GetSyoguksn.Equals("K") OrElse scfg.GetSyoguksn.Equals("L") OrElse scfg.GetSyoguksn.Equals("M") _
                OrElse scfg.GetSyoguksn.Equals("N") OrElse scfg.GetSyoguksn.Equals("P") OrElse scfg.GetSyoguksn.Equals("R") OrElse scfg.GetSyoguksn.Equals("S") OrElse scfg.GetSyoguksn.Equals("T") OrElse _
                scfg.GetSybsgsn.Equals("2") OrElse scfg.GetSmbldgsn.Equals("2") OrElse scfg.GetTokuteiSyoguksn.Equals("2") OrElse scfg.GetTokuteiSyoguksn.Equals("3") OrElse _
                scfg.GetKaigoKansenTokurei.Equals("2") OrElse scfg.GetKansenTiaou.Equals("2") OrElse scfg.GetBaseupSienKsn.Equals("2") OrElse scfg.GetKaigoKsyouService.Equals("2") OrElse scfg.GetKaigoSatelliteTaisei.Equals("2") Then
                ' This flag list covers every rate-branch flag and also Scaledivision, so
                ' Scaledivision "2" locks the combo even though it selects no rate display.
                Me.icmb_Kubun.Enabled = False
            Else
                '区分が設定されていない場合、区分が複数存在するならば、ロックをかけない
                If Me.icmb_Kubun.Items.Count > 1 Then
                    ' With no locking flag, the combo is enabled only when it offers a choice;
                    ' zero or one item leaves it disabled.
                    Me.icmb_Kubun.Enabled = True
                Else
                    Me.icmb_Kubun.Enabled = False
                End If
            End If

            ' Created after icmb_Kubun has its items and selection, since the sample check below
            ' is passed that combo.
            Dim sMasterController As ServiceMasterController = New ServiceMasterController()
            If sMasterController.isUseSampleService(icmb_Kubun) Then
                'サンプルサービスの場合、単位・加算単位数を入力不可にする
                inm_Rate.Enabled = False
                ' For a sample service both rate inputs are disabled; nothing here enables them
                ' again when the check fails.
                inm_Rate2.Enabled = False
            End If

            ' 複写の場合
            If isCopyFlag = True Then
                'サービス種類コードにフォーカスセット
                Me.ActiveControl = icmb_Code
            Else
                'サービス略称
                Me.ActiveControl = ied_ServiceRyakusyo
            End If

            ' For imported data the content groups, the name and the abbreviation box are locked,
            ' but the unit and the end date are explicitly enabled so they stay editable.
            If sMasterController.IsImported(False) Then
                '取込マスタの場合は、以下の項目のロックをかける。
                '被保険者要件
                grp_Hihokensya.Enabled = False
                '算定条件
                grp_Santei.Enabled = False
                'オプション
                grp_Option.Enabled = False
                'サービス略称
                ied_ServiceRyakusyo.Enabled = False
                '略称
                chk_Abbreviate.Enabled = False

                '単位
                inm_Tani.Enabled = True
                'サービス終了日
                idt_KikanEnd.Enabled = True
            End If

            ' Reference mode runs after the import lock and disables the whole registration group
            ' on top of it.
            If strIsRef = True Then
                '参照モードの場合はロックをかける
                grp_Touroku.Enabled = False
                ' The labels are given a light cyan background and a fixed font in reference mode;
                ' no branch here restores them otherwise.
                lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
                lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
                lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
                lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
                lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                ' Hidden only in reference mode; its visibility is not set in other modes.
                lbl_Taisyousya.Visible = False
            End If
            ' Runs in every mode, including reference mode, so the combo's background ends up
            ' white whether it is enabled or not.
            SetComboBoxBackColor(Color.White, Me.icmb_Kubun)
        End Sub

#End Region

    End Class

End Namespace
