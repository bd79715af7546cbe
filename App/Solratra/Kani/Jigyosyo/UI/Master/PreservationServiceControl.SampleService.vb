' Looks up a sample service record when the service code or period start is left, and copies it
' into this control's rate, unit, abbreviation and Kubun inputs. findSampleService reads the
' selected kind, code and period into a CareService query, fetches matches through
' ServiceMasterController, passes the first one to SetSampleService, and may pull the period end
' from it. SetSampleService picks the rate layout through SetRateControl, which shows or hides the
' second rate input and switches the unit label. CheckSyoguKsnKbnDpl is a separate validation that
' colours clashing inputs and throws when a period overlaps another with the same Kubun.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Business.Master
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports Solratra.Kani.Jigyosyo.Util

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' Rateパラメータをコントロールする
    ''' </summary>
    ''' <param name="useMode">[in]Control.Enabled及びVisibleに設定する値</param>
    ''' <param name="kbnPar">[in]区分用のパラメータ[1:障害者介護老人保健的施設出　2:障害者介護老人保健　其の他]</param>
    ''' <remarks></remarks>
    Private Sub SetRateControl(ByVal useMode As Boolean, Optional ByVal kbnPar As Integer = 0)

        '単位区分に応じてパラメータコントロールの表示制御
        lbl_Rate.Visible = useMode
        lbl_Rate2.Visible = useMode
        inm_Rate.Enabled = useMode
        inm_Rate.Visible = useMode

        ' The second rate input and the extra labels are hidden first, so only the kbnPar = 1
        ' branch below can show them again.
        inm_Rate2.Visible = False

        inm_Rate2.Enabled = False

        lbl_Rate3.Visible = False

        lbl_Rate4.Visible = False

        'クリア
        If useMode = False Then
            ' Hiding the inputs also zeroes both values, so no stale rate stays behind invisibly.
            inm_Rate.Value = 0
            inm_Rate2.Value = 0
        End If

        If useMode = False Then
            '表示色をクリア
            inm_Rate.BackColor = Color.White
        End If

        ''パラメーター1の項目だけ設定されている場合（障害者介護老人保健的施設出）
        If kbnPar = 1 Then
            'ラベル設定
            lbl_Rate2.Text = "‰"
            ' Only kbnPar 1 gets both rate inputs. kbnPar 2 and any other value keep one input and
            ' differ only in the unit label.
            inm_Rate2.Visible = useMode
            inm_Rate2.Enabled = useMode
            lbl_Rate3.Visible = useMode
            lbl_Rate4.Visible = useMode

            'パラメーター2の項目が設定されている場合（障害者介護老人保健、その他）
        ElseIf kbnPar = 2 Then
            ''ラベル設定
            lbl_Rate2.Text = "‰"

            ''パラメーター0の項目のみ設定されている場合（施設等出）
        Else
            ''ラベル設定
            lbl_Rate2.Text = "％"
        End If

    End Sub

    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_ServiceRyakusyo.Leave
        ' Runs the Unicode check on the abbreviation box each time it loses focus.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub
    ''' <summary>
    ''' 障害老人区分の二重登録チェックを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckSyoguKsnKbnDpl(ByVal startDateBox As GrapeCity.Win.Editors.GcDateTime, _
                                    ByVal endDateBox As GrapeCity.Win.Editors.GcDateTime, _
                                    ByVal startDate2 As String, _
                                    ByVal endDate2 As String, _
                                    ByVal cmbKubun As GrapeCity.Win.Editors.GcComboBox, _
                                    ByVal syoguKsnKbn As String, _
                                    ByVal facilityType As String)


        Dim errorArgs(0) As String

        ' Both dates become digit strings via DateUtil, with True for a start and False for an
        ' end, the same flags getSampleServiceEntity uses.
        Dim startDate As String
        Dim endDate As String

        'XX年XX月を8桁に変換
        startDate = DateUtil.ToDominicalDate(startDateBox.Text, True)
        endDate = DateUtil.ToDominicalDate(endDateBox.Text, False)

        '対象期間に一部重複する期間がないか
        If (endDate2.CompareTo(startDate) > 0 And endDate2.CompareTo(endDate) <= 0) _
            OrElse (endDate.CompareTo(startDate2) > 0 And endDate.CompareTo(endDate2) <= 0) Then
            '重複

            '障害者介護老人保健施設等出用の場合、施設、種別 かつ 障害老人区分かどうかチェック
            ' そうでない場合は、障害老人区分のみをチェック
            Dim checkAdultKindComplete As Boolean = True

            '障害者介護老人保健施設等出用の場合、施設、種別のチェックを行う
            If icmb_ShisetuRukei.Enabled Then
                ' The Kubun read here comes from icmb_Kubun, not the cmbKubun argument. Both must
                ' have a selected item, or SelectedItem is Nothing.
                If icmb_Kubun.SelectedItem.SubItems(1).Value.Equals(syoguKsnKbn) And _
                    icmb_ShisetuRukei.SelectedItem.SubItems(1).Value.Equals(facilityType) Then
                    checkAdultKindComplete = False
                End If
            Else
                If icmb_Kubun.SelectedItem.SubItems(1).Value.Equals(syoguKsnKbn) Then
                    checkAdultKindComplete = False
                End If
            End If


            If Not checkAdultKindComplete Then
                'エラーを表示
                startDateBox.BackColor = Color.Pink
                endDateBox.BackColor = Color.Pink
                cmbKubun.BackColor = Color.Pink
                If icmb_ShisetuRukei.Enabled Then
                    icmb_ShisetuRukei.BackColor = Color.Pink
                End If
                ' Codes 14 to 17 choose the message argument. Any other code leaves errorArgs(0)
                ' as Nothing.
                Select Case syoguKsnKbn
                    Case "14"
                        errorArgs(0) = "Ⅱ"
                    Case "15"
                        errorArgs(0) = "Ⅲ"
                    Case "16"
                        errorArgs(0) = "Ⅳ"
                    Case "17"
                        errorArgs(0) = "Ⅰ"
                End Select
                ' The exception carries cmbKubun, after the date boxes and combos were coloured
                ' pink.
                Throw New InvalidDataException("N155", errorArgs, cmbKubun)
            Else
                '背景色を元に戻す
                startDateBox.BackColor = Color.White
                endDateBox.BackColor = Color.White
                cmbKubun.BackColor = Color.White
                If icmb_ShisetuRukei.Enabled Then
                    icmb_ShisetuRukei.BackColor = Color.White
                End If
            End If
        Else
            '重複がない場合、Whiteとする
            startDateBox.BackColor = Color.White
            endDateBox.BackColor = Color.White
            cmbKubun.BackColor = Color.White
            If icmb_ShisetuRukei.Enabled Then
                icmb_ShisetuRukei.BackColor = Color.White
            End If
        End If

    End Sub

    Private Sub icmb_ShisetuRukei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_ShisetuRukei.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete clears the facility type choice, since the combo has no empty item.
            icmb_ShisetuRukei.SelectedIndex = -1
        End If
    End Sub
    Private Sub findSampleService()
        Dim ctrl As New ServiceMasterController
        ' The lookup runs only when a kind is selected, a code is typed and the start has a value.
        ' Otherwise the Kubun combo is cleared through clearSample.
        If icmb_Code.SelectedIndex >= 0 AndAlso Not ied_Code.Text.Equals(String.Empty) _
            AndAlso idt_KikanStart.Value.HasValue AndAlso idt_KikanStart.Value.HasValue Then
            SetSpecialSettingType(DirectCast(icmb_Code.SelectedItem.SubItems(1).Value,  _
                                  Business.Master.TO.ServiceKind).GetServiceKindCode())
            Dim entity As CareService = getSampleServiceEntity()
            ' A first query on the code alone ends the lookup early when the code is unknown. The
            ' second query adds the start date.
            If ctrl.getSampleServicesByCode(entity).Count = 0 Then
                Exit Sub
            End If

            '先頭レコードを入力用Control群へセットする
            Dim list As IList = ctrl.getSampleServicesByCodeAndStart(entity)
            If list.Count = 0 Then
                Exit Sub
            End If

            ' Only the first record is used. The rest of the list is ignored.
            Dim entity2 As CareService = CType(list(0), CareService)

            SetSampleService(entity2)

            Dim kindCode As String = DirectCast(icmb_Code.SelectedItem.SubItems(1).Value, Business.Master.TO.ServiceKind).GetServiceKindCode()
            ' Kinds 61 and 65 take the record's end date only while the box shows the 平成30年03月
            ' default and the record ends by 20180331000000. Other kinds take it whenever the box
            ' shows 平成99年12月.
            If kindCode.Equals("61") Or kindCode.Equals("65") Then
                If idt_KikanEnd.Text.Equals("平成30年03月") Then
                    If DateUtil.ToNumberDate(entity2.GetEndDate) <= 20180331000000 Then
                        idt_KikanEnd.Number = DateUtil.ToNumberDate(entity2.GetEndDate)
                    End If
                End If
            Else
                If idt_KikanEnd.Text.Equals("平成99年12月") Then
                    idt_KikanEnd.Number = DateUtil.ToNumberDate(entity2.GetEndDate)
                End If
            End If

            ' The rates came from the master record, so both inputs are locked against editing.
            inm_Rate.Enabled = False
            inm_Rate2.Enabled = False
        Else
            ctrl.clearSample(icmb_Kubun)
        End If
    End Sub

    Private Sub SetSampleService(ByVal service As CareService)

        ''通常介護、特別養護老人ホームの場合

        If Not service.GetSearchConfiguration.GetSpecialAreaAdder().Equals("2") Then

            ' The rate input is shown and filled only when none of SpecialAreaAdder,
            ' Officedivision or Areaivision says otherwise. A kind of 67 skips it as well.
            If Not service.GetSearchConfiguration.GetOfficedivision().Equals("2") Then
                If service.GetSearchConfiguration.GetAreaivision().Equals("2") Then
                    If Not Me.GetSelectedServiceKind.GetServiceKindCode().Equals("67") Then
                        ''障害者区分にかかわらず単位数内にセット
                        SetRateControl(True, 0)
                        Me.inm_Rate.Value = service.GetUnitage()
                    End If
                End If
            End If

        Else

            ''障害老人以外の場合、単位数内にセット
            If service.GetSearchConfiguration.GetSyoguksn().Equals("2") OrElse service.GetSearchConfiguration.GetSyoguksn().Equals("5") Then
                ' Syoguksn 2 or 5 uses one rate input with the ‰ label. Syoguksn 3 or 4 also fills
                ' the second rate from GetUnitageSyoguksn. Any other value goes to inm_Tani
                ' instead.
                SetRateControl(True, 2)
                Me.inm_Rate.Value = service.GetUnitage()

            ElseIf service.GetSearchConfiguration.GetSyoguksn().Equals("3") OrElse service.GetSearchConfiguration.GetSyoguksn().Equals("4") Then
                SetRateControl(True, 1)
                Me.inm_Rate.Value = service.GetUnitage()
                Me.inm_Rate2.Value = service.GetUnitageSyoguksn()

            Else
                Me.inm_Tani.Value = service.GetUnitage()

            End If
        End If

        ''略記、既定函数を設定
        If (service.GetUnitageType().Equals("06")) OrElse (service.GetUnitageType().Equals("07")) OrElse (service.GetUnitageType().Equals("09")) Then
            ' Unit types 06, 07 and 09 tick the abbreviation box. Every other type clears it, so
            ' no earlier tick carries over.
            Me.chk_Abbreviate.Checked = True

        Else
            Me.chk_Abbreviate.Checked = False

        End If


        ''障害老人

        Dim ctrl As New ServiceMasterDataController
        ' The Kubun list is rebuilt from the service, then selected and locked so the user cannot
        ' change the record's Kubun.
        ctrl.addItemForService(service, Me.icmb_Kubun)
        Me.icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(Me.icmb_Kubun, service)
        Me.icmb_Kubun.Enabled = False

    End Sub

    Private Sub ied_Code_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_Code.Leave
        ' Leaving the code box and leaving the start box both rerun the whole lookup.
        findSampleService()
    End Sub

    Private Sub idt_KikanStart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles idt_KikanStart.Leave
        findSampleService()
    End Sub


    Private Function getSampleServiceEntity() As CareService
        Dim entity As New CareService
        ' The query entity holds the kind, the code and both period ends as digit strings.
        entity.SetServiceKindCode(GetSelectedServiceKind().GetServiceKindCode())
        entity.SetServiceItemCode(ied_Code.Text)
        entity.SetStartDate(DateUtil.ToDominicalDate(idt_KikanStart.Text, True))
        entity.SetEndDate(DateUtil.ToDominicalDate(idt_KikanEnd.Text, False))
        Return entity
    End Function

End Class
End Namespace
