' Fills the care-service edit panel from one CareService record: it selects the service kind,
' copies the text, date, care-level and radio values, and shows the unit value in either the rate
' box or the unit box. Which rate control is used, and how the value is scaled, depends on the
' first search-configuration flag in a fixed ElseIf order that is set. The panel then locks
' icmb_Kubun for the same flag family, and a ServiceMasterController check can disable the rate
' inputs. Focus goes to the code combo or the short name, depending on whether the record is being
' copied. In reference mode, the registration group is disabled and its labels are restyled.
Imports Business.Master
Imports Business.Master.TO
Imports Controller.Master

Namespace UI.SCR
    Partial Public Class CareServiceControl
        Inherits System.Windows.Forms.UserControl
        Implements IServiceRegister

        ''' <summary>
        ''' Loads every field of the edit panel from the record. strIsRef true makes the panel
        ''' view-only, and isCopyFlag only decides which control gets the starting focus. Every
        ''' SubItem of icmb_Code and icmb_GaibuCode must be a ServiceKind, or the CType calls throw
        ''' InvalidCastException.
        ''' </summary>
        Friend Sub SetService(ByVal service As CareService, ByVal strIsRef As Boolean, ByVal isCopyFlag As Boolean) Implements IServiceRegister.SetService

            ' クリア
            Me.icmb_Code.SelectedIndex = -1

            ' コードの設定
            For count As Integer = 0 To Me.icmb_Code.Items.Count - 1
                ' サービスコード(2桁)の比較
                If CType(Me.icmb_Code.SubItems(count), ServiceKind).GetServiceKindCode().Equals(service.GetServiceKindCode()) Then
                    ' The first matching item wins because of Exit For. If no kind code matches,
                    ' the index stays at the -1 set by the clear above.
                    Me.icmb_Code.SelectedIndex = count
                    Exit For
                End If
            Next

            ' テキストの設定
            Me.ied_Code.Text = service.GetServiceItemCode()
            ' The remaining fields are filled in a fixed order. Later steps rely on earlier ones,
            ' so the ElseIf chain below must run after this code-combo selection.
            Me.ied_ServiceRyakusyo.Text = service.GetServiceName()

            ' The ElseIf branches are tested in order and only the first match runs. For example,
            ' a record with SpecialAreaAdder "2" and Syoguksn "2" takes this branch and never
            ' reaches the Syoguksn branches.
            If service.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") OrElse service.GetSearchConfiguration.GetOfficedivision.Equals("2") OrElse service.GetSearchConfiguration.GetAreaivision.Equals("2") Then
                ' GetSelectedServiceKind reads the icmb_Code selection made by the loop above.
                ' Moving that loop after this line would test a stale or empty selection.
                If GetSelectedServiceKind.GetServiceKindCode().Equals("17") Then
                    ' For kind "17", no rate control is set up and inm_Rate is left untouched;
                    ' only lbl_Tekiyou is highlighted. In reference mode, the label styling near
                    ' the end of the method overwrites this highlight.
                    lbl_Tekiyou.BackColor = Color.Lime
                    lbl_Tekiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75F, System.Drawing.FontStyle.Bold)
                Else
                    Me.SetRateControl(True, RateControlID.MD)
                    Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Format0
                    ' Format0 shows the absolute unitage as a whole number, so a stored -125 is
                    ' shown as 125.
                    Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
                End If

            ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("2") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("5") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("6") OrElse _
                    service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("2") OrElse _
                    service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("3") OrElse _
                    service.GetSearchConfiguration.GetBaseupSienKsn.Equals("2") Then
                Me.SetRateControl(True, RateControlID.Shogu)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Format1
                ' Format1 divides the absolute unitage by 10 and shows one decimal place, so a
                ' stored -125 is shown as 12.5.
                Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()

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
                    service.GetSearchConfiguration.GetSyoguksn.Equals("R") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("S") OrElse _
                    service.GetSearchConfiguration.GetSyoguksn.Equals("T") Then
                ' These Syoguksn letter codes get the same Shogu control and tenths scaling as the
                ' codes "2", "5" and "6".
                Me.SetRateControl(True, RateControlID.Shogu)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Format1
                Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()

            ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("3") OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("4") Then
                ' Codes "3" and "4" use the Syogu control. It takes the tenths-scaled rate plus a
                ' second value in inm_Rate2.
                Me.SetRateControl(True, RateControlID.Syogu)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Format1
                Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
                ' GetUnitageSyoguksn is shown unscaled and keeps its sign, unlike inm_Rate above.
                Me.inm_Rate2.Text = service.GetUnitageSyoguksn.ToString()

            ElseIf service.GetSearchConfiguration.GetSybsgsn.Equals("2") OrElse service.GetSearchConfiguration.GetSmbldgsn.Equals("2") Then
                Me.SetRateControl(True, RateControlID.Sybsgsn)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Format0
                ' The Sybsgsn control takes the whole-number absolute unitage, with no division by
                ' 10.
                Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
            ElseIf service.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") Then
                Me.SetRateControl(True, RateControlID.MD)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Format1
                ' This branch uses the MD control but with Format1 and tenths scaling, unlike the
                ' other two MD branches, which use Format0.
                Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
            ElseIf service.GetSearchConfiguration.GetKansenTiaou.Equals("2") OrElse service.GetSearchConfiguration.GetTokuteiV.Equals("2") Then
                Me.SetRateControl(True, RateControlID.MD)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Format0
                Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
            ElseIf service.GetSearchConfiguration.GetSeikatuRiha.Equals("2") OrElse service.GetSearchConfiguration.GetIkouMitei.Equals("1") Then
                Me.SetRateControl(True, RateControlID.Sybsgsn)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Format0
                Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
            ElseIf service.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") Then
                Me.SetRateControl(True, RateControlID.Sybsgsn)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Format0
                Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
            Else
                ' Only records that match none of the flags show their unitage in inm_Tani. The
                ' value is shown raw, so a negative unitage keeps its minus sign here.
                Me.inm_Tani.Text = service.GetUnitage().ToString()
            End If

            ' Unitage types "06", "07" and "09" tick the abbreviate box.
            If service.GetUnitageType().Equals("06") OrElse service.GetUnitageType().Equals("07") OrElse service.GetUnitageType().Equals("09") Then
                Me.chk_Abbreviate.Checked = True
            Else
                ' The explicit False clears a tick left over from a record that was loaded
                ' earlier.
                Me.chk_Abbreviate.Checked = False
            End If

            ' 期間
            Me.idt_KikanStart.DominicalDate = Util.DateUtil.ToNumberDate(service.GetStartDate).ToString.Substring(0, 6)
            ' Only the first six characters of each converted date are kept. A converted string
            ' shorter than six characters would make Substring throw ArgumentOutOfRangeException.
            Me.idt_KikanEnd.DominicalDate = Util.DateUtil.ToNumberDate(service.GetEndDate).ToString.Substring(0, 6)

            ' 介護度
            Me.chk_Kaigo1.Checked = service.GetNeedOfCare1.Equals("1")
            ' Each care level is ticked only when its flag is exactly "1". Any other value,
            ' including empty, leaves the box unticked.
            Me.chk_Kaigo2.Checked = service.GetNeedOfCare2.Equals("1")
            Me.chk_Kaigo3.Checked = service.GetNeedOfCare3.Equals("1")
            Me.chk_Kaigo4.Checked = service.GetNeedOfCare4.Equals("1")
            Me.chk_Kaigo5.Checked = service.GetNeedOfCare5.Equals("1")

            ' 非該当
            Me.chk_Higaito.Checked = service.GetNonSupport.Equals("1")

            ' The old-measure options apply only to kind code "51". For every other kind, the box
            ' is disabled and unticked.
            If (service.GetServiceKindCode.Equals("51")) Then      ' 短期入所生活介護
                Me.chk_Kyushochinyusyosya.Enabled = True
                ' The box is ticked when OldMeasure is "2" or empty. Any other value leaves the
                ' box and both radio buttons unticked.
                Me.chk_Kyushochinyusyosya.Checked = service.GetOldMeasure.Equals("2") OrElse service.GetOldMeasure.Equals("")
                Me.rdo_KyushochiKihon.Checked = service.GetOldMeasure.Equals("2")
                Me.rdo_KyushochiKagensan.Checked = service.GetOldMeasure.Equals("")
            Else
                Me.chk_Kyushochinyusyosya.Enabled = False
                Me.chk_Kyushochinyusyosya.Checked = False
            End If

            ' 単位数
            Me.icmb_Tani.SelectedIndex = Me.GetSelectedComboIndex(Me.icmb_Tani, service.GetCalcUnit())

            ' 限度回数
            Me.icmb_Kikan.SelectedIndex = Me.GetSelectedComboIndex(Me.icmb_Kikan, service.GetCalcPriod())
            ' The limit count is shown as its plain ToString form, with no format applied.
            inm_Kaisu.Text = service.GetLimitCount().ToString()

            ' DPC適用
            Me.rdo_DpcAri.Checked = service.GetDPCFlag.Equals("2")
            ' Only "2" and "0" select a DPC option. Any other flag leaves both radio buttons
            ' unchecked.
            Me.rdo_DpcNasi.Checked = service.GetDPCFlag.Equals("0")

            ' 摘要など
            Me.icmb_Jyoken.SelectedIndex = Me.GetSelectedComboIndex(Me.icmb_Jyoken, service.GetRemarksCondition())

            ' 算定日数上限管理
            Dim controlConfig As ServiceControlConfiguration = service.GetControlConfiguration()
            ' Day-limit management selects on "2" and "1", and other values select neither option.
            Me.rdo_Taisyo1.Checked = controlConfig.GetServiceDayType.Equals("2")
            Me.rdo_Taisyogai1.Checked = controlConfig.GetServiceDayType.Equals("1")

            ' 取扱い回数上限管理
            Me.rdo_Taisyo2.Checked = controlConfig.GetSupplyLimitType.Equals("1")
            ' Supply-limit management uses the codes "1" and "0" instead of the "2"/"1" pair used
            ' just above.
            Me.rdo_Taisyogai2.Checked = controlConfig.GetSupplyLimitType.Equals("0")

            ' 社保加算
            ' なしなら何もしない（あらかじめなしが選択されている）
            Dim serviceConfig As ServiceSearchConfiguration = service.GetSearchConfiguration
            ' The three overage and shortage codes are "00", "10" and "20". An unrecognised code
            ' leaves all three of these buttons unchecked.
            Me.rdo_Kijun.Checked = serviceConfig.GetOverLossType.Equals("00")
            Me.rdo_Choka.Checked = serviceConfig.GetOverLossType.Equals("10")
            Me.rdo_Ketsujo.Checked = serviceConfig.GetOverLossType.Equals("20")

            ' 区分
            Dim kubunIndex As Integer
            ' The index is computed before the handler is detached, so the lookup itself cannot
            ' trigger any SelectedIndexChanged logic.
            kubunIndex = Me.GetSelectedSpecialSettingsComboIndex(Me.icmb_Kubun, service)
            ' The handler is detached so that setting the loaded value does not run
            ' icmb_Kubun_SelectedIndexChanged as if the user had changed it. It is attached again
            ' right after the assignment.
            RemoveHandler icmb_Kubun.SelectedIndexChanged, AddressOf icmb_Kubun_SelectedIndexChanged
            Me.icmb_Kubun.SelectedIndex = kubunIndex
            AddHandler icmb_Kubun.SelectedIndexChanged, AddressOf icmb_Kubun_SelectedIndexChanged

            ' This is the same set of flags that picks a rate branch above, plus Scaledivision.
            ' Any record handled by a rate control has its category combo locked.
            If serviceConfig.GetSpecialAreaAdder.Equals("2") _
                    OrElse serviceConfig.GetOfficedivision.Equals("2") _
                    OrElse serviceConfig.GetScaledivision.Equals("2") _
                    OrElse serviceConfig.GetAreaivision.Equals("2") _
                    OrElse serviceConfig.GetSyoguksn.Equals("2") _
                    OrElse serviceConfig.GetSyoguksn.Equals("3") _
                    OrElse serviceConfig.GetSyoguksn.Equals("4") _
                    OrElse serviceConfig.GetSyoguksn.Equals("5") _
                    OrElse serviceConfig.GetSyoguksn.Equals("6") _
                    OrElse serviceConfig.GetSyoguksn.Equals("7") _
                    OrElse serviceConfig.GetSyoguksn.Equals("8") _
                    OrElse serviceConfig.GetSyoguksn.Equals("9") _
                    OrElse serviceConfig.GetSyoguksn.Equals("A") _
                    OrElse serviceConfig.GetSyoguksn.Equals("B") _
                    OrElse serviceConfig.GetSyoguksn.Equals("C") _
                    OrElse serviceConfig.GetSyoguksn.Equals("D") _
                    OrElse serviceConfig.GetSyoguksn.Equals("E") _
                    OrElse serviceConfig.GetSyoguksn.Equals("F") _
                    OrElse serviceConfig.GetSyoguksn.Equals("G") _
                    OrElse serviceConfig.GetSyoguksn.Equals("H") _
                    OrElse serviceConfig.GetSyoguksn.Equals("J") _
                    OrElse serviceConfig.GetSyoguksn.Equals("K") _
                    OrElse serviceConfig.GetSyoguksn.Equals("L") _
                    OrElse serviceConfig.GetSyoguksn.Equals("M") _
                    OrElse serviceConfig.GetSyoguksn.Equals("N") _
                    OrElse serviceConfig.GetSyoguksn.Equals("P") _
                    OrElse serviceConfig.GetSyoguksn.Equals("R") _
                    OrElse serviceConfig.GetSyoguksn.Equals("S") _
                    OrElse serviceConfig.GetSyoguksn.Equals("T") _
                    OrElse serviceConfig.GetSybsgsn.Equals("2") _
                    OrElse serviceConfig.GetSmbldgsn.Equals("2") _
                    OrElse serviceConfig.GetTokuteiSyoguksn.Equals("2") _
                    OrElse serviceConfig.GetTokuteiSyoguksn.Equals("3") _
                    OrElse serviceConfig.GetKaigoKansenTokurei.Equals("2") _
                    OrElse serviceConfig.GetKansenTiaou.Equals("2") _
                    OrElse serviceConfig.GetTokuteiV.Equals("2") _
                    OrElse serviceConfig.GetSeikatuRiha.Equals("2") _
                    OrElse serviceConfig.GetIkouMitei.Equals("1") _
                    OrElse serviceConfig.GetBaseupSienKsn.Equals("2") _
                    OrElse serviceConfig.GetKaigoGyomuKeikakuMisakutei.Equals("2") Then

                ' The combo is locked, but the index chosen above is still shown.
                icmb_Kubun.Enabled = False
            Else
                If Me.icmb_Kubun.Items.Count > 0 Then
                    ' The combo is enabled only when it has items to choose from.
                    icmb_Kubun.Enabled = True
                Else
                    icmb_Kubun.Enabled = False
                End If
            End If

            Dim ctl As New ServiceMasterController
            ' This check runs after icmb_Kubun has received its loaded index. This method only
            ' ever disables the two rate boxes and never enables them again.
            If ctl.isUseSampleService(Me.icmb_Kubun) Then
                Me.inm_Rate.Enabled = False
                Me.inm_Rate2.Enabled = False
            End If

            ' 施設類型
            Me.icmb_ShisetuRukei.SelectedIndex = -1
            ' There is no Exit For, so if several items match, the last matching index is the one
            ' that stays selected.
            For count As Integer = 0 To Me.icmb_ShisetuRukei.Items.Count - 1
                If service.GetSearchConfiguration().GetFacilityType().Equals(Me.icmb_ShisetuRukei.SubItems(count)) Then
                    Me.icmb_ShisetuRukei.SelectedIndex = count
                End If
            Next

            ' 外部参照用サービスコード
            Me.icmb_GaibuCode.SelectedIndex = -1
            ' The loop starts at 1, so item 0 is never compared and is never selected here. If
            ' several items match, the last one wins.
            For count As Integer = 1 To Me.icmb_GaibuCode.Items.Count - 1
                ' サービスコード(2桁)の比較
                If CType(Me.icmb_GaibuCode.SubItems(count), ServiceKind).GetServiceKindCode().Equals(controlConfig.GetExternalServiceKindCode()) Then
                    Me.icmb_GaibuCode.SelectedIndex = count
                End If
            Next

            ' コピー機能で呼び出された場合
            If isCopyFlag = True Then
                ' コードにフォーカスを自動セット、コード番号はセット元の値で固定
                Me.ActiveControl = Me.icmb_Code
            Else
                ' For a normal edit, focus goes to the short-name field. The copy path puts focus
                ' on the code combo, because in that path the code number is fixed to the source
                ' record's value.
                Me.ActiveControl = Me.ied_ServiceRyakusyo
            End If

            '参照時は入力を無効にする（項目を可視化のみ）
            If strIsRef = True Then
                ' Disabling the group disables every control inside it, which makes the whole
                ' panel view-only.
                Me.grp_Touroku.Enabled = False

                '色を変更
                lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)

                ' Each label gets the same background colour and a regular-weight font of the same
                ' face and size. This replaces any bold styling applied to lbl_Tekiyou earlier.
                lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75F)

                lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)

                lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75F)


                lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)

                lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75F)

                lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)

                lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75F)

                lbl_ShisetuRukei.BackColor = Color.FromArgb(192, 255, 255)

                lbl_ShisetuRukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75F)

                lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)

                lbl_Tekiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75F)

                ' The target-person label is hidden only in reference mode. Nothing in this method
                ' makes it visible again.
                Me.lbl_Taisyousya.Visible = False

            End If

            ' The combo background colour is set in both edit and reference modes, as the last
            ' step of the method.
            Me.SetComboBoxBackColor(Color.White, icmb_Kubun)

        End Sub
    End Class
End Namespace
