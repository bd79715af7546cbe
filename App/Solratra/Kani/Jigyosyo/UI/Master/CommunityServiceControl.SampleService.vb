' Fills this entry control from a matching sample service when the item code or period start box
' loses focus. findSampleService checks the inputs and builds a search CareService from the
' selected kind, code and period. It queries ServiceMasterController twice and passes the first
' hit to SetSampleService. SetSampleService chooses the rate or unit layout through
' SetRateControl, sets the abbreviate check and, for CareService.SYOGAIHO_KBN services, runs the
' period overlap check before filling and locking the kind combo. That check reports a conflict by
' throwing InvalidDataException, which skips every later step of the fill.
Imports Solratra.Kani.Jigyosyo.Business.Master
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports Solratra.Kani.Jigyosyo.UI
Imports Solratra.Kani.Jigyosyo.Util

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' Gives all seven radio buttons the same back colour, so they are always highlighted or
    ''' cleared together.
    ''' </summary>
    Private Sub SetRadioButtonBackgroundColor(ByVal color As Color)
        rdo_Choka.BackColor = color
        rdo_Ketsujo.BackColor = color
        rdo_Kijun.BackColor = color

        rdo_Taisyo1.BackColor = color
        rdo_Taisyo2.BackColor = color
        rdo_Taisyogai1.BackColor = color
        rdo_Taisyogai2.BackColor = color
    End Sub

    '******************************************************************************
    '
    ' 処理概要   :  単価が有効な場合の各フィールドのプロパティを設定します。
    '
    '   useMode (Inp)  　　：単価有効無効化(true：有効、false：無効)'

    Private Sub SetRateControl(ByVal useMode As Boolean, Optional ByVal kbnPar As Integer = 0)

        ' A true useMode shows the single rate field and its labels and hides the second rate
        ' field. False does the reverse and zeroes both rate values.
        lbl_Rate.Visible = useMode
        lbl_Rate2.Visible = useMode
        inm_Rate.Enabled = useMode
        inm_Rate.Visible = useMode
        inm_Rate2.Visible = Not useMode
        inm_Rate2.Enabled = Not useMode
        lbl_Rate3.Visible = Not useMode
        lbl_Rate4.Visible = Not useMode
        If Not useMode Then
            inm_Rate.Value = 0
            inm_Rate2.Value = 0
        End If

        If Not useMode Then
            inm_Rate.BackColor = Color.White
        End If

        ' kbnPar picks the unit label. With 1 and useMode true, the second rate field and its
        ' labels are shown again, so both rates are entered in ‰. With 2 there is one ‰ rate, and
        ' any other value gives ％.
        Select Case kbnPar
            Case 1
                lbl_Rate2.Text = "‰"
                inm_Rate2.Visible = useMode
                inm_Rate2.Enabled = useMode
                lbl_Rate3.Visible = useMode
                lbl_Rate4.Visible = useMode
            Case 2
                lbl_Rate2.Text = "‰"
            Case Else
                lbl_Rate2.Text = "％"
        End Select

    End Sub

    Private Sub chk_Kyushochinyusyosya_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Kyushochinyusyosya.CheckedChanged

        'チェックデフォルトの場合.
        If chk_Kyushochinyusyosya.Checked Then
            icn_Kyushochinyusyosya.Visible = True
            rdo_KyushochiKihon.Checked = True

        Else
            icn_Kyushochinyusyosya.Visible = False
            rdo_KyushochiKihon.Checked = False
            rdo_KyushochiKagensan.Checked = False


        End If
    End Sub


    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_ServiceRyakusyo.Leave
        ' Runs the Unicode character check on the abbreviated-name box as soon as it loses focus.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub

    '******************************************************************************
    '
    ' 処理概要   :区分の重複チェック
    '

    Private Sub CheckSyoguKsnKbnDpl(ByVal startDateBox As GrapeCity.Win.Editors.GcDateTime, _
                                         ByVal endDateBox As GrapeCity.Win.Editors.GcDateTime, _
                                         ByVal startDate2 As String, _
                                         ByVal endDate2 As String, _
                                         ByVal cmbKubun As GrapeCity.Win.Editors.GcComboBox, _
                                         ByVal syoguKsnKbn As String)
        Dim new_endDayText As String

        ' Both entered dates go through the same conversions as getSampleServiceEntity, so they
        ' compare as strings in the same form as the padded sample dates.
        Dim new_startDayText As String = DateUtil.ToDominicalDate(startDateBox.Text, True)
        new_endDayText = DateUtil.ToDominicalDate(endDateBox.Text, False)

        ' Reports an overlap when the existing end falls in (new start, new end] or the new end
        ' falls in (existing start, existing end]. Example: existing 20210401–20220331 against new
        ' 20210601–20230331 gives "20220331" > "20210601" and <= "20230331", so they overlap.
        If (endDate2.CompareTo(new_startDayText) > 0 And
            endDate2.CompareTo(new_endDayText) <= 0) OrElse
           (new_endDayText.CompareTo(startDate2) > 0 And
            new_endDayText.CompareTo(endDate2) <= 0) Then
            ' An overlap only counts as a conflict when the second sub-item of the combo's current
            ' selection equals syoguKsnKbn. Otherwise the boxes are reset to white.
            If icmb_Kubun.SelectedItem IsNot Nothing AndAlso icmb_Kubun.SelectedItem.SubItems(1).Value.Equals(syoguKsnKbn) Then
                startDateBox.BackColor = Color.Pink
                endDateBox.BackColor = Color.Pink
                cmbKubun.BackColor = Color.Pink
                Dim arrString(0) As String
                ' Codes 14 to 17 each map to one Roman numeral used as the message argument. Any
                ' other code leaves the argument as Nothing.
                Select Case syoguKsnKbn
                    Case "14"
                        arrString(0) = "Ⅱ"
                    Case "15"
                        arrString(0) = "Ⅲ"
                    Case "16"
                        arrString(0) = "Ⅳ"
                    Case "17"
                        arrString(0) = "Ⅰ"
                End Select


                ' The exception leaves the three boxes pink and propagates through
                ' SetSampleService and findSampleService to the Leave handler.
                Throw New InvalidDataException("N155", arrString, cmbKubun)


            Else
                startDateBox.BackColor = Color.White
                endDateBox.BackColor = Color.White
                cmbKubun.BackColor = Color.White
            End If

        Else
            startDateBox.BackColor = Color.White
            endDateBox.BackColor = Color.White
            cmbKubun.BackColor = Color.White
        End If



    End Sub

    '
    ' 市町村コード変更時サンプルサービス取得処理
    '
    Private Sub findSampleService()

        ' サービスマスタコントローラ生成
        Dim controller As New ServiceMasterController

        ' If no code kind is selected, the item code is empty or the start has no value, the
        ' sample combo is cleared and no lookup is made.
        If icmb_Code.SelectedIndex < 0 OrElse ied_Code.Text.Equals(String.Empty) OrElse idt_KikanStart.Value Is Nothing OrElse idt_KikanStart.Value Is Nothing Then
            ' サンプルデータをクリア
            controller.clearSample(icmb_Kubun)
            Exit Sub
        End If

        Dim sor As ServiceKind = icmb_Code.SelectedItem.SubItems(1).Value

        ' The special-setting type follows the selected kind before any lookup, even when neither
        ' query finds a row.
        Me.SetSpecialSettingType(sor.GetServiceKindCode)

        ' 入力データのEntity生成
        Dim serviceEntity As CareService = getSampleServiceEntity()

        ' 存在チェック
        Dim jigyosyoList As IList = controller.getSampleServicesByCode(serviceEntity)
        ' The first query only checks that the code has samples at all. The second narrows the
        ' search by start date, and only its first row is applied.
        If jigyosyoList.Count = 0 Then
            Exit Sub
        End If

        ' サンプルサービスの検索
        Dim smplList As IList = controller.getSampleServicesByCodeAndStart(serviceEntity)
        If smplList.Count = 0 Then
            Exit Sub
        End If

        ' サンプルデータ設定
        Dim obj As CareService = smplList(0)
        SetSampleService(obj)

        '期間終了日を設定する
        If Me.idt_KikanEnd.Text.Equals("平成99年12月") Then
            idt_KikanEnd.Number = DateUtil.ToNumberDate(obj.GetEndDate)
        End If

        'データが存在する場合、編集不可
        inm_Rate.Enabled = False
        inm_Rate2.Enabled = False

    End Sub

    '     * サンプルサービスの設定内容を設定する。
    '     *
    '     * @param service 設定値オブジェクト
    '     
    Private Sub SetSampleService(ByVal service As CareService)

        '単価or単位の設定
        If service.GetSearchConfiguration().GetSpecialAreaAdder().Equals("2") _
        OrElse service.GetSearchConfiguration().GetOfficedivision().Equals("2") _
        OrElse service.GetSearchConfiguration().GetAreaivision().Equals("2") Then

            Me.SetRateControl(True)
            inm_Rate.Value = service.GetUnitage()

        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("2") OrElse service.GetSearchConfiguration().GetSyoguksn().Equals("5") Then
            Me.SetRateControl(True, 2)
            inm_Rate.Value = service.GetUnitage()

        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("3") OrElse service.GetSearchConfiguration().GetSyoguksn().Equals("4") Then
            Me.SetRateControl(True, 1)
            inm_Rate.Value = service.GetUnitage()
            inm_Rate2.Value = service.GetUnitageSyoguksn()
        Else
            inm_Tani.Value = service.GetUnitage()
        End If

        '区分
        Dim unitType As String = service.GetUnitageType()
        ' The abbreviate box is checked for the three adder unit types and cleared for all others.
        If unitType.Equals(CareService.KUBUN_KASAN) OrElse unitType.Equals(CareService.KUBUN_KASAN_KINTO) OrElse unitType.Equals(CareService.KUBUN_SYOGUKASAN) Then
            chk_Abbreviate.Checked = True
        Else
            chk_Abbreviate.Checked = False
        End If

        Dim serviceKind As ServiceKind = GetSelectedServiceKind()

        If service.GetSyogaihokensyakbn.Equals(CareService.SYOGAIHO_KBN) Then
            ' This runs before the combo is refilled, so the check compares against the item that
            ' was selected before this sample. Start dates are padded with DateUtil.Day1 and end
            ' dates with DateUtil.Last to eight characters.
            CheckSyoguKsnKbnDpl(idt_KikanStart, idt_KikanEnd, _
                                     service.GetStartDate.PadRight(8, DateUtil.Day1), _
                                     service.GetEndDate.PadRight(8, DateUtil.Last), _
                                     icmb_Kubun, service.GetSyoguksnkbn)
        End If


        Dim controller As New ServiceMasterDataController
        controller.addItemForService(service, icmb_Kubun)

        ' The combo is refilled for this service and then disabled, so the user cannot change the
        ' matched kind.
        icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(icmb_Kubun, service)

        icmb_Kubun.Enabled = False

    End Sub

    Private Sub ied_Code_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_Code.Leave
        findSampleService()
    End Sub

    Private Sub idt_KikanStart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles idt_KikanStart.Leave
        findSampleService()
    End Sub

    ''' <summary>
    ''' サンプルデータ検索条件となるEntityオブジェクトを生成する。
    ''' </summary>
    ''' <returns>Entityオブジェクト</returns>
    Private Function getSampleServiceEntity() As CareService

        Dim service As New CareService
        ' The entity carries only kind code, item code and the converted period. These are the
        ' fields the two sample queries receive.
        service.SetServiceKindCode(GetSelectedServiceKind.GetServiceKindCode())
        service.SetServiceItemCode(Me.ied_Code.Text)
        service.SetStartDate(DateUtil.ToDominicalDate(idt_KikanStart.Text, True))
        service.SetEndDate(DateUtil.ToDominicalDate(idt_KikanEnd.Text, False))
        Return service

    End Function

End Class
End Namespace
