' Drives a service-entry panel: keyboard and selection events on its inputs, plus the
' IServiceRegister mode methods that clear, enable and lock the registration group. SetDefaultMode
' and SetInsertMode both start with ClearGrpTouroku, which resets every field and the regist flag
' that CanRegist returns. SetUpdateMode keeps the current values and only locks the kind, item
' code and start date. SetService fills the form from a CareService. It fills the icmb_Kubun list
' from master data and selects an item with the selection handler detached, so the handler's
' resets cannot overwrite values loaded just before.
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.UI.Base

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "メンバ変数宣言"

#End Region

#Region "イベント"

    ''' <summary>
    ''' Turns the rate inputs on only for the listed codes in the second subitem of the selected
    ''' item. For those codes it zeroes the unit count and forces both "Taisyogai" radios. The
    ''' second argument to SetRateControl is 2 for "14" or "17", 1 for "15" or "16", and 0 for the
    ''' rest. For example, selecting an item whose code is "15" calls SetRateControl(True, 1).
    ''' </summary>
    Private Sub icmb_Kubun_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icmb_Kubun.SelectedIndexChanged

        ' An empty selection, such as after Items.Clear or a Delete key press, turns the rate
        ' inputs off and skips the kind check below.
        If Me.icmb_Kubun.SelectedItem Is Nothing Then
            SetRateControl(False, 0)
            Exit Sub
        End If

        If Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("01") _
            OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("10") _
            OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("11") _
            OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") _
            OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") _
            OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") _
            OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17") Then

            Me.inm_Tani.Value = 0
            Me.rdo_Taisyogai1.Checked = True
            Me.rdo_Taisyogai2.Checked = True

            If CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("14") _
                OrElse CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("17") Then
                SetRateControl(True, 2)
            ElseIf CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("15") _
                OrElse CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("16") Then
                SetRateControl(True, 1)
            Else
                SetRateControl(True, 0)
            End If
        Else
            SetRateControl(False, 0)
        End If

        ' This check runs after the code-based decision, so a service kind of "67" turns the rate
        ' inputs off whatever the selected item's code enabled above.
        Dim kind As ServiceKind = GetSelectedServiceKind()
        If kind.GetServiceKindCode.Equals("67") Then
            SetRateControl(False, 0)
        End If

    End Sub

    ''' <summary>
    ''' Delete clears the kind selection and then resets the whole panel through SetInsertMode,
    ''' which also clears every other entry.
    ''' </summary>
    Private Sub icmb_Code_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles icmb_Code.KeyDown
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Code.SelectedIndex = -1
            SetInsertMode()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the calculation unit re-enables the count input so it can be edited again.
    ''' </summary>
    Private Sub icmb_Tani_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles icmb_Tani.KeyDown
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Tani.SelectedIndex = -1
            Me.inm_Kaisu.Enabled = True
        End If
    End Sub

    Private Sub icmb_Jyoken_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles icmb_Jyoken.KeyDown
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Jyoken.SelectedIndex = -1
        End If
    End Sub

    Private Sub icmb_Kubun_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles icmb_Kubun.KeyDown
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Kubun.SelectedIndex = -1
            ' Matches the empty-selection branch of the selection handler, turning the rate inputs
            ' off.
            SetRateControl(False, 0)
        End If
    End Sub

    Private Sub icmb_GaibuCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles icmb_GaibuCode.KeyDown
        If e.KeyCode = Keys.Delete Then
            Me.icmb_GaibuCode.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Swallows the minus key so a negative count cannot be typed; this only filters keystrokes.
    ''' </summary>
    Private Sub inm_Kaisu_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles inm_Kaisu.KeyPress
        Dim key As String = e.KeyChar.ToString()
        Select Case key
            Case "-"
                e.Handled = True
        End Select
    End Sub

#End Region

#Region "メソッド"

