' Builds the combo-box lists on the care-service entry control and fills the form from a sample
' service record. Service kinds and calculation units come from ServiceMasterDataController. Each
' list row keeps its source object or code as a second sub item, which later lookups read back.
' When the service code or start period box is left, findSampleService looks up a matching sample
' through ServiceMasterController and copies its settings into the kubun combo and the rate or
' quantity fields. CheckSyoguKsnKbnDpl raises an error, with the affected boxes coloured pink,
' when another record's period and kubun overlap the entered ones.
Imports Solratra.Kani.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports Solratra.Kani.Jigyosyo.Util

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class CareServiceControl
    Inherits UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' Fills the unit list only once. If it already has rows, the method returns at once, so
    ''' repeated calls cost nothing and keep the current selection.
    ''' </summary>
    Private Sub SetCalcUnitData()
        If icmb_Tani.Items.Count > 0 Then
            Return
        End If

        Dim controller As New ServiceMasterDataController()
        Dim objList As Global.System.Collections.IList = controller.GetCalcUnits()
        Me.icmb_Tani.Clear()
        icmb_Tani.SelectedIndex = -1
        For Each to_CodeName As CodeName In objList
            ' Each row shows the name, and its code is added as the second sub item.
            Dim index As Integer = icmb_Tani.Items.Add(to_CodeName.GetName())
            icmb_Tani.Items(index).SubItems.Add(to_CodeName.GetCode())
        Next
    End Sub

    ''' <summary>
    ''' サービス種類コンボボックスを設定します。
    ''' </summary>
    Friend Sub SetServiceKindData()
        Dim controller As New ServiceMasterDataController()
        'サービス種類コード昇順で取得
        Dim list As Global.System.Collections.IList = _
                    controller.GetServiceKinds(ServiceType.CARE_SERVICE)

        '初期化
        icmb_Code.Items.Clear()
        icmb_Code.SelectedIndex = -1
        'コード表示
        For i As Integer = 0 To list.Count - 1
            Dim kind As Global.Solratra.Kani.Jigyosyo.Business.Master.TO.ServiceKind = list(i)

            ' Municipality-benefit kinds are left out of this list.
            If kind.IsMunicipalityBenefit Then
                Continue For
            End If

            Dim index As Integer = icmb_Code.Items.Add(kind.GetServiceKindCode() & "：" & kind.GetServiceKindName())
            ' The ServiceKind object is stored as the second sub item, so GetSelectedServiceKind
            ' can read it back through SubItems(1).
            icmb_Code.Items(index).SubItems.Add(kind)
        Next
    End Sub

    ''' <summary>
    ''' This explicit interface member hands callers through IServiceRegister to the same Friend
    ''' method, so both paths fill the list the same way.
    ''' </summary>
    Private Sub IServiceRegister_SetServiceKindData() Implements IServiceRegister.SetServiceKindData
        Call Me.SetServiceKindData()
    End Sub


    ''' <summary>
    ''' サービス種類コンボボックスで選択している行からサービス種類情報を取得します。
    ''' </summary>
    ''' <returns>サービス種類情報</returns>
    Private Function GetSelectedServiceKind() As Global.Solratra.Kani.Jigyosyo.Business.Master.TO.ServiceKind
        ' Reads the object that SetServiceKindData stored beside the selected row. It assumes a
        ' row is selected.
        Return CType(icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind)
    End Function


    ''' <summary>
    ''' 外部サービスコンボボックスを設定します。
    ''' </summary>
    Private Sub SetExternalServiceKindData(ByVal serviceKindCode As String)
        Dim controller As New ServiceMasterDataController()
        'サービス種類コード昇順で取得
        Dim list As Global.System.Collections.IList = _
                    controller.GetExternalServiceKinds(serviceKindCode)

        '初期化
        icmb_GaibuCode.Items.Clear()
        icmb_GaibuCode.SelectedIndex = -1
        'コード表示
        For i As Integer = 0 To list.Count - 1
            Dim externalServiceKind As ServiceKind = list(i)

            Dim index As Integer = icmb_GaibuCode.Items.Add( _
                                    externalServiceKind.GetServiceKindCode() & "：" _
                                    & externalServiceKind.GetServiceKindName())
            icmb_GaibuCode.Items(index).SubItems.Add(externalServiceKind)
        Next

    End Sub


    ''' <summary>
    ''' Gives all seven radio buttons the same background colour.
    ''' </summary>
    Private Sub SetRadioButtonBackgroundColor(ByVal color As System.Drawing.Color)
        rdo_Choka.BackColor = color
        rdo_Ketsujo.BackColor = color
        rdo_Kijun.BackColor = color
        rdo_Taisyo1.BackColor = color
        rdo_Taisyo2.BackColor = color
        rdo_Taisyogai1.BackColor = color
        rdo_Taisyogai2.BackColor = color
    End Sub

    ''' <summary>
    ''' 計算割引・割増率・かさ上げ割合入力コントロールの使用モードを設定します。
    ''' </summary>
    ''' <param name="useMode">[Input]使用する場合True</param>
    Private Sub SetRateControl(ByVal useMode As Boolean, Optional ByVal kbnPar As Integer = 0)
        ' The first rate field and its labels follow useMode. The second field and its labels are
        ' hidden first and are only turned back on for kbnPar 1.
        lbl_Rate.Visible = useMode
        lbl_Rate2.Visible = useMode
        inm_Rate.Enabled = useMode
        inm_Rate.Visible = useMode

        inm_Rate2.Visible = False
        inm_Rate2.Enabled = False
        lbl_Rate3.Visible = False
        lbl_Rate4.Visible = False

        ' Switching the rate off also resets both values to 0 and the first field's colour to
        ' white, so no stale rate stays behind a hidden box.
        If Not useMode Then
            inm_Rate.Value = 0
            inm_Rate2.Value = 0
        End If
        If Not useMode Then
            inm_Rate.BackColor = System.Drawing.Color.White
        End If

        ' kbnPar 1 shows two per-mille fields, kbnPar 2 shows one per-mille field, and any other
        ' value shows one percent field.
        If kbnPar = 1 Then
            lbl_Rate2.Text = "‰"
            inm_Rate2.Visible = useMode
            inm_Rate2.Enabled = useMode
            lbl_Rate3.Visible = useMode
            lbl_Rate4.Visible = useMode
        ElseIf kbnPar = 2 Then
            lbl_Rate2.Text = "‰"
        Else
            lbl_Rate2.Text = "％"
        End If

    End Sub

    ''' <summary>
    ''' チェック状態変更時イベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    Private Sub chk_Kyushochinyusyosya_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Kyushochinyusyosya.CheckedChanged
        ' Checking the box shows the panel and selects rdo_KyushochiKihon as the default.
        ' Unchecking it hides the panel and clears both radio buttons.
        If chk_Kyushochinyusyosya.Checked Then
            icn_Kyushochinyusyosya.Visible = True
            rdo_KyushochiKihon.Checked = True
        Else
            icn_Kyushochinyusyosya.Visible = False
            rdo_KyushochiKihon.Checked = False
            rdo_KyushochiKagensan.Checked = False
        End If
    End Sub

    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ied_ServiceRyakusyo.Leave
        ' On leaving the short-name box, the box is handed to
        ' UIDataValidator.CheckUnicodeCharacterInclude for its character check.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub

    Private Sub CheckSyoguKsnKbnDpl(ByVal startDateBox As Global.GrapeCity.Win.Editors.GcDateTime, _
                                    ByVal endDateBox As Global.GrapeCity.Win.Editors.GcDateTime, _
                                    ByVal startDate2 As String, _
                                    ByVal endDate2 As String, _
                                    ByVal cmbKubun As GrapeCity.Win.Editors.GcComboBox, _
                                    ByVal syoguKsnKbn As String, _
                                    ByVal facilityType As String)

        Dim startDateConvert As String = DateUtil.ToDominicalDate(startDateBox.Text, True)
        Dim endDateConvert As String = DateUtil.ToDominicalDate(endDateBox.Text, False)

        ' The periods overlap when the other record's end lies after the new start and not after
        ' the new end, or when the new end lies after the other start and not after the other end.
        ' For example, an other record ending inside the new period passes the first half of the
        ' test. String comparison orders these dates only as far as the converted strings sort in
        ' date order.
        If (endDate2.CompareTo(startDateConvert) > 0 And endDate2.CompareTo(endDateConvert) <= 0) OrElse _
            (endDateConvert.CompareTo(startDate2) > 0 And endDateConvert.CompareTo(endDate2) <= 0) Then
            'サービスコードが施設で施設類型が入力されてない場合にエラーが発生しているため施設類型の比較をする判定の追加
            Dim Err As Boolean = True
            If icmb_ShisetuRukei.Enabled = True Then
                ' The values compared come from icmb_Kubun itself, while cmbKubun is only coloured
                ' and passed to the exception.
                If (Me.icmb_Kubun.SelectedItem.SubItems(1).Value).Equals(syoguKsnKbn) And (Me.icmb_ShisetuRukei.SelectedItem.SubItems(1).Value).Equals(facilityType) Then
                    Err = False
                End If
            Else
                If (Me.icmb_Kubun.SelectedItem.SubItems(1).Value).Equals(syoguKsnKbn) Then
                    Err = False
                End If
            End If

            If Err = False Then
                startDateBox.BackColor = Color.Pink
                endDateBox.BackColor = Color.Pink
                cmbKubun.BackColor = Color.Pink
                If icmb_ShisetuRukei.Enabled Then
                    icmb_ShisetuRukei.BackColor = Color.Pink
                End If

                Dim args(0) As String

                ' Turns the kubun code into the numeral shown in the message: 14 becomes Ⅱ, 15
                ' becomes Ⅲ, 16 becomes Ⅳ and 17 becomes Ⅰ. Any other code leaves args(0) as
                ' Nothing.
                Select Case syoguKsnKbn
                    Case "14"
                        args(0) = "Ⅱ"
                    Case "15"
                        args(0) = "Ⅲ"
                    Case "16"
                        args(0) = "Ⅳ"
                    Case "17"
                        args(0) = "Ⅰ"
                End Select

                ' The boxes stay pink while the exception, carrying message key N155, the numeral
                ' and cmbKubun, travels to the caller.
                Throw New InvalidDataException("N155", args, cmbKubun)
            Else
                ' With no clash, any pink left by an earlier check is reset to white.
                startDateBox.BackColor = Color.White
                endDateBox.BackColor = Color.White
                cmbKubun.BackColor = Color.White
                If icmb_ShisetuRukei.Enabled Then
                    icmb_ShisetuRukei.BackColor = Color.White
                End If
            End If
        Else
            startDateBox.BackColor = Color.White
            endDateBox.BackColor = Color.White
            cmbKubun.BackColor = Color.White
            If icmb_ShisetuRukei.Enabled Then
                icmb_ShisetuRukei.BackColor = Color.White
            End If
        End If
    End Sub

    Private Sub icmb_ShisetuRukei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_ShisetuRukei.KeyDown
        ' The Delete key clears the facility type, so it can be left empty.
        If e.KeyCode = Keys.Delete Then
            icmb_ShisetuRukei.SelectedIndex = -1
        End If
    End Sub

    Private Sub findSampleService()
        Dim controller As New ServiceMasterController()
        ' Without a selected kind, a service code and a start period, there is nothing to look up,
        ' so the kubun combo is cleared through the controller instead.
        If Not (icmb_Code.SelectedIndex >= 0 AndAlso Not ied_Code.Text.Equals(String.Empty) _
            AndAlso idt_KikanStart.Value IsNot Nothing AndAlso idt_KikanStart.Value IsNot Nothing) Then
            controller.clearSample(icmb_Kubun)
            Return
        End If

        ' The special-setting type is set from the kind code before the sample is applied, because
        ' SetSampleService then picks a kubun index.
        SetSpecialSettingType(CType(icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind).GetServiceKindCode())

        Dim sampleService As CareService = getSampleServiceEntity()
        ' The search runs in two steps: first by code only, then by code and start. If either step
        ' finds nothing, the form is left as it is. Otherwise the first match from the second
        ' search is used.
        Dim samples As IList = controller.getSampleServicesByCode(sampleService)
        If samples.Count = 0 Then
            Return
        End If
        Dim newSamples As IList = controller.getSampleServicesByCodeAndStart(sampleService)
        If newSamples.Count = 0 Then
            Return
        End If
        Dim sample As CareService = newSamples(0)

        SetSampleService(sample)
        ' The end period is only replaced when the box shows exactly 平成99年12月. Any other end the
        ' user entered is kept.
        If idt_KikanEnd.Text.Equals("平成99年12月") Then
            idt_KikanEnd.Number = DateUtil.ToNumberDate(DirectCast(sample, Service).GetEndDate())
        End If
        ' These lines run after SetSampleService, which may have enabled the rate fields, so the
        ' rates copied from the sample stay read-only.
        inm_Rate.Enabled = False
        inm_Rate2.Enabled = False
    End Sub

    ''' <summary>
    ''' Leaving the code box and leaving the start box both run the same lookup.
    ''' </summary>
    Private Sub ied_Code_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ied_Code.Leave
        findSampleService()
    End Sub
    Private Sub idt_KikanStart_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idt_KikanStart.Leave
        findSampleService()
    End Sub
    Public Sub SetSampleService(ByVal service As CareService)
        Dim controlConfiguration As ServiceControlConfiguration = service.GetControlConfiguration()
        Dim searchConfiguration As ServiceSearchConfiguration = service.GetSearchConfiguration()
        ' Unitage types 06, 07 and 09 tick chk_Abbreviate. Every other type clears it.
        If service.GetUnitageType().Equals("06") OrElse service.GetUnitageType().Equals("07") OrElse service.GetUnitageType().Equals("09") Then
            chk_Abbreviate.Checked = True
        Else
            chk_Abbreviate.Checked = False
        End If
        'specialsettingsから取得
        icmb_Kubun.SelectedIndex = -1
        icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(icmb_Kubun, service)
        icmb_Kubun.Enabled = False
        ' The branches below decide which field receives GetUnitage. Any of the three area or
        ' office flags equal to 2 gives a percent rate, except that kind 17 enables nothing.
        ' Syoguksn 2 or 5 gives one per-mille rate. Syoguksn 3 or 4 gives two per-mille rates, the
        ' second taken from GetUnitageSyoguksn. Anything else puts the value into the quantity
        ' box.
        If (service.GetSearchConfiguration().GetSpecialAreaAdder().Equals("2") OrElse _
            service.GetSearchConfiguration().GetOfficedivision().Equals("2") OrElse _
            service.GetSearchConfiguration().GetAreaivision().Equals("2")) Then
            If GetSelectedServiceKind().GetServiceKindCode().Equals("17") Then
                '必須項目にしながら、実質的に何もしない
            Else
                '   割引・割増率
                SetRateControl(True)
                inm_Rate.Value = service.GetUnitage()
            End If
        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("2") _
            OrElse service.GetSearchConfiguration().GetSyoguksn().Equals("5") Then
            '   かさ上げ割合(介護・訓練Ⅰ・Ⅴ)
            SetRateControl(True, 2)
            inm_Rate.Value = service.GetUnitage()
        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("3") _
            OrElse service.GetSearchConfiguration().GetSyoguksn().Equals("4") Then
            '   かさ上げ割合(介護・訓練Ⅱ・Ⅲ)
            SetRateControl(True, 1)
            inm_Rate.Value = service.GetUnitage()
            inm_Rate2.Value = service.GetUnitageSyoguksn()
        Else
            '   数量
            inm_Tani.Value = service.GetUnitage()
        End If
    End Sub

    ''' <summary>
    ''' Appends, without clearing first, one row for each flag the sample sets, looked up by code in
    ''' special-settings list A1. The three area and office flags are independent of each other.
    ''' Syoguksn holds one value, so at most one of the last four rows is added: 2 adds 14, 3 adds
    ''' 15, 4 adds 16 and 5 adds 17.
    ''' </summary>
    Public Sub addItemForService(ByVal service As CareService, ByRef control As Global.GrapeCity.Win.Editors.GcComboBox)
        Dim searchConfiguration As ServiceSearchConfiguration = service.GetSearchConfiguration()
        Dim controlConfiguration As ServiceControlConfiguration = service.GetControlConfiguration()

        Dim masterController As New ServiceMasterDataController()
        Dim specialSettings As Global.System.Collections.IList = masterController.GetSpecialSettings("A1")

        '特地地域加算
        If searchConfiguration.GetSpecialAreaAdder().Equals("2") Then
            Dim index As Integer = 0
            Dim kubunName As CodeName = searchForKubun(specialSettings, "01")
            index = control.Items.Add(kubunName.GetName())
            control.Items(index).SubItems.Add(kubunName.GetCode())
        End If

        '認知多機能しい
        If searchConfiguration.GetOfficedivision().Equals("2") Then
            Dim index As Integer = 0
            Dim kubunName As CodeName = searchForKubun(specialSettings, "10")
            index = control.Items.Add(kubunName.GetName())
            control.Items(index).SubItems.Add(kubunName.GetCode())
        End If

        '認知大舎制
        If searchConfiguration.GetAreaivision().Equals("2") Then
            Dim index As Integer = 0
            Dim kubunName As CodeName = searchForKubun(specialSettings, "11")
            index = control.Items.Add(kubunName.GetName())
            control.Items(index).SubItems.Add(kubunName.GetCode())
        End If

        '訪問看護療養対象あり
        If searchConfiguration.GetSyoguksn().Equals("2") Then
            Dim index As Integer = 0
            Dim kubunName As CodeName = searchForKubun(specialSettings, "14")
            index = control.Items.Add(kubunName.GetName())
            control.Items(index).SubItems.Add(kubunName.GetCode())
        End If

        '介護訓練Ⅰ
        If searchConfiguration.GetSyoguksn().Equals("3") Then
            Dim index As Integer = 0
            Dim kubunName As CodeName = searchForKubun(specialSettings, "15")
            index = control.Items.Add(kubunName.GetName())
            control.Items(index).SubItems.Add(kubunName.GetCode())
        End If

        '介護訓練Ⅱ
        If searchConfiguration.GetSyoguksn().Equals("4") Then
            Dim index As Integer = 0
            Dim kubunName As CodeName = searchForKubun(specialSettings, "16")
            index = control.Items.Add(kubunName.GetName())
            control.Items(index).SubItems.Add(kubunName.GetCode())
        End If

        '介護訓練Ⅴ
        If searchConfiguration.GetSyoguksn().Equals("5") Then
            Dim index As Integer = 0
            Dim kubunName As CodeName = searchForKubun(specialSettings, "17")
            index = control.Items.Add(kubunName.GetName())
            control.Items(index).SubItems.Add(kubunName.GetCode())
        End If
    End Sub

    ''' <summary>
    ''' Returns the first entry whose code equals the given code. If no entry matches, indexing the
    ''' empty list raises an exception.
    ''' </summary>
    Public Function searchForKubun(specialSettings As System.Collections.IList, code As String) As CodeName
        Dim list As List(Of Object) = specialSettings _
                                            .Cast(Of Object) _
                                            .Where(Function(obj) CType(obj, CodeName).GetCode.Equals(code)) _
                                            .ToList
        Dim result As CodeName = list(0)
        Return result
    End Function

    ''' <summary>
    ''' Builds a probe entity holding only the selected kind code, the item code and the converted
    ''' start and end periods. Both sample searches in findSampleService use it as their criteria.
    ''' </summary>
    Private Function getSampleServiceEntity() As CareService
        Dim entity As New CareService
        DirectCast(entity, Service).SetServiceKindCode(GetSelectedServiceKind().GetServiceKindCode())
        DirectCast(entity, Service).SetServiceItemCode(ied_Code.Text)
        DirectCast(entity, Service).SetStartDate(DateUtil.ToDominicalDate(idt_KikanStart.Text, True))
        DirectCast(entity, Service).SetEndDate(DateUtil.ToDominicalDate(idt_KikanEnd.Text, False))
        Return entity
    End Function

End Class
End Namespace
