' Code behind for the community-service registration screen: it fills the drop-down lists from the
' service master controllers, looks up a matching sample service whenever the item code or start
' period is left, and copies that sample's rate, unit, abbreviation flag and category onto the
' screen. findSampleService drives the lookup. It rebuilds the category list through
' SetSpecialSettingType, builds a search key with getSampleServiceEntity, and hands any hit to
' SetSampleService, which calls SetRateControl to decide which rate inputs are shown. The
' service-kind combo's sub items hold the ServiceKind objects themselves, and the lookup and the
' search key both read them back from there.
Namespace UI.SCR
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region " コンポーネント定義 "
#End Region

#Region "画面変数定義"
#End Region

#Region "プルダウン用データ設定 "

    ''' <summary>
    ''' Rebuilds the category combo for one service kind. It also hides and zeroes the rate inputs,
    ''' because a previously applied sample may have left them enabled.
    ''' </summary>
    Private Sub SetSpecialSettingType(ByVal serviceKindCode As String)
        '画面に表示するサービス種類を合議
        Dim master As New Controller.Master.ServiceMasterDataController

        ' The same list is walked twice below: the first fill only tells whether any entries
        ' exist, and the second rebuilds the list with a blank first row.
        Dim specialSetting As IList = master.GetSpecialSettings(serviceKindCode)
        '金額コントロールを無効に
        SetRateControl(False)
        '区分コンボボックスを初期化
        Me.icmb_Kubun.Clear()
        ' Clearing the list and resetting the index to -1 leaves no stale selection from a
        ' previous service kind.
        Me.icmb_Kubun.SelectedIndex = -1

        For Each csd As Business.ControlMaster.TO.CodeName In specialSetting
            Dim index As Integer = Me.icmb_Kubun.Items.Add(csd.GetName)
            ' Sub item keys follow the item index returned by Add, so the name at position n and
            ' its code share key n.
            Me.icmb_Kubun.SubItems.Add(index, csd.GetCode)
        Next

        'サンプルサービスの空行分のデータをセット
        If Me.icmb_Kubun.Items.Count > 0 Then

            ' The combo stays enabled only when the master returned at least one setting;
            ' otherwise the else branch disables it.
            Me.icmb_Kubun.Enabled = True

            'プルダウンをクリア
            Me.icmb_Kubun.Clear()
            Me.icmb_Kubun.SelectedIndex = -1

            Dim index As Integer = Me.icmb_Kubun.Items.Add(String.Empty)
            ' The blank row is always at index 0, so its sub item key is hard-coded to 0 rather
            ' than taken from Add.
            Me.icmb_Kubun.SubItems.Add(0, String.Empty)

            ' 品目マスタを取得
            For Each csd As Business.ControlMaster.TO.CodeName In specialSetting
                Dim index2 As Integer = Me.icmb_Kubun.Items.Add(csd.GetName)
                ' With the blank row first, the codes sit at keys 1..n here, one higher than in
                ' the first pass.
                Me.icmb_Kubun.SubItems.Add(index2, csd.GetCode)
            Next

        Else
            Me.icmb_Kubun.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 単位区分用データを設定 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCalcUnitData()

        ' The unit list is loaded only once; later calls return at once if it already has items,
        ' so master changes are not picked up until the control is recreated.
        If Me.icmb_Tani.Items.Count > 0 Then
            Exit Sub
        End If

        Dim master As New Controller.Master.ServiceMasterDataController

        Dim calcUnits As IList = master.GetCalcUnits

        'プルダウンをクリア
        Me.icmb_Tani.Clear()
        Me.icmb_Tani.SelectedIndex = -1

        ' 品目マスタを取得
        For Each csd As Business.ControlMaster.TO.CodeName In calcUnits
            Dim index As Integer = Me.icmb_Tani.Items.Add(csd.GetName)
            ' Each unit name is paired with its code under the same index key, so a selection can
            ' be mapped back to its code.
            Me.icmb_Tani.SubItems.Add(index, csd.GetCode)
        Next

    End Sub

    ''' <summary>
    ''' 期間用データを設定 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetKikanType()
        '画面に表示するサービス種類を合議
        Dim master As New Controller.Master.ServiceMasterDataController

        ' Loads the period settings from the master; the list is rebuilt from scratch on every
        ' call.
        Dim kikanSetting As IList = master.GetKikanSettings()

        'プルダウンをクリア
        Me.icmb_Kikan.Clear()
        Me.icmb_Kikan.SelectedIndex = -1
        Dim index As Integer = Me.icmb_Kikan.Items.Add(String.Empty)
        ' Index 0 is the blank entry, so selecting nothing maps to an empty code.
        Me.icmb_Kikan.SubItems.Add(0, String.Empty)
        For Each csd As Business.ControlMaster.TO.CodeName In kikanSetting
            Dim index2 As Integer = Me.icmb_Kikan.Items.Add(csd.GetName)
            ' Master entries therefore occupy keys 1..n after the blank row.
            Me.icmb_Kikan.SubItems.Add(index2, csd.GetCode)
        Next
    End Sub

    ''' <summary>サービス種類コンボボックスの内容を設定する。</summary>
    ''' <remarks>アプリケーションのステータスがNewの時に初期表示と行追加時に呼ばれる</remarks>
    ''' <history>
    ''' 　10.9.　2014/01/27　集合サービス用にカスタマイズ
    ''' </history>
    Friend Sub SetServiceKindData() Implements IServiceRegister.SetServiceKindData
        Dim master As New Controller.Master.ServiceMasterDataController

        ' Only service kinds of the community service type are listed.
        Dim serviceKinds As IList = master.GetServiceKinds(Business.Master.TO.ServiceType.COMMUNITY)

        'プルダウンをクリア
        Me.icmb_Code.Clear()
        Me.icmb_Code.SelectedIndex = -1

        For i As Integer = 0 To serviceKinds.Count - 1
            'サービス種類マスタを取得
            Dim serviceKind As Business.Master.TO.ServiceKind = CType(serviceKinds(i), Business.Master.TO.ServiceKind)
            ' The visible text joins the kind code and name with a full-width colon, so the code
            ' appears first in the list.
            Dim index As Integer = Me.icmb_Code.Items.Add(serviceKind.GetServiceKindCode & "：" & serviceKind.GetServiceKindName)
            ' The whole ServiceKind object is stored as the sub item; GetSelectedServiceKind and
            ' findSampleService cast it back.
            Me.icmb_Code.SubItems.Add(index, serviceKind)
        Next

    End Sub

    ''' <summary>
    ''' 選択されているサービス集可の種類を取得するメソッド
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedServiceKind() As Business.Master.TO.ServiceKind
        ' Requires a current selection; findSampleService checks SelectedIndex before reaching the
        ' path that calls this through getSampleServiceEntity.
        Return CType(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), _
                                        Business.Master.TO.ServiceKind)
    End Function

#End Region

    ''' <summary>各回コントロール背景色設定</summary>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 　10.9.　2014/01/27　集合サービス用にカスタマイズ
    ''' </history>
    Private Sub SetRadioButtonBackgroundColor(ByVal color As System.Drawing.Color)
        ' Applies the same colour to each of the seven radio buttons so they read as one group.
        rdo_Choka.BackColor = color
        rdo_Ketsujo.BackColor = color
        rdo_Kijun.BackColor = color
        rdo_Taisyo1.BackColor = color
        rdo_Taisyo2.BackColor = color
        rdo_Taisyogai1.BackColor = color
        rdo_Taisyogai2.BackColor = color
    End Sub

    ''' <summary>金額関連のコントロール設定</summary>
    ''' <param name="useMode"></param>
    ''' <param name="kbnPar">0デフォルト ：1割合加算 ：2単位加算 ：3単位減算</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 　10.9.　2014/01/27　集合サービス用にカスタマイズ
    ''' </history>
    Private Sub SetRateControl(ByVal useMode As Boolean, Optional ByVal kbnPar As Integer = 0)

        ' useMode drives the first rate input and its two labels together.
        Me.lbl_Rate.Visible = useMode
        Me.lbl_Rate2.Visible = useMode
        Me.inm_Rate.Enabled = useMode
        Me.inm_Rate.Visible = useMode

        ' The second rate input and its labels are hidden first and come back only in the kbnPar =
        ' 1 branch below.
        Me.inm_Rate2.Visible = False
        Me.inm_Rate2.Enabled = False
        Me.lbl_Rate3.Visible = False
        Me.lbl_Rate4.Visible = False

        ' 初期化
        If useMode = False Then
            ' When the inputs are switched off their values are reset to 0 and the colour to
            ' white, so no sample value leaks into a later save.
            Me.inm_Rate.Text = "0"
            Me.inm_Rate2.Text = "0"
        End If

        ' 割合区分
        If useMode = False Then
            Me.inm_Rate.BackColor = System.Drawing.Color.White
        End If

        ' Worked case: kbnPar 1 with useMode True shows both rate inputs and all four labels;
        ' kbnPar 2, 3 or the default 0 show only the first input.
        If kbnPar = 1 Then
            ' 割合加算
            lbl_Rate.Text = "加算割合"
            lbl_Rate2.Text = "％"
            ' 単位加算
            Me.inm_Rate2.Visible = useMode
            ' Both inputs follow useMode, so a call with kbnPar 1 and useMode False still leaves
            ' the second input hidden.
            Me.inm_Rate2.Enabled = useMode
            Me.lbl_Rate3.Visible = useMode
            Me.lbl_Rate4.Visible = useMode

        ElseIf kbnPar = 2 Then
            ' 単位数加算
            lbl_Rate.Text = "加算割合"
            lbl_Rate2.Text = "％"

        ElseIf kbnPar = 3 Then
            ' 単位数減算
            lbl_Rate.Text = "減算割合"
            ' Only kbnPar 3 switches the caption to a reduction rate; every other value keeps the
            ' addition caption, and the unit label is a percent sign in all cases.
            lbl_Rate2.Text = "％"
        Else
            lbl_Rate.Text = "加算割合"
            lbl_Rate2.Text = "％"
        End If

    End Sub

    ''' <summary>
    ''' 旧措置入所者でチェックを入れた場合パネルを表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chk_Kyushochinyusyosya_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Kyushochinyusyosya.CheckedChanged

        ' Checking the box shows the panel and preselects the basic option, so a choice always
        ' exists while the panel is visible.
        If chk_Kyushochinyusyosya.Checked Then
            Me.icn_Kyushochinyusyosya.Visible = True
            Me.rdo_KyushochiKihon.Checked = True
        Else
            ' Unchecking hides the panel and clears both options, so nothing is kept for a hidden
            ' choice.
            Me.icn_Kyushochinyusyosya.Visible = False
            Me.rdo_KyushochiKihon.Checked = False
            Me.rdo_KyushochiKagensan.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Validates the characters entered in the abbreviated-name field when it loses focus.
    ''' </summary>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_ServiceRyakusyo.Leave
        '名称略称のチェック処理
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub
    ''' <summary>
    ''' 照合する期間に0.0を入り減単位割合が食事提供加算or生活相談員配置等加算と小規模施設利用加算の場合はエラーメッセージ
    ''' </summary>
    ''' <param name="startDateBox">比較する開始期間</param>
    ''' <param name="endDateBox">比較する終了期間</param>
    ''' <param name="startDate2">照合する開始期間</param>
    ''' <param name="endDate2">照合する終了期間</param>
    ''' <param name="cmbKubun">ｴﾗｰを起こせるcmbBoxcontrol</param>
    ''' <param name="syoguKsnKbn">渡したい加算減算</param>
    ''' <remarks></remarks>
    Private Sub CheckSyoguKsnKbnDpl(ByVal startDateBox As CustomControl.CustomDateTime, _
                               ByVal endDateBox As CustomControl.CustomDateTime, _
                               ByVal startDate2 As String, _
                               ByVal endDate2 As String, _
                               ByVal cmbKubun As CustomControl.CustomComboBox, _
                               ByVal syoguKsnKbn As String)
        '開始、終了期間を和暦から数値に変更
        Dim startDateBox2 As String = Util.DateUtil.ToDominicalDate(startDateBox.JapaneseDate, True)
        ' Both box dates are converted to the same digit-string form as startDate2 and endDate2,
        ' so the ordinal string comparisons below follow date order.
        Dim endDateBox2 As String = Util.DateUtil.ToDominicalDate(endDateBox.JapaneseDate, False)
        '照合する期間内に収まっているなら
        If endDate2.CompareTo(startDateBox2) > 0 And endDate2.CompareTo(endDateBox2) <= 0 _
           OrElse endDateBox2.CompareTo(startDate2) > 0 And endDateBox2.CompareTo(endDate2) <= 0 Then
            '食事提供加算減算なら
            If Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex).Equals(syoguKsnKbn) Then
                ' Both date boxes and the combo turn pink before the throw, so the conflicting
                ' inputs stay marked after the error message.
                startDateBox.ComboColor = Color.Pink
                endDateBox.ComboColor = Color.Pink
                cmbKubun.BackColor = Color.Pink
                Dim kbnName(0) As String
                ' Codes 14 to 18 each map to one numeral that is passed as the argument of message
                ' WKN155; any other code leaves the argument Nothing.
                Select Case syoguKsnKbn
                    Case "14"
                        kbnName(0) = "Ⅲ"
                    Case "15"
                        kbnName(0) = "Ⅳ"
                    Case "16"
                        kbnName(0) = "Ⅴ"
                    Case "17"
                        kbnName(0) = "Ⅱ"
                    Case "18"
                        kbnName(0) = "Ⅰ"
                End Select
                Throw New InvalidDataException("WKN155", kbnName, cmbKubun)
            Else
                ' Without a conflict all three controls go back to white, clearing pink left by an
                ' earlier failed check.
                startDateBox.ComboColor = Color.White
                endDateBox.ComboColor = Color.White
                cmbKubun.BackColor = Color.White
            End If
        Else
            startDateBox.ComboColor = Color.White
            endDateBox.ComboColor = Color.White
            cmbKubun.BackColor = Color.White
        End If
    End Sub

