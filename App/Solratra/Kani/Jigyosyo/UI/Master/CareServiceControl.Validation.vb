' Validates the fields of a care-service master entry before it is registered. Each rule that
' fails throws InvalidDataException, which ends the method, and the offending control is usually
' coloured pink. CheckData first runs required-field, digit and date checks. It then walks every
' row of the supplied sheet data model to test the entered period against existing entries. Next
' come the unit, rate, insurance-target and condition rules for the selected category. Last, a
' consistency result comes from ServiceMasterController.sampleServiceCheck. The class-level regist
' flag is set to True only on the early exit for kind "43" or at the very end.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.Common.Util
Imports Solratra.Kani.Jigyosyo.Common.UI
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports FarPoint.Win.Spread.Model

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' isNew and editting decide how rows with the same "kind-code" key are compared. dataModel is
    ''' read by column index: 0 is the key, 1 the start, 4 the end, 5 the count flag and 6 the
    ''' facility type, each taken through ToString.
    ''' </summary>
    Friend Overridable Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal dataModel As ISheetDataModel) Implements IServiceRegister.CheckData

        ''前回必須エラーの背景色を元に戻す
        SetAllControlBackColor(Color.White)

        '必須チェック

        '種類
        UIDataValidator.CheckRequire(icmb_Code)

        'コード
        UIDataValidator.CheckRequire(ied_Code)

        '桁数
        UIDataValidator.CheckDigitNumber(ied_Code, 4)

        'サービス名(略称)
        UIDataValidator.CheckRequire(ied_ServiceRyakusyo)

        ' The selected service kind drives the branches below: its welfare-equipment flag, its
        ' code compared against fixed codes, and its end month used as the period's upper limit.
        Dim sk As ServiceKind = GetSelectedServiceKind()

        '福祉用具貸与以外の場合
        If Not sk.IsLendWelfareEquipment Then

            '区分
            If icmb_Kubun.SelectedItem Is Nothing OrElse
                Not (CStr(icmb_Kubun.SelectedItem().SubItems(1).Value) = "01" OrElse
                    CStr(icmb_Kubun.SelectedItem().SubItems(1).Value) = "10" OrElse
                    CStr(icmb_Kubun.SelectedItem().SubItems(1).Value) = "11" OrElse
                    CStr(icmb_Kubun.SelectedItem().SubItems(1).Value) = "14" OrElse
                    CStr(icmb_Kubun.SelectedItem().SubItems(1).Value) = "15" OrElse
                    CStr(icmb_Kubun.SelectedItem().SubItems(1).Value) = "16" OrElse
                    CStr(icmb_Kubun.SelectedItem().SubItems(1).Value) = "17") Then
                ' The unit is required only when the category is unselected or outside the listed
                ' codes. Even then it is skipped for kind "43" with code "4138", and for kind "33"
                ' when the chosen external kind has code "17".
                If Not (sk.GetServiceKindCode().Equals("43") AndAlso
                        ied_Code.Text.Equals("4138")) Then
                    '外部サービスの場合はスルー
                    If Not (sk.GetServiceKindCode().Equals("33") AndAlso
                            icmb_GaibuCode.SelectedItem IsNot Nothing AndAlso
                            CType(icmb_GaibuCode.SelectedItem().SubItems(1).Value, ServiceKind).GetServiceKindCode.Equals("17")) Then
                        UIDataValidator.CheckRequire(inm_Tani)

                    End If

                End If

            End If

        End If

        '期間（開始）
        UIDataValidator.CheckRequire(idt_KikanStart)

        '期間（終了）
        UIDataValidator.CheckRequire(idt_KikanEnd)

        ' Kind "27" gets ChackDayOfMinYearsFormer24 on the start date instead of the fixed
        ' "20051001" lower bound. The end date gets that bound in every case.
        If sk.GetServiceKindCode.Equals("27") Then

            UIDataValidator.ChackDayOfMinYearsFormer24(idt_KikanStart)

            'Ｈ１７年10月前チェック
        Else
            UIDataValidator.CheckStartRange(idt_KikanStart, "20051001")
        End If

        UIDataValidator.CheckStartRange(idt_KikanEnd, "20051001")

        '大小チェック
        UIDataValidator.CheckRange(idt_KikanStart, idt_KikanEnd)

        '期間（終了）において、マスタ選択時の末日チェック()

        Dim span As String
        ' The entered end date is converted to a month string and compared as a string with the
        ' kind's end month.
        Dim memEndMonth As String = sk.GetEndMonth()

        '暦月へ変換
        span = DateUtil.ToDominicalMonth(idt_KikanEnd.Text)

        ' A plain string comparison orders months correctly only when both sides share the same
        ' fixed-width digit format. With that format, "202404" against "202403" is greater, so the
        ' end date is rejected and the message shows the limit month.
        If span.CompareTo(memEndMonth) > 0 Then
            idt_KikanEnd.BackColor = Color.Pink
            Throw New InvalidDataException("N110", New String() {DateUtil.ToJapaneseMonth(memEndMonth)}, idt_KikanEnd)
        End If

        ' Categories "13" to "17" also run ChackDayOfMinYearsFormer24 on the start date. For kind
        ' "27" this repeats the earlier call.
        If icmb_Kubun.SelectedItem IsNot Nothing Then
            'Ｈ２４年１０月前チェック
            If icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("13") OrElse
                icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") OrElse
                icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") OrElse
                icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") OrElse
                icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17") Then
                UIDataValidator.ChackDayOfMinYearsFormer24(idt_KikanStart)

            End If

        End If

        ' The facility type is required only while its combo is enabled, so whatever enables that
        ' combo decides whether this check applies.
        If icmb_ShisetuRukei.Enabled Then
            '施設形態（必須チェック）
            UIDataValidator.CheckRequire(icmb_ShisetuRukei)

        End If

        '該当月日付重複チェック
        Dim moto_Service As String

        Dim kouryo_Start As String
        Dim kouryo_End As String
        Dim kouryo_KBN As String
        Dim kouryo_key As String


        ' An empty data model skips every overlap and duplicate check. Each row is converted
        ' separately because its dates depend on its own service kind.
        For i As Integer = 0 To dataModel.RowCount - 1

            kouryo_key = (dataModel.GetValue(i, 0)).ToString
            ' The first two characters of the key hold the row's service kind. A key shorter than
            ' two characters makes Substring throw.
            moto_Service = kouryo_key.Substring(0, 2).ToString

            'サービス種類ごとに異なるため、リスト内でもそれぞれ計算 

            kouryo_Start = DateUtil.ToDominicalDate(CStr((dataModel.GetValue(i, 1)).ToString), True)

            ' Row start and end use the flags True and False, the same ones used for the entered
            ' period, so both sides are converted alike before comparison.
            kouryo_End = DateUtil.ToDominicalDate(CStr((dataModel.GetValue(i, 4)).ToString), False)

            kouryo_KBN = ""

            Dim lis_KBN As String = (dataModel.GetValue(i, 5)).ToString
            ' The row's count flag is mapped onto the category codes used by the combo. For
            ' example, "3" becomes "15". Any other value leaves an empty string, which matches
            ' none of them.
            If lis_KBN = "2" Then
                '2回算定
                kouryo_KBN = "14"
            ElseIf lis_KBN = "3" Then
                '3回算定
                kouryo_KBN = "15"
            ElseIf lis_KBN = "4" Then
                '4回算定
                kouryo_KBN = "16"
            ElseIf lis_KBN = "5" Then
                kouryo_KBN = "17"
            End If

            Dim kouryo_SisetuKeitai As String = (dataModel.GetValue(i, 6)).ToString

            Dim hani_Start As String = DateUtil.ToDominicalDate(idt_KikanStart.Text, True)

            Dim hani_End As String = DateUtil.ToDominicalDate(idt_KikanEnd.Text, False)

            ' The key is built as kind code, hyphen, entered code, for example "11" and "1234"
            ' giving "11-1234". For a new entry, any row with that key must not overlap the
            ' entered period.
            If isNew = True AndAlso kouryo_key.Equals(sk.GetServiceKindCode() & "-" & ied_Code.Text) Then
                UIDataValidator.CheckOverlapping(idt_KikanStart, idt_KikanEnd, kouryo_Start, kouryo_End)
            ElseIf editting = True AndAlso kouryo_key.Equals(sk.GetServiceKindCode() & "-" & ied_Code.Text) Then
                ' When editing, a same-key row whose start equals the entered start is taken to be
                ' the record itself and is not checked for overlap.
                If Not kouryo_Start.Equals(DateUtil.ToDominicalDate(idt_KikanStart.Text, True)) Then
                    UIDataValidator.CheckOverlapping(idt_KikanStart, idt_KikanEnd, kouryo_Start, kouryo_End)
                End If
            End If

            ' separeteCheck 準備
            If icmb_Kubun.SelectedItem IsNot Nothing Then
                ' The duplicate check for count-based categories applies only to "14" to "17". Any
                ' other category moves straight on to the next row.
                If Not (icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") OrElse
                     icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") OrElse
                     icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") OrElse
                     icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17")) Then
                    Continue For
                End If
                ' A new entry is compared against every row of the same service kind, whatever its
                ' code.
                If isNew = True AndAlso moto_Service.Equals(sk.GetServiceKindCode) Then
                    CheckSyoguKsnKbnDpl(idt_KikanStart, idt_KikanEnd, kouryo_Start, kouryo_End, icmb_Kubun, kouryo_KBN, kouryo_SisetuKeitai)
                ElseIf editting = True Then
                    ' When editing, the row with the exact key is skipped and the other rows of
                    ' the same kind are compared. If neither isNew nor editting is set, no row is
                    ' checked here.
                    If kouryo_key.Equals(sk.GetServiceKindCode() & "-" & ied_Code.Text) Then
                        Continue For
                    ElseIf moto_Service.Equals(sk.GetServiceKindCode) Then

                        CheckSyoguKsnKbnDpl(idt_KikanStart, idt_KikanEnd, kouryo_Start, kouryo_End, icmb_Kubun, kouryo_KBN, kouryo_SisetuKeitai)
                    End If
                End If
            End If

        Next

        '他サビは以降のチェックは不要のため
        If sk.GetServiceKindCode.Equals("43") Then
            ' Kind "43" ends validation here. The unit, insurance, rate and controller checks
            ' below never run for it.
            regist = True
            Return
        End If

        ' Categories "01", "10", "11" and "14" to "17" share one rule: the unit must be 0 and
        ' neither Taisyo radio may be checked. Only the message differs: N020, N144, N145 and
        ' N154. The unit is tested first.
        If icmb_Kubun.SelectedItem IsNot Nothing AndAlso icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("01") Then
            ' When the first Taisyo radio is unchecked, all four radios are reset to white. This
            ' leaves only the unit pink.
            If CInt(inm_Tani.Value) <> 0 Then
                inm_Tani.BackColor = Color.Pink
                If rdo_Taisyo1.Checked = False Then
                    rdo_Taisyo1.BackColor = Color.White
                    rdo_Taisyogai1.BackColor = Color.White
                    rdo_Taisyo2.BackColor = Color.White
                    rdo_Taisyogai2.BackColor = Color.White

                End If
                Throw New InvalidDataException("N020", inm_Tani)
            End If

            ' By this point the unit is known to be 0, so only the radio pair is marked pink.
            If rdo_Taisyo1.Checked = True Then
                rdo_Taisyo1.BackColor = Color.Pink
                rdo_Taisyogai1.BackColor = Color.Pink
                If CInt(inm_Tani.Value) = 0 Then
                    inm_Tani.BackColor = Color.White
                End If

                Throw New InvalidDataException("N020", rdo_Taisyo1)

            ElseIf rdo_Taisyo2.Checked = True Then
                rdo_Taisyo2.BackColor = Color.Pink
                rdo_Taisyogai2.BackColor = Color.Pink
                If CInt(inm_Tani.Value) = 0 Then
                    inm_Tani.BackColor = Color.White
                End If

                Throw New InvalidDataException("N020", rdo_Taisyo2)

            Else
                'ピンク色のものを元に戻す
                inm_Tani.BackColor = Color.White
                rdo_Taisyo1.BackColor = Color.White
                rdo_Taisyogai1.BackColor = Color.White


            End If
        ElseIf icmb_Kubun.SelectedItem IsNot Nothing AndAlso icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("10") Then
            ' Same rule as for category "01", reported with N144.
            If CInt(inm_Tani.Value) <> 0 Then
                inm_Tani.BackColor = Color.Pink
                If rdo_Taisyo1.Checked = False Then
                    rdo_Taisyo1.BackColor = Color.White
                    rdo_Taisyogai1.BackColor = Color.White
                    rdo_Taisyo2.BackColor = Color.White
                    rdo_Taisyogai2.BackColor = Color.White


                End If
                Throw New InvalidDataException("N144", inm_Tani)
            End If

            If rdo_Taisyo1.Checked = True Then
                rdo_Taisyo1.BackColor = Color.Pink
                rdo_Taisyogai1.BackColor = Color.Pink
                If CInt(inm_Tani.Value) = 0 Then
                    inm_Tani.BackColor = Color.White
                End If

                Throw New InvalidDataException("N144", rdo_Taisyo1)
            ElseIf rdo_Taisyo2.Checked = True Then
                rdo_Taisyo2.BackColor = Color.Pink
                rdo_Taisyogai2.BackColor = Color.Pink
                If CInt(inm_Tani.Value) = 0 Then
                    inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("N144", rdo_Taisyo2)

            Else
                'ピンク色のものを元に戻す
                inm_Tani.BackColor = Color.White
                rdo_Taisyo1.BackColor = Color.White
                rdo_Taisyogai1.BackColor = Color.White

            End If
        ElseIf icmb_Kubun.SelectedItem IsNot Nothing AndAlso icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("11") Then
            ' Same rule as for category "01", reported with N145.
            If CInt(inm_Tani.Value) <> 0 Then
                inm_Tani.BackColor = Color.Pink
                If rdo_Taisyo1.Checked = False Then
                    rdo_Taisyo1.BackColor = Color.White
                    rdo_Taisyogai1.BackColor = Color.White
                    rdo_Taisyo2.BackColor = Color.White
                    rdo_Taisyogai2.BackColor = Color.White


                End If
                Throw New InvalidDataException("N145", inm_Tani)
            End If

            If rdo_Taisyo1.Checked = True Then
                rdo_Taisyo1.BackColor = Color.Pink
                rdo_Taisyogai1.BackColor = Color.Pink
                If CInt(inm_Tani.Value) = 0 Then
                    inm_Tani.BackColor = Color.White
                End If

                Throw New InvalidDataException("N145", rdo_Taisyo1)
            ElseIf rdo_Taisyo2.Checked = True Then
                rdo_Taisyo2.BackColor = Color.Pink
                rdo_Taisyogai2.BackColor = Color.Pink
                If CInt(inm_Tani.Value) = 0 Then
                    inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("N145", rdo_Taisyo2)

            Else
                'ピンク色のものを元に戻す
                inm_Tani.BackColor = Color.White
                rdo_Taisyo1.BackColor = Color.White
                rdo_Taisyogai1.BackColor = Color.White
            End If
        ElseIf icmb_Kubun.SelectedItem IsNot Nothing AndAlso (
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") OrElse
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") OrElse
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") OrElse
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17")) Then
            ' Same rule as for category "01", reported with N154 for any of categories "14" to
            ' "17".
            If CInt(inm_Tani.Value) <> 0 Then
                inm_Tani.BackColor = Color.Pink
                If rdo_Taisyo1.Checked = False Then
                    rdo_Taisyo1.BackColor = Color.White
                    rdo_Taisyogai1.BackColor = Color.White
                    rdo_Taisyo2.BackColor = Color.White
                    rdo_Taisyogai2.BackColor = Color.White
                End If
                Throw New InvalidDataException("N154", inm_Tani)
            End If

            If rdo_Taisyo1.Checked = True Then
                rdo_Taisyo1.BackColor = Color.Pink
                rdo_Taisyogai1.BackColor = Color.Pink
                If CInt(inm_Tani.Value) = 0 Then
                    inm_Tani.BackColor = Color.White
                End If

                Throw New InvalidDataException("N154", rdo_Taisyo1)
            ElseIf rdo_Taisyo2.Checked = True Then
                rdo_Taisyo2.BackColor = Color.Pink
                rdo_Taisyogai2.BackColor = Color.Pink
                If CInt(inm_Tani.Value) = 0 Then
                    inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("N154", rdo_Taisyo2)

            Else
                'ピンク色のものを元に戻す
                inm_Tani.BackColor = Color.White
                rdo_Taisyo1.BackColor = Color.White
                rdo_Taisyogai1.BackColor = Color.White
            End If
        End If

        '保険対象チェック
        Dim checks As CheckBox() = {chk_Higaito, chk_Kaigo1, chk_Kaigo2, chk_Kaigo3, chk_Kaigo4, chk_Kaigo5}

        ' At least one of the six insurance-target checkboxes must be ticked. The error names no
        ' control, so nothing is coloured.
        If Not UIDataValidator.isChecked(checks) Then
            Throw New InvalidDataException("N006")
        End If


        '単位（必須チェック）
        UIDataValidator.CheckRequire(icmb_Tani)

        '1以上31未満チェック
        If CStr(icmb_Tani.SelectedItem.SubItems(1).Value).Equals("02") AndAlso CInt(inm_Kaisu.Value) >= 31 Then
            ' When the unit combo's code is "02", the count must stay below 31. For example, 30
            ' passes and 31 is rejected.
            inm_Kaisu.BackColor = Color.Pink
            Throw New InvalidDataException("N115", inm_Kaisu)
        End If

        ' Welfare-equipment kinds must choose a condition. Categories "01", "10" and "11" each
        ' require the condition at index 0 with code "03", and otherwise raise N091, N146 or N147.
        If sk.IsLendWelfareEquipment() Then
            '区分  
            If icmb_Jyoken.SelectedIndex < 0 Then
                UIDataValidator.CheckRequire(icmb_Jyoken)

            Else
                If icmb_Kubun.SelectedIndex >= 0 AndAlso CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("01") Then
                    ' The empty Then branch is the accepted case. Only the Else branch marks both
                    ' combos and throws.
                    If icmb_Jyoken.SelectedIndex = 0 AndAlso CStr(icmb_Jyoken.SelectedItem.SubItems(1).Value) = "03" Then
                    Else
                        icmb_Jyoken.BackColor = Color.Pink
                        icmb_Kubun.BackColor = Color.Pink
                        Throw New InvalidDataException("N091")
                    End If
                End If

                If icmb_Kubun.SelectedIndex >= 0 AndAlso CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("10") Then
                    If icmb_Jyoken.SelectedIndex = 0 AndAlso CStr(icmb_Jyoken.SelectedItem.SubItems(1).Value) = "03" Then
                    Else
                        icmb_Jyoken.BackColor = Color.Pink
                        icmb_Kubun.BackColor = Color.Pink
                        Throw New InvalidDataException("N146")
                    End If
                End If

                If icmb_Kubun.SelectedIndex >= 0 AndAlso CStr(icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("11") Then
                    If icmb_Jyoken.SelectedIndex = 0 AndAlso CStr(icmb_Jyoken.SelectedItem.SubItems(1).Value) = "03" Then
                    Else
                        icmb_Jyoken.BackColor = Color.Pink
                        icmb_Kubun.BackColor = Color.Pink
                        Throw New InvalidDataException("N147")
                    End If
                End If

                ' The reverse case: condition "03" at index 0 with no category chosen is rejected
                ' with N092.
                If icmb_Jyoken.SelectedIndex = 0 AndAlso CStr(icmb_Jyoken.SelectedItem.SubItems(1).Value).Equals("03") AndAlso icmb_Kubun.SelectedIndex < 0 Then
                    icmb_Jyoken.BackColor = Color.Pink
                    icmb_Kubun.BackColor = Color.Pink
                    Throw New InvalidDataException("N092")
                End If

            End If
        End If


        If icmb_Kubun.SelectedItem IsNot Nothing AndAlso (
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("01") OrElse
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("10") OrElse
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("11")) Then
            ' For categories "01", "10" and "11", the rate must be between 1 and 100, except for
            ' kind "17".
            If Not sk.GetServiceKindCode.Equals("17") Then
                UIDataValidator.CheckRange(inm_Rate, 1, 100, "N106")
            End If

        End If

        If icmb_Kubun.SelectedItem IsNot Nothing AndAlso (
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") OrElse
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17")) Then
            ' Categories "14" and "17" allow a rate from 1 to 999.
            UIDataValidator.CheckRange(inm_Rate, 1, 999, "N156")
        End If

        If icmb_Kubun.SelectedItem IsNot Nothing AndAlso (
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") OrElse
            icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16")) Then
            ' Categories "15" and "16" check the first rate against 1 to 999 and the second rate
            ' against 1 to 100.
            UIDataValidator.CheckRange(inm_Rate, 1, 999, "N156")
            UIDataValidator.CheckRange(inm_Rate2, 1, 100, "N157")
        End If

        '矛盾チェック用業務コントローラを取得する
        Dim controller As New ServiceMasterController
        Dim sampleEndDayStr As String = String.Empty
        ' The controller receives an entity built from the form. Whatever sampleEndDayStr holds
        ' after the call becomes the message argument below.
        Dim result As String = controller.sampleServiceCheck(getSampleServiceEntity(), sampleEndDayStr)
        ' The result code decides which date control is marked. N177 marks both dates, N178 marks
        ' the start, and N110 and N179 mark the end.
        Select Case result

            Case "N177"
                idt_KikanStart.BackColor = Color.Pink
                idt_KikanEnd.BackColor = Color.Pink
                Throw New InvalidDataException("N177")

            Case "N178"
                idt_KikanStart.BackColor = Color.Pink
                Throw New InvalidDataException("N178", New String() {sampleEndDayStr})

            Case "N110"
                idt_KikanEnd.BackColor = Color.Pink
                Throw New InvalidDataException("N110", New String() {sampleEndDayStr})

            Case "N179"
                idt_KikanEnd.BackColor = Color.Pink
                Throw New InvalidDataException("N179", New String() {sampleEndDayStr})

            ' Any other result, including an empty one, counts as passing, so execution continues
            ' to set regist.
            Case Else
        End Select

        '全てのチェックが正常に終了した場合に登録が行われたか否かを判断するためのフラグをTrueにする。
        regist = True

    End Sub

End Class
End Namespace