#Region "IServiceRegister メソッド"

    ''' <summary>
    ''' Tells IServiceRegister callers that this panel handles the preservation service type.
    ''' </summary>
    Friend Function GetServiceType() As ServiceType Implements IServiceRegister.GetServiceType
        Return ServiceType.PRESERVATION
    End Function

    ''' <summary>
    ''' Reports the regist flag. ClearGrpTouroku sets it to False, and nothing in these methods sets
    ''' it to True.
    ''' </summary>
    Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist
        Return regist
    End Function

    ''' <summary>
    ''' Clears the registration group and disables it as a whole, with white inputs and light green
    ''' radio backgrounds.
    ''' </summary>
    Friend Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode

        ClearGrpTouroku()

        Me.grp_Touroku.Enabled = False

        SetAllControlBackColor(Color.White)

        ' Applied after the all-controls colour, so this green is the last colour given to the
        ' radio buttons.
        SetRadioButtonBackgroundColor(Color.FromArgb(192, 255, 192))

    End Sub

    ''' <summary>
    ''' Prepares a blank entry. Kind-dependent inputs (the condition and kubun combos, the external
    ''' service group and the facility type combo) start disabled; SetServiceMode enables some of
    ''' them once a kind is chosen.
    ''' </summary>
    Friend Sub SetInsertMode() Implements IServiceRegister.SetInsertMode

        ClearGrpTouroku()

        Me.grp_Touroku.Enabled = True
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

        ' Passing False also unchecks the abbreviate box.
        SetEnabledAbbreviate(False)

        Me.icmb_Jyoken.Enabled = False
        Me.icmb_Kubun.Enabled = False
        Me.lbl_Shikyugendogaku.Enabled = True
        Me.grp_TaisyoTaisyogai2.Enabled = True

        Me.rdo_Taisyo2.Checked = True
        Me.rdo_Taisyo1.Checked = True

        Me.lbl_ShisetuRukei.Enabled = True
        Me.icmb_ShisetuRukei.Enabled = False

        SetAllControlBackColor(Color.White)
        SetRadioButtonBackgroundColor(Color.White)

        ' Focus starts on the kind combo, since the kind selection drives which other inputs
        ' SetServiceMode enables.
        Me.ActiveControl = Me.icmb_Code

    End Sub

    ''' <summary>
    ''' Leaves the loaded values in place and locks the kind, item code and start date, while the
    ''' rest of the group stays editable.
    ''' </summary>
    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode

        Me.grp_Touroku.Enabled = True
        Me.icmb_Code.Enabled = False
        Me.ied_Code.Enabled = False
        Me.idt_KikanStart.Enabled = False

        SetAllControlBackColor(Color.White)
        SetRadioButtonBackgroundColor(Color.White)

    End Sub

    ''' <summary>
    ''' Resets every input to its empty or default state. The condition, kubun and facility type
    ''' lists are emptied, so they must be refilled before they can be selected again; SetService
    ''' refills icmb_Kubun.
    ''' </summary>
    Friend Overridable Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku

        Me.icmb_Code.SelectedIndex = -1
        Me.ied_Code.Text = String.Empty
        Me.icmb_GaibuCode.SelectedIndex = -1
        Me.ied_ServiceRyakusyo.Text = String.Empty
        Me.inm_Tani.Value = 0
        Me.chk_Abbreviate.Checked = False
        ' The period resets to the StartKikan and EndKikan values rather than to blanks.
        Me.idt_KikanStart.Number = StartKikan
        Me.idt_KikanEnd.Number = EndKikan
        Me.chk_Shien1.Checked = False
        Me.chk_Shien2.Checked = False
        Me.chk_Higaito.Checked = False
        Me.icmb_Tani.SelectedIndex = -1
        Me.inm_Kaisu.Value = 0
        Me.rdo_Taisyo1.Checked = True
        Me.rdo_Taisyo2.Checked = True
        Me.rdo_Kijun.Checked = True
        Me.icmb_Jyoken.Items.Clear()
        Me.icmb_Kubun.Items.Clear()
        Me.icmb_ShisetuRukei.Items.Clear()
        ' After a clear, CanRegist returns False.
        Me.regist = False

        ' Turns the rate inputs off explicitly, independent of any event raised by emptying the
        ' kubun list.
        SetRateControl(False, 0)

    End Sub

    ''' <summary>
    ''' When allow is False the box is also unchecked, so a disabled box never stays checked.
    ''' </summary>
    Private Sub SetEnabledAbbreviate(ByVal allow As Boolean)

        Me.chk_Abbreviate.Enabled = allow
        Me.lbl_Reference.Enabled = allow
        If allow = False Then
            Me.chk_Abbreviate.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Resets the calculation unit and count, leaving the count input enabled.
    ''' </summary>
    Private Sub ClearGrpCalc()

        icmb_Tani.SelectedIndex = -1

        Me.inm_Kaisu.Enabled = True
        Me.inm_Kaisu.Value = 0
    End Sub

    ''' <summary>
    ''' Enables the common inputs, adjusts the limit and insured-person inputs by the selected kind
    ''' code, then sets the external service group and the facility type combo.
    ''' </summary>
    Private Sub SetServiceMode()

        Me.grp_Hihokensya.Enabled = True
        Me.grp_Santei.Enabled = True
        Me.grp_Option.Enabled = True

        Me.lbl_ShuruiCode.Enabled = True
        Me.lbl_KomokuCode.Enabled = True
        Me.lbl_Ryakusyo.Enabled = True
        Me.lbl_NengetsuKikan.Enabled = True
        Me.ied_ServiceRyakusyo.Enabled = True
        Me.idt_KikanEnd.Enabled = True

        Me.rdo_Kijun.Checked = True

        ' For "46" the limit label and its radio group keep whatever enabled state they had. Only
        ' the default branch re-checks rdo_Taisyo1; "35" checks rdo_Taisyo2 alone.
        Select Case GetSelectedServiceKind.GetServiceKindCode()

            'コード34が選択された場合
            Case "34"

                Me.lbl_Shikyugendogaku.Enabled = False
                Me.grp_TaisyoTaisyogai2.Enabled = False
                Me.rdo_Taisyogai2.Checked = True

                'コード35が選択された場合
            Case "35"

                Me.lbl_Shikyugendogaku.Enabled = True
                Me.grp_TaisyoTaisyogai2.Enabled = True
                Me.rdo_Taisyo2.Checked = True

                'コード46が選択された時
            Case "46"

                Me.grp_Hihokensya.Enabled = False
                Me.grp_Santei.Enabled = False

                Me.rdo_Taisyogai2.Checked = True
                Me.grp_Option.Enabled = False

            Case Else

                Me.lbl_Shikyugendogaku.Enabled = True
                Me.grp_TaisyoTaisyogai2.Enabled = True
                Me.rdo_Taisyo2.Checked = True
                Me.rdo_Taisyo1.Checked = True
        End Select

        '加算パターン2の時
        Dim svKind As ServiceKind = DirectCast(Me.icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind)
        ' The DirectCast above needs a kind selected in icmb_Code. Outside pattern "2" the
        ' external service selection is also cleared, so a stale choice is not kept while its
        ' group is disabled.
        If svKind.GetSummaryPattern.Equals("2") Then
            Me.grp_GaibuService.Enabled = True
        Else
            Me.grp_GaibuService.Enabled = False
            Me.icmb_GaibuCode.SelectedIndex = -1
        End If

        Select Case GetSelectedServiceKind.GetServiceKindCode()
            '２３：ユニット型指定介護老人福祉施設
            '２６：ユニット型指定介護老人福祉施設（老人福祉法特定施設入所者生活介護）（短期入所）
            '５３：ユニット型指定介護老人福祉施設（短期入所)
            Case "23", "26", "53"
                Me.icmb_ShisetuRukei.Enabled = True
            Case Else
                Me.icmb_ShisetuRukei.Enabled = False

        End Select

    End Sub

    ''' <summary>
    ''' Selects the matching kind, places the unitage either in the rate inputs or in the unit
    ''' count, then sets flags, period, combos, radios, kubun list, facility type and external
    ''' service from the service.
    ''' </summary>
    Friend Overridable Sub SetService(ByVal service As CareService) Implements IServiceRegister.SetService

        Me.icmb_Code.SelectedIndex = -1

        ' A linear search by kind code; with no match icmb_Code stays at -1.
        For index As Integer = 0 To Me.icmb_Code.Items.Count - 1

            Dim kind As ServiceKind = DirectCast(icmb_Code.Items(index).SubItems(1).Value, ServiceKind)
            If (kind.GetServiceKindCode.Equals(service.GetServiceKindCode)) Then
                Me.icmb_Code.SelectedIndex = index
                Exit For
            End If
        Next

        Me.ied_Code.Text = service.GetServiceItemCode
        Me.ied_ServiceRyakusyo.Text = service.GetServiceName

        ' If any of the three search settings matches its constant, the rate input gets the
        ' unitage with mode 0, except for the SERVICE_UNITA_KOSITU_CODE kind, where the unitage is
        ' placed nowhere. Otherwise Syoguksn picks mode 2, or mode 1 with a second rate. Failing
        ' both, the unitage goes to inm_Tani. For example, SYOGUKSN_TUSYO gives
        ' SetRateControl(True, 1), with inm_Rate set to the unitage and inm_Rate2 set to the
        ' Syoguksn unitage.
        If service.GetSearchConfiguration.GetSpecialAreaAdder.Equals(SPECIAL_AREA_ADDER) _
            OrElse service.GetSearchConfiguration.GetOfficedivision.Equals(OFFICE_DIVISION) _
            OrElse service.GetSearchConfiguration.GetAreaivision.Equals(AREA_DIVISION) Then

            Dim selectedKind As ServiceKind = GetSelectedServiceKind()
            If selectedKind.GetServiceKindCode.Equals(SERVICE_UNITA_KOSITU_CODE) = False Then
                SetRateControl(True, 0)
                Me.inm_Rate.Value = service.GetUnitage
            End If


        Else
            '③「定員超過」「人員基準欠如」「老人保健施設」「療養型（病院）」「短期入所生活介護・介護予防～（老人短期～）
            If service.GetSearchConfiguration.GetSyoguksn.Equals(SYOGUKSN_DOUBLE_CHOUKA) = True _
                OrElse service.GetSearchConfiguration.GetSyoguksn.Equals(SYOGUKSN_NINNCYOU) = True Then

                SetRateControl(True, 2)
                Me.inm_Rate.Value = service.GetUnitage

                '③「（日中型）通所介護・介護予防～」「（宿泊型）認知症対応型共同生活介護」
            ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals(SYOGUKSN_TUSYO) = True _
                OrElse service.GetSearchConfiguration.GetSyoguksn.Equals(SYOGUKSN_NINSIKISYOKOUKI) = True Then

                SetRateControl(True, 1)
                Me.inm_Rate.Value = service.GetUnitage
                Me.inm_Rate2.Value = service.GetUnitageSyoguksn
            Else
                '　上記以外の場合
                Me.inm_Tani.Value = service.GetUnitage

            End If
        End If

        '単位数単価識別区分が単位数：06、点数（１点10円）:07、点数（cash）:09の場合
        If service.GetUnitageType.Equals(UNIT_DIGITS_BUSSI_CASH_KUBUN_TANI) = True _
            OrElse service.GetUnitageType.Equals(UNIT_DIGITS_BUSSI_CASH_KUBUN_TEN) = True _
            OrElse service.GetUnitageType.Equals(UNIT_DIGITS_BUSSI_CASH_KUBUN_CASH) = True Then


            ' Checked only for the three unitage types named in the comment above.
            Me.chk_Abbreviate.Checked = True
        Else

            Me.chk_Abbreviate.Checked = False
        End If

        Me.idt_KikanStart.Number = DateUtil.ToNumberDate(service.GetStartDate)
        Me.idt_KikanEnd.Number = DateUtil.ToNumberDate(service.GetEndDate)

        Me.chk_Higaito.Checked = service.GetNonSupport.Equals(NON_SUPPORT_TO)
        Me.chk_Shien1.Checked = service.GetNeedOfSupport1.Equals(NEED_OF_SUPPORT_TO)
        Me.chk_Shien2.Checked = service.GetNeedOfSupport2.Equals(NEED_OF_SUPPORT_TO)

        Me.icmb_Tani.SelectedIndex = GetSelectedComboIndex(Me.icmb_Tani, service.GetCalcUnit)

        Me.inm_Kaisu.Value = service.GetLimitCount

        Me.icmb_Jyoken.SelectedIndex = GetSelectedComboIndex(Me.icmb_Jyoken, service.GetRemarksCondition)

        Dim config As ServiceControlConfiguration = service.GetControlConfiguration

        ' Each radio pair is set from one value. A value that matches neither constant leaves both
        ' radios of the pair unchecked.
        Me.rdo_Taisyo1.Checked = config.GetServiceDayType.Equals(SERVICEDAY_TAISYO)
        Me.rdo_Taisyogai1.Checked = config.GetServiceDayType.Equals(SERVICEDAY_TAISYOGAI)

        Me.rdo_Taisyo2.Checked = config.GetSupplyLimitType.Equals(SUPPLY_LIMIT_TAISYO)
        Me.rdo_Taisyogai2.Checked = config.GetSupplyLimitType.Equals(SUPPLY_LIMIT_TAISYOGAI)

        Dim searchConfig As ServiceSearchConfiguration = service.GetSearchConfiguration

        ' The same applies to the three-way over/loss choice: an unmatched value leaves all three
        ' unchecked.
        Me.rdo_Kijun.Checked = searchConfig.GetOverLossType.Equals(OVERLOSS)
        Me.rdo_Choka.Checked = searchConfig.GetOverLossType.Equals(EXCESS)
        Me.rdo_Ketsujo.Checked = searchConfig.GetOverLossType.Equals(DEFICIENCY)


        'コンボボックスのDropDownItemsにマスタから引っ張ってくるための処理
        Dim serviceMasterData As ServiceMasterDataController = New ServiceMasterDataController
        ' The kubun list is refilled for this service before the index lookup below.
        serviceMasterData.addItemForService(service, Me.icmb_Kubun)


        ' Detached because the handler would zero inm_Tani, force the "Taisyogai" radios and reset
        ' the rate inputs, undoing the values loaded above. It is reattached once the index is
        ' set.
        RemoveHandler Me.icmb_Kubun.SelectedIndexChanged, AddressOf Me.icmb_Kubun_SelectedIndexChanged

        Me.icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(Me.icmb_Kubun, service)


        AddHandler Me.icmb_Kubun.SelectedIndexChanged, AddressOf Me.icmb_Kubun_SelectedIndexChanged

        'ＩＭＰ.サンプル化でコンボボックスの選択が「加算なし」になった場合、運賃をdisable
        Dim serviceController As ServiceMasterController = New ServiceMasterController
        ' Disables both rate inputs after they were filled; their values stay as loaded.
        If serviceController.isUseSampleService(Me.icmb_Kubun) = True Then
            Me.inm_Rate.Enabled = False
            Me.inm_Rate2.Enabled = False
        End If

        '施設類型
        Me.icmb_GaibuCode.SelectedIndex = -1
        ' With no matching facility type the combo stays at -1.
        Me.icmb_ShisetuRukei.SelectedIndex = -1


        ' The loop has no Exit For, so the last matching item wins.
        For index As Integer = 0 To Me.icmb_ShisetuRukei.Items.Count - 1
            If (service.GetSearchConfiguration.GetFacilityType.Equals(Me.icmb_ShisetuRukei.Items(index).SubItems(1).Value)) Then
                Me.icmb_ShisetuRukei.SelectedIndex = index
            End If
        Next

        '外部サービス
        For idx As Integer = 0 To Me.icmb_GaibuCode.Items.Count - 1

            Dim svKind As ServiceKind = CType(Me.icmb_GaibuCode.Items(idx).SubItems(1).Value, ServiceKind)

            ' As with the facility type, the last match wins, and with no match the combo stays at
            ' -1.
            If svKind.GetServiceKindCode.Equals(config.GetExternalServiceKindCode) Then
                Me.icmb_GaibuCode.SelectedIndex = idx
            End If
        Next

        ' Hands focus to the abbreviation text field once loading is done.
        SetActiveControl(Me.ied_ServiceRyakusyo)


    End Sub

#End Region

#End Region

End Class
End Namespace