#Region "サービス内容、サービス品目からのデータ参照処理"
    Private Sub findSampleService()

        Dim msc As New Controller.Master.ServiceMasterController

        ' A lookup needs a selected kind, an item code and a start period; without them the
        ' category list is cleared and, if a kind is chosen, the period and abbreviation fields
        ' get that kind's defaults.
        If Me.icmb_Code.SelectedIndex < 0 OrElse _
           (Me.ied_Code.Text.Equals(String.Empty)) OrElse _
           (idt_KikanStart.DominicalDate Is String.Empty) Then
            msc.clearSample(Me.icmb_Kubun)
            If Me.icmb_Code.SelectedItem IsNot Nothing Then
                msc.ClearDefaultService(CType(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), _
                                        Business.Master.TO.ServiceKind).GetServiceKindCode, Me.idt_KikanStart, Me.idt_KikanEnd, Me.chk_Abbreviate)
            End If
            Exit Sub
        End If

        Dim serviceKind As Business.Master.TO.ServiceKind _
                        = CType(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), _
                                        Business.Master.TO.ServiceKind)

        ' The category combo is rebuilt for the selected kind before any sample is applied,
        ' because SetSampleService selects an entry from that list.
        Call SetSpecialSettingType(serviceKind.GetServiceKindCode)

        Dim service As Business.Master.TO.CareService = getSampleServiceEntity()

        ' The search key is built from the kind, the item code and the entered period.
        Dim ret As IList = msc.getSampleServicesByCode(service)

        ' No match clears the sample entries and unticks the abbreviation box.
        If ret.Count = 0 Then
            msc.clearSample(Me.icmb_Kubun)
            Me.chk_Abbreviate.Checked = False
        ElseIf ret.Count = 1 Then
            Dim sampleService As Business.Master.TO.CareService = CType(ret(0), Business.Master.TO.CareService)
            SetSampleService(sampleService)
            ' With exactly one match, the end period becomes the first six digits, year and month,
            ' of the sample's end date.
            Me.idt_KikanEnd.DominicalDate = Util.DateUtil.ToNumberDate(sampleService.GetEndDate()).ToString().Substring(0, 6)
            'マスタの開始日が入力中の開始年月より後の場合、開始年月をマスタの開始日に合わせる

            If sampleService.GetStartDate() > Me.idt_KikanStart.DominicalDate.Substring(0, 6) & "01" Then

                Me.idt_KikanStart.DominicalDate = Util.DateUtil.ToNumberDate(sampleService.GetStartDate()).ToString().Substring(0, 6)

            End If


            ' Rates copied from a sample are read-only, so they cannot differ from the master
            ' value.
            Me.inm_Rate.Enabled = False
            Me.inm_Rate2.Enabled = False
        Else
            ' Several matches are narrowed by kind, item code and start; only the first result is
            ' applied, and the start period is left as entered in this case.
            Dim retCollection As IList = msc.getSampleServicesByCodeAndStart(service)
            If retCollection.Count = 0 Then
                msc.clearSample(Me.icmb_Kubun)
                Me.chk_Abbreviate.Checked = False
            Else
                Dim sampleService As Business.Master.TO.CareService = CType(retCollection(0), Business.Master.TO.CareService)
                SetSampleService(sampleService)
                Me.idt_KikanEnd.DominicalDate = Util.DateUtil.ToNumberDate(sampleService.GetEndDate()).ToString().Substring(0, 6)
                Me.inm_Rate.Enabled = False
                Me.inm_Rate2.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>サンプルサービスを画面へセットする</summary>
    ''' <param name="service">サンプルサービス</param>
    Private Sub SetSampleService(ByVal service As Business.Master.TO.CareService)

        'サンプルと異なる場合単位が設定されていない場所に前のテキストが残るバグの修正
        ' 割合区分が特定加算(Ｉ)の場合、金額加算
        If service.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") _
        OrElse service.GetSearchConfiguration.GetOfficedivision.Equals("2") _
        OrElse service.GetSearchConfiguration.GetAreaivision.Equals("2") Then
            Call SetRateControl(True)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number0
            Me.inm_Rate.Text = service.GetUnitage.ToString
            ' 区分が食事提供加算(Ⅱ)(Ⅲ)の場合、単位数加算
        ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("2") OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("5") OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("6") _
        OrElse service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("2") OrElse service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("3") _
        OrElse service.GetSearchConfiguration.GetBaseupSienKsn.Equals("2") Then
            ' These branches show a stored value divided by 10 with one decimal: a unit count of
            ' -35 becomes Abs 35, then 3.5.
            Call SetRateControl(True, RateControlID.Shogu)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number1

            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString
            ' 対象区分が(Ⅰ)～(Ⅱ)～の場合、割合加算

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
            Call SetRateControl(True, RateControlID.Shogu) '2007.4.1追加項目
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number1
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString

            ' 区分が夜勤職員(Ｉ)(Ⅱ)の場合、単位数加算
        ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("3") OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("4") Then
            ' This branch also fills the second rate input from a separate unit count, which
            ' SetRateControl shows only for the kbnPar 1 layout.
            Call SetRateControl(True, RateControlID.Syogu) '2007.4.1追加項目
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number1
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString
            Me.inm_Rate2.Text = service.GetUnitageSyoguksn.ToString
            ' 入浴介助(Ｉ)～(Ⅲ)への対応等の場合、単位加算を追加
            ' 身体拘束廃止未実施等減算の場合、単位減算を追加
            ' 介護職員処遇加算の場合、単位減算を追加
        ElseIf service.GetSearchConfiguration.GetSybsgsn.Equals("2") OrElse service.GetSearchConfiguration.GetSmbldgsn.Equals("2") OrElse service.GetSearchConfiguration.GetKaigoKsyouService.Equals("2") _
            OrElse service.GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") Then
            ' The unit count is shown as a positive whole number even when the master holds it as
            ' negative.
            Call SetRateControl(True, RateControlID.Sybsgsn) '2007.4.1追加項目
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number0
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage).ToString
            ' 看取り介護加算(Ｉ)の場合、割合加算を追加
        ElseIf service.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") Then
            Call SetRateControl(True, RateControlID.MD) '2007.4.1追加項目
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number1
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage) / 10).ToString
            ' 感染対策指導管理(Ｉ)の場合、金額加算を追加
        ElseIf service.GetSearchConfiguration.GetKansenTiaou.Equals("2") Then
            Call SetRateControl(True, RateControlID.MD)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number0
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage).ToString
        Else
            ' A sample with none of the listed flags shows no rate; its unit count goes to the
            ' unit field instead.
            Me.inm_Tani.Text = service.GetUnitage.ToString
        End If

        ' Unit types 06, 07 and 09 tick the abbreviation box; any other type unticks it.
        If service.GetUnitageType.Equals("06") OrElse service.GetUnitageType.Equals("07") OrElse service.GetUnitageType.Equals("09") Then
            Me.chk_Abbreviate.Checked = True
        Else
            Me.chk_Abbreviate.Checked = False
        End If

        ' 区分に必要なデータを設定
        Dim msc As New Controller.Master.ServiceMasterDataController
        ' The controller adds to the category combo the entries this sample needs, so the index
        ' lookup below can find the sample's category.
        msc.addItemForService(service, Me.icmb_Kubun)

        Me.icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(Me.icmb_Kubun, service)
        ' The category is fixed by the sample, so the combo is locked after its entry is chosen.
        Me.icmb_Kubun.Enabled = False

        ' Because the combo was just disabled, SetComboBoxBackColor gives it the system control
        ' colour rather than the white passed in.
        Me.SetComboBoxBackColor(Color.White, Me.icmb_Kubun) ' サンプルの品目が表示されるため背景色をセットしなおす

    End Sub

    Private Sub ied_Code_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ied_Code.Leave
        ' Leaving the item code field re-runs the lookup with the new code.
        Call findSampleService()
        Me.SetComboBoxBackColor(Color.White, Me.icmb_Kubun) ' サンプルの品目が表示されるため背景色をセットしなおす
    End Sub

    Private Sub idt_KikanStart_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idt_KikanStart.Leave
        ' Leaving the start period field re-runs the lookup, which may move the start or end
        ' period.
        Call findSampleService()
        Me.SetComboBoxBackColor(Color.White, Me.icmb_Kubun) ' サンプルの品目が表示されるため背景色をセットしなおす
    End Sub

    ''' <summary>サンプルとして検索する為のカテゴリを取得</summary>
    ''' <returns>検索用カテゴリ</returns>
    Private Function getSampleServiceEntity() As Business.Master.TO.CareService
        ' Builds a search key from the screen: kind code, item code and the period converted to
        ' digit strings.
        Dim service As New Business.Master.TO.CareService
        service.SetServiceKindCode(Me.GetSelectedServiceKind().GetServiceKindCode())
        service.SetServiceItemCode(Me.ied_Code.Text)
        service.SetStartDate(Util.DateUtil.ToDominicalDate(Me.idt_KikanStart.JapaneseDate, True))
        ' A blank end period is written back to the screen as the maximum month, so the field no
        ' longer reads blank after a lookup.
        If Me.idt_KikanEnd.DominicalDate.Equals("") Then
            Me.idt_KikanEnd.DominicalDate = Util.DateUtil.GetMaxDominicalMonth
        End If
        ' The start and end are converted with opposite flags, True for the start and False for
        ' the end, matching the start and end conversions in CheckSyoguKsnKbnDpl.
        service.SetEndDate(Util.DateUtil.ToDominicalDate(Me.idt_KikanEnd.JapaneseDate, False))
        Return service
    End Function

#End Region
#Region "特定のコントロール背景色制御処理"
    ''' <summary>
    ''' コンボボックスの背景色設定(使用不可→SystemColorsDefaultにする)
    ''' </summary>
    ''' <param name="color">指定色</param>
    ''' <remarks></remarks>
    Private Sub SetComboBoxBackColor(ByVal color As System.Drawing.Color, ByVal ComboBox As CustomControl.CustomComboBox)

        ' Only an enabled combo takes the requested colour; a disabled one always gets the system
        ' control colour, whatever is passed.
        If ComboBox.Enabled Then
            ComboBox.BackColor = color
        Else
            ComboBox.BackColor = SystemColors.Control
        End If
    End Sub

#End Region

End Class
End Namespace
