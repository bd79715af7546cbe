' Manages the input events and the enabled state of the registration area of a service master
' editor, and implements IServiceRegister so a host can switch it between default, insert and
' update modes and load a service into it. Most enabling decisions depend on two inputs: the
' shared sogojigyoTab field and ServiceMasterController.IsImported(False), which each method asks
' a fresh controller for. Choosing a 区分 drives SetRateControl for the 100% and 70% rate inputs.
' SetService fills the fields through SetServiceDetail and then calls setRateEnable.
' SetDefaultMode and SetInsertMode both start with ClearGrpTouroku, which sets regist back to
' False.
Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister


    '保険者番号を保持しておく

    '区分が選択された時のイベント
    Private Sub icmb_Kubun_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Kubun.SelectedIndexChanged


        ' With no 区分 selected (for example after the Delete key or a SelectedIndex of -1), the
        ' rate inputs are turned off and the handler exits early, so the unit and radio reset at
        ' the end is skipped.
        If icmb_Kubun.SelectedItem Is Nothing Then
            SetRateControl(False, 0)
            Exit Sub
        Else
            '区分がNo.14,17の場合、給付率１００％、７０％入力制御を外す
            If CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("14") OrElse CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("17") Then
                ' The second argument picks the rate mode: 2 for codes 14 and 17, 1 for 15 and 16,
                ' and 0 for any other code; SubItems(1) is compared as exact text.
                SetRateControl(True, 2)
            ElseIf CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("15") OrElse CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("16") Then
                'サンプルサービスなしの場合１００％入力制御を外す
                SetRateControl(True, 1)
            Else
                SetRateControl(True, 0)
            End If
        End If

        ' These checks run after SetRateControl so they can switch the rate inputs off again:
        ' always on the 介護保険 tab, and on the チェック済 tab only when IsImported returns True. Moving
        ' them above SetRateControl would let it enable the inputs again.
        If sogojigyoTab = Business.Master.TO.EnterpriseServiceType.チェック済 Then
            Dim controller As New Controller.Master.ServiceMasterController()
            If controller.IsImported(False) Then
                inm_Rate.Enabled = False
                inm_Rate2.Enabled = False
            End If

        ElseIf sogojigyoTab = Business.Master.TO.EnterpriseServiceType.介護保険 Then
            inm_Rate.Enabled = False
            inm_Rate2.Enabled = False
        End If


        ' 単位をクリアする
        inm_Tani.Value = 0
        ' 対象・対象外をデフォルトのOFFにする
        rdo_Taisyogai2.Checked = True
    End Sub

    'コンボボックスでDeleteキーが押された場合、SelectedItemをnullにする
    Private Sub icmb_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Code.KeyDown
        ' Clearing the code combo goes on to SetInsertMode, which empties the whole registration
        ' area and not only this combo.
        If e.KeyCode = Keys.Delete Then
            icmb_Code.SelectedIndex = -1
            SetInsertMode()
        End If
    End Sub

    'コンボボックスでDeleteキーが押された場合、SelectedItemをnullにする
    Private Sub icmb_Tani_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Tani.KeyDown
        ' When the 単位 selection is removed, the 回数 input is enabled again.
        If e.KeyCode = Keys.Delete Then
            icmb_Tani.SelectedIndex = -1
            inm_Kaisu.Enabled = True
        End If
    End Sub

    'コンボボックスでDeleteキーが押された場合、SelectedItemをnullにする
    Private Sub icmb_Kubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Kubun.KeyDown
        ' Does the same as the empty-selection branch of icmb_Kubun_SelectedIndexChanged, so the
        ' rate inputs are switched off together with the selection.
        If e.KeyCode = Keys.Delete Then
            icmb_Kubun.SelectedIndex = -1
            SetRateControl(False, 0)
        End If
    End Sub

    '回数にはマイナスを入力させない
    Private Sub inm_Kaisu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Kaisu.KeyPress
        ' Only the minus character is blocked; every other key goes through to the control
        ' unchanged.
        Dim key As String = e.KeyChar.ToString()
        Select Case key
            Case "-"
                e.Handled = True
        End Select
    End Sub

    Friend Function GetServiceType() As Business.Master.TO.ServiceType Implements IServiceRegister.GetServiceType
        Return Business.Master.TO.ServiceType.総合事業
    End Function

    Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist
        ' ClearGrpTouroku resets regist to False, and nothing in this file sets it back to True.
        Return regist
    End Function

    ''' <summary>
    ''' Leaves the area cleared and locked, with the radio buttons tinted (192, 255, 192) rather
    ''' than white.
    ''' </summary>
    Friend Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode
        ClearGrpTouroku()
        grp_Touroku.Enabled = False
        SetAllControlBackColor(Color.White)
        SetRadioButtonBackgroundColor(Color.FromArgb(192, 255, 192))
    End Sub

    Friend Sub SetInsertMode() Implements IServiceRegister.SetInsertMode
        ClearGrpTouroku()
        Dim controller As New Controller.Master.ServiceMasterController()
        ' Full editing is given when nothing is imported or on the 介護保険 tab. The ElseIf runs only
        ' for an import on the チェック済 tab. An import on any other tab matches neither branch and
        ' gets only the clearing and the tab rules below.
        If Not controller.IsImported(False) OrElse sogojigyoTab = Business.Master.TO.EnterpriseServiceType.介護保険 Then
            setEnable(True)
            SetAllControlBackColor(Color.White)
            SetRadioButtonBackgroundColor(Color.White)
            Me.ActiveControl = icmb_Code
            ' 給付率 and 利用者負担額 stay disabled even in the fully editable branch.
            inm_Kyufuritsu.Enabled = False
            inm_RiyosyaFtnGaku.Enabled = False
            SetEnabledAbbreviate(True)
        ElseIf sogojigyoTab = Business.Master.TO.EnterpriseServiceType.チェック済 Then
            ' For an imported check the code combo is the only input left open; every group and
            ' date is locked, and the 対象 radio is forced on.
            grp_Touroku.Enabled = True
            btn_DispMaster.Enabled = False
            grp_Hihokensya.Enabled = False
            grp_Santei.Enabled = False
            grp_Option.Enabled = False
            inm_Kaisu.Enabled = False
            inm_Tani.Enabled = False
            lbl_ShuruiCode.Enabled = True
            lbl_KomokuCode.Enabled = True
            lbl_Ryakusyo.Enabled = True
            lbl_NengetsuKikan.Enabled = True
            lbl_TokusyuKubun.Enabled = True
            ied_ServiceRyakusyo.Enabled = False
            idt_KikanEnd.Enabled = False
            icmb_Code.Enabled = True
            ied_Code.Enabled = False
            idt_KikanStart.Enabled = False
            SetEnabledAbbreviate(False)
            icmb_Kubun.Enabled = False
            lbl_Shikyugendogaku.Enabled = False
            grp_TaisyoTaisyogai2.Enabled = False
            rdo_Taisyo2.Checked = True
            inm_Kyufuritsu.Enabled = False
            inm_RiyosyaFtnGaku.Enabled = False
            SetAllControlBackColor(Color.White)
            SetRadioButtonBackgroundColor(Color.White)
            Me.ActiveControl = icmb_Code
        End If

        ' Runs after the branch above and so overrides it: the 独自 and チェック済 tabs get a 給付率 text of
        ' "90", and the 介護保険 tab locks 区分 and both rates.
        Select Case sogojigyoTab
            Case Business.Master.TO.EnterpriseServiceType.独自
                inm_Kyufuritsu.Text = "90"
                inm_Kyufuritsu.Enabled = False
                inm_RiyosyaFtnGaku.Enabled = False
            Case Business.Master.TO.EnterpriseServiceType.チェック済
                inm_Kyufuritsu.Text = "90"
                inm_Kyufuritsu.Enabled = False
                inm_RiyosyaFtnGaku.Enabled = False
            Case Business.Master.TO.EnterpriseServiceType.介護保険
                icmb_Kubun.Enabled = False
                inm_Rate.Enabled = False
                inm_Rate2.Enabled = False
        End Select

        ' The 区分 list is emptied and then refilled by SetKubunData each time insert mode is
        ' entered.
        icmb_Kubun.Items.Clear()
        SetKubunData()
    End Sub

    ''' <summary>
    ''' The code combo, the item code and the start date stay locked while the other groups are
    ''' opened; the tab checks below then narrow this further.
    ''' </summary>
    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode
        grp_Touroku.Enabled = True
        btn_DispMaster.Enabled = False
        icmb_Code.Enabled = False
        ied_Code.Enabled = False
        idt_KikanStart.Enabled = False
        grp_Hihokensya.Enabled = True
        grp_Santei.Enabled = True
        grp_Option.Enabled = True
        ied_ServiceRyakusyo.Enabled = True

        If sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then
            inm_Kyufuritsu.Enabled = False
            inm_RiyosyaFtnGaku.Enabled = False
        End If

        ' The controller made here is asked twice: once to lock most inputs and once to choose
        ' whether abbreviation is allowed.
        If sogojigyoTab = Business.Master.TO.EnterpriseServiceType.チェック済 Then
            Dim controller As New Controller.Master.ServiceMasterController()
            If controller.IsImported(False) Then
                inm_Tani.Enabled = True
                idt_KikanEnd.Enabled = True
                ied_ServiceRyakusyo.Enabled = False
                chk_Jigyotaisyousya.Enabled = False
                chk_Shien1.Enabled = False
                chk_Shien2.Enabled = False
                icmb_Tani.Enabled = False
                inm_Kaisu.Enabled = False
                icmb_KaisuuLmtTrm.Enabled = False
                icmb_Kubun.Enabled = False
                inm_Rate.Enabled = False
                inm_Rate2.Enabled = False
                lbl_Shikyugendogaku.Enabled = False
                grp_TaisyoTaisyogai2.Enabled = False
                ' Unlike insert mode, update mode for an import clears the 対象 radio.
                rdo_Taisyo2.Checked = False
                lbl_Shikyugendogaku.Enabled = False
                grp_TaisyoTaisyogai2.Enabled = False
            End If
            inm_Kyufuritsu.Enabled = False
            inm_RiyosyaFtnGaku.Enabled = False
            If controller.IsImported(False) Then
                SetEnabledAbbreviate(False)
            Else
                SetEnabledAbbreviate(True)
            End If
        End If

        ' The 介護保険 tab always locks 区分 and both rate inputs, whatever the import state.
        If sogojigyoTab = Business.Master.TO.EnterpriseServiceType.介護保険 Then
            icmb_Kubun.Enabled = False
            inm_Rate.Enabled = False
            inm_Rate2.Enabled = False
        End If

        SetAllControlBackColor(Color.White)
        SetRadioButtonBackgroundColor(Color.White)
    End Sub

    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    '''     登録エリアの入力内容をクリアします。</summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' -------------------------------------------------------------------------------------
    Friend Overridable Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku
        ' Resets each input to its empty value; the period dates get fixed default numbers rather
        ' than blanks.
        icmb_Code.SelectedIndex = -1
        ied_Code.Text = String.Empty
        ied_ServiceRyakusyo.Text = String.Empty
        inm_Tani.Value = 0
        chk_Abbreviate.Checked = False
        idt_KikanStart.Number = 20150401000000L
        idt_KikanEnd.Number = 20871231000000L
        chk_Jigyotaisyousya.Checked = False
        chk_Shien1.Checked = False
        chk_Shien2.Checked = False
        icmb_Tani.SelectedIndex = -1
        inm_Kaisu.Value = 0
        icmb_KaisuuLmtTrm.SelectedIndex = -1
        icmb_Kubun.SelectedIndex = -1
        inm_Rate.Value = 0
        rdo_Taisyo2.Checked = True
        inm_Rate2.Value = 0
        inm_Kyufuritsu.Value = 0
        inm_RiyosyaFtnGaku.Value = 0
        ' Clearing the area also stops CanRegist from reporting True.
        regist = False
        ' Called last so the rate inputs end up disabled whatever the selection resets above have
        ' triggered.
        SetRateControl(False, 0)
    End Sub

    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    '''     テキストボックス、コンボボックス、ラジオボタン、チェックボックスの
    '''     Enabledを制御します。</summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' -------------------------------------------------------------------------------------
    Private Sub SetMasterMode()

        ' Locks the code, name and option groups and opens only the unit and the start and end
        ' dates.
        icmb_Code.Enabled = False
        ied_Code.Enabled = False
        ied_ServiceRyakusyo.Enabled = False
        grp_Hihokensya.Enabled = False
        grp_Santei.Enabled = False
        grp_Option.Enabled = False
        inm_Tani.Enabled = True
        idt_KikanStart.Enabled = True
        idt_KikanEnd.Enabled = True
        SetEnabledAbbreviate(False)

        inm_Kyufuritsu.Enabled = False
        inm_RiyosyaFtnGaku.Enabled = False

    End Sub


    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    '''     省略入力チェックボックスとラベルを制御します。</summary>
    ''' <param name="allow"></param>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' -------------------------------------------------------------------------------------
    Private Sub SetEnabledAbbreviate(ByVal allow As Boolean)
        ' When allow is False the box is also unchecked; the import check below can still disable
        ' it when allow is True, but in that case it keeps its checked state.
        chk_Abbreviate.Enabled = allow
        lbl_Reference.Enabled = allow
        If allow = False Then
            chk_Abbreviate.Checked = False
        End If

        ' チェック済みの時
        Dim controller As New Controller.Master.ServiceMasterController()
        If sogojigyoTab = Business.Master.TO.EnterpriseServiceType.チェック済 AndAlso controller.IsImported(False) Then
            chk_Abbreviate.Enabled = False
            lbl_Reference.Enabled = False
        End If
    End Sub

    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    '''     サービス表表示ボタンの表示・非表示を制御します。</summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' -------------------------------------------------------------------------------------
    Private Sub SetDispMasterButton()
        Dim controller As New Controller.Master.ServiceMasterController()
        ' The button needs both an import and a selected service kind; if either is missing it
        ' stays disabled.
        If controller.IsImported(False) AndAlso icmb_Code.SelectedItem IsNot Nothing Then '取込元がチェック済の時は、サービス種類が選択された状態
            btn_DispMaster.Enabled = True '表示可
        Else
            btn_DispMaster.Enabled = False '表示不可
        End If
    End Sub

    Friend Sub SetService(ByVal service As Business.Master.TO.CareService) Implements IServiceRegister.SetService
        ' CType throws InvalidCastException if the service is not an EnterpriseService.
        ' setRateEnable runs after the fields are filled so it sees the loaded values.
        SetServiceDetail(CType(service, Business.Master.TO.EnterpriseService))
        setRateEnable()
    End Sub


    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    '''     コンボボックスから該当の項目を設定します。</summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' -------------------------------------------------------------------------------------
    Private Sub SetServiceDetail(ByVal service As Business.Master.TO.EnterpriseService)

        ''--------------------------------------
        ''指定されたTOのコードの部分を設定する
        ''--------------------------------------
        Dim ind As Integer = 0
        '連番確定後、codeの先頭の数値を抜き出してそのindexを設定する
        For Each item As GrapeCity.Win.Editors.ListItem In icmb_Code.Items
            ' Compares the first two characters of each item's text with the service kind code.
            ' The change handler is detached while the index is set, so the code's own selection
            ' logic does not run. If no item matches, the selection is left as it was.
            If item.Text.Substring(0, 2).Equals(service.GetServiceKindCode()) Then
                RemoveHandler icmb_Code.SelectedIndexChanged, AddressOf icmb_Code_SelectedIndexChanged
                icmb_Code.SelectedIndex = ind
                AddHandler icmb_Code.SelectedIndexChanged, AddressOf icmb_Code_SelectedIndexChanged
                Exit For
            End If
            ' ind follows the position in the For Each, because ListItem does not supply an index
            ' here.
            ind += 1
        Next

        ied_Code.Text = service.GetServiceItemCode()
        ied_ServiceRyakusyo.Text = service.GetServiceName()
        ' serviceNameMoto keeps the name as it was loaded, separate from the editable text box.
        serviceNameMoto = service.GetServiceName()

        idt_KikanStart.Number = Util.DateUtil.ToNumberDate(service.GetStartDate())
        idt_KikanEnd.Number() = Util.DateUtil.ToNumberDate(service.GetEndDate())

        ' Each flag is checked only when the stored value is exactly "1".
        chk_Jigyotaisyousya.Checked = service.GetJigyoTaisyo().Equals("1")
        chk_Shien1.Checked = service.GetNeedOfSupport1().Equals("1")
        chk_Shien2.Checked = service.GetNeedOfSupport2().Equals("1")

        icmb_Tani.SelectedIndex = GetSelectedComboIndex(icmb_Tani, service.GetCalcUnit())

        inm_Kaisu.Value = service.GetLimitCount()

        icmb_KaisuuLmtTrm.SelectedIndex = GetSelectedComboIndex(icmb_KaisuuLmtTrm, service.GetCalcPriod())

        Dim c As Controller.Master.ServiceMasterDataController = New Controller.Master.ServiceMasterDataController
        ' The 区分 list is built for this service before its index is looked up.
        c.addItemForService(service, icmb_Kubun)

        icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(icmb_Kubun, service)

        '区分が選択されていない場合は、単位を設定
        If icmb_Kubun.SelectedIndex = -1 Then
            ' The unitage goes to 単位 only when no 区分 matched; otherwise it is loaded as the 100%
            ' rate. For example, a unitage of 500 with a 区分 selected ends up in inm_Rate.
            inm_Tani.Value = service.GetUnitage()
        Else
            inm_Rate.Value = service.GetUnitage()
        End If

        '「サンプルサービスのみ」区分の場合
        Dim sampleController As New Controller.Master.ServiceMasterController
        ' Runs after the index is set, so the check sees the 区分 that was just selected.
        If sampleController.isUseSampleService(icmb_Kubun) Then
            '100%、70%入力欄を操作不可とする
            inm_Rate.Enabled = False
            inm_Rate2.Enabled = False

        End If

        setTaisyoTaisyogai2Enable()

        '制御項目設定を取得する
        Dim controlConfig As Business.Master.TO.ServiceControlConfiguration = service.GetControlConfiguration
        ' "1" selects 対象 and "0" selects 対象外; any other value sets both to False.
        rdo_Taisyo2.Checked = controlConfig.GetSupplyLimitType().Equals("1")
        rdo_Taisyogai2.Checked = controlConfig.GetSupplyLimitType().Equals("0")

        ' The 70% value is loaded only when Syoguksn is "3" or "4"; otherwise inm_Rate2 keeps the
        ' value it already had.
        If service.GetSearchConfiguration.GetSyoguksn().Equals("3") OrElse service.GetSearchConfiguration.GetSyoguksn().Equals("4") Then
            inm_Rate2.Value = service.GetUnitageSyoguksn() '70%
        End If

        inm_Kyufuritsu.Value = service.GetBenefitRate()
        inm_RiyosyaFtnGaku.Value = service.GetUserWeightedAmount()

        '取込元が保険者の時、保険者番号を保持しておく
        insuranceNo = service.GetInsuranceNo()

        ' 区分 is always locked after loading, whatever the mode enabled before.
        icmb_Kubun.Enabled = False
    End Sub

End Class
End Namespace
