' Validates the care-service entry form before it is saved, using the selected service kind, the
' kind combo (icmb_Kubun), the unit field, the target radio buttons and the rows of the passed
' grid. It first clears all highlighting and sets regist to False, then applies a fixed sequence
' of checks: required fields, the 4-digit code, period ranges and cutoffs, period overlap against
' grid rows with the same key, unit/radio combinations per kind, care-level checkboxes, count
' limit, welfare-equipment conditions and rate. Every failure paints its control pink and throws
' InvalidDataException with a message ID, so the first failing rule ends the call with regist
' still False. Service kind 43 returns early after its own short rule set; every other kind
' continues to an optional days-warning dialog and a controller-side sample service check. Only
' when those pass does the method call CheckAndUpdateRepeatService and then set regist to True.
Option Strict Off
Imports System.Math
Imports Entity = Business.Master.TO


Namespace UI.SCR
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister


    ''' <summary>
    ''' データの検証を行います
    ''' </summary>
    ''' <param name="isNew">データが新規かの有無</param>
    ''' <param name="editting">データが新規かつコード変更かの有無</param>
    ''' <param name="dataModel">サービス内容テーブル情報</param>
    ''' <remarks></remarks>
    Friend Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal isCopy As Boolean, ByVal dataModel As DataGridView) Implements IServiceRegister.CheckData

        ' Clears every highlight left by an earlier failed run first, because each later rule
        ' paints only its own control pink before throwing and never resets the others.
        SetAllControlBackColor(Color.White)
        ' regist becomes True only on the two success paths near the end. Any thrown exception, or
        ' a Cancel on the days-warning dialog, leaves it False.
        regist = False

        ' The service code combo is required only while it is enabled. A disabled combo is skipped
        ' without any check.
        If icmb_Code.Enabled Then
            'サービスコード
            UIDataValidator.CheckRequire(icmb_Code)
        End If

        'コード(4桁)
        UIDataValidator.CheckRequire(ied_Code)

        ' ied_Code must be a 4-digit number. Its text is later joined to the service kind code to
        ' build the grid row key, so the format rule also shapes that key.
        UIDataValidator.CheckDigitNumber(ied_Code, 4)

        ' The abbreviation is required here. Its text is read again at the days-warning step,
        ' where two marker words in it decide whether the dialog can appear.
        UIDataValidator.CheckRequire(ied_ServiceRyakusyo)

        ' This entity drives most of the branches below. GetServiceKindCode is compared against
        ' two-character strings throughout, and IsLendWelfareEquipment switches between the unit
        ' rule here and the condition rules further down.
        Dim serviceKindEntity As Entity.ServiceKind = Me.GetSelectedServiceKind() '現在選択されているサービス種類TOを取得

        ' For welfare-equipment kinds this whole unit-requirement block is skipped; those kinds
        ' get their own condition checks after the count limit instead.
        If serviceKindEntity.IsLendWelfareEquipment = False Then
            '現在選択されているサーピス種類が「福祉用具貸与」以外の場合

            '種類
            If String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) OrElse
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "01" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "10" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "11" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "14" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "15" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "16" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "17" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "18" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "20" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "25" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "30" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "31" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "46" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "49" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "50" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "51" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "52" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "53" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "54" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "55" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "56" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "57" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "58" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "59" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "60" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "61" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "62" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "63" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "64" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "65" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "66" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "67" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "68" AndAlso
                CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) <> "69" Then

                ' Reached when no kind is selected or the selected kind's code is not in the long
                ' list above. Because AndAlso binds tighter than OrElse, that list reads as "empty
                ' OR (not 01 AND not 10 AND …)". Service kind 43 with code 4138 is exempt. So is
                ' service kind 33 when the external combo holds a kind whose code is 17. Otherwise
                ' the unit is required unless the kind code is 41–45. Example: an empty kind
                ' requires inm_Tani; kind 41 skips the requirement.
                If serviceKindEntity.GetServiceKindCode.Equals("43") AndAlso ied_Code.Text.Equals("4138") Then
                    '現在選択されているサーピス種類が「地域生活支援事業」 かつ 短期入所生活支援者体制強化加算の場合

                    '種類のチェックを行わない

                ElseIf serviceKindEntity.GetServiceKindCode.Equals("33") AndAlso
                    Not String.IsNullOrEmpty(CType(icmb_GaibuCode.SelectedItem, String)) AndAlso
                    CType(icmb_GaibuCode.SubItems(icmb_GaibuCode.SelectedIndex), Entity.ServiceKind).GetServiceKindCode.Equals("17") Then
                    '現在選択されているサーピス種類が「JANIS」 かつ 栄養アセスメント加算

                    '種類のチェックを行わない

                ElseIf (String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) OrElse Not (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41") OrElse _
                    icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("42") OrElse _
                    icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("43") OrElse _
                    icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("44") OrElse _
                    icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("45"))) Then
                    '履歴の種類が「41:通所型交流送迎加算」「42:通所型訓練通所加算」「43:通所型介護予防通所リハ送迎加算」
                    '「44:通所型介護予防事業所移行支援加算」「45:通所型就労支援通所事業所移行」の全てに一致しない場合( = 0)

                    '単位数を入力
                    UIDataValidator.CheckRequire(inm_Tani)

                End If

            End If

        End If

        ' Both period ends must be filled before the range, cutoff and overlap checks below read
        ' their values.
        UIDataValidator.CheckRequire(idt_KikanStart)
        ' Without this, the later reads of idt_KikanEnd.DateValue and JapaneseDate would work on
        ' an empty end.
        UIDataValidator.CheckRequire(idt_KikanEnd)

        '期間開始
        If serviceKindEntity.GetServiceKindCode.Equals("27") Then
            ' Exactly one start-range rule runs, chosen by service kind: kind 27 uses the Former24
            ' check, kinds 2A and 55 use the Former3004 check, and every other kind uses a fixed
            ' lower bound.
            UIDataValidator.ChackDayOfMinYearsFormer24(idt_KikanStart) '解放型個別リハ加算
        ElseIf serviceKindEntity.GetServiceKindCode.Equals("2A") OrElse serviceKindEntity.GetServiceKindCode.Equals("55") Then
            ' Kinds 2A and 55 share this start rule. Kind 55 is also named in several later
            ' kind-specific exclusions.
            UIDataValidator.ChackDayOfMinYearsFormer3004(idt_KikanStart)
        Else
            ' The lower bound is passed as an eight-digit year-month-day string, and
            ' CheckStartRange compares idt_KikanStart against it.
            UIDataValidator.CheckStartRange(idt_KikanStart, "20051001")
        End If

        '期間終了
        UIDataValidator.CheckEndRange201504(idt_KikanEnd, "201504")

        ' Applies only when kind 41 is selected. An end after the fixed cutoff is rejected, and
        ' the message depends on the service kind: 43 gives WK0068; 31, 33, 51, 52, 53 or 55 give
        ' WK0079; any other gives WK0074.
        If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
        AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41") Then
            ' CompareTo > 0 rejects only dates strictly after the cutoff, so an end exactly on the
            ' cutoff day passes.
            If idt_KikanEnd.DateValue.CompareTo(Util.DateUtil.ToDate("20210930")) > 0 Then
                ' Service kind 43 is tested first, so it always gets WK0068 even though it is not
                ' in the next list.
                If serviceKindEntity.GetServiceKindCode.Equals("43") Then
                    idt_KikanEnd.ComboColor = Color.Pink
                    Throw New InvalidDataException("WK0068", idt_KikanEnd)
                ElseIf serviceKindEntity.GetServiceKindCode.Equals("31") _
                    Or serviceKindEntity.GetServiceKindCode.Equals("33") _
                    Or serviceKindEntity.GetServiceKindCode.Equals("51") _
                    Or serviceKindEntity.GetServiceKindCode.Equals("52") _
                    Or serviceKindEntity.GetServiceKindCode.Equals("53") _
                    Or serviceKindEntity.GetServiceKindCode.Equals("55") Then
                    idt_KikanEnd.ComboColor = Color.Pink
                    Throw New InvalidDataException("WK0079", idt_KikanEnd)
                Else
                    idt_KikanEnd.ComboColor = Color.Pink
                    Throw New InvalidDataException("WK0074", idt_KikanEnd)
                End If
            Else
                ' A kind-41 end within the cutoff clears any earlier pink on the end combo.
                idt_KikanEnd.ComboColor = Color.White
            End If
        End If

        ' Service kind 53 has its own end limit that applies regardless of the selected kind.
        If serviceKindEntity.GetServiceKindCode.Equals("53") Then
            ' Uses >= here, unlike the kind-41 rule above, so an end falling on the cutoff day
            ' itself is rejected. The message argument is the preceding month shown in Japanese
            ' era form.
            If idt_KikanEnd.DateValue.CompareTo(Util.DateUtil.ToDate("20240401")) >= 0 Then
                idt_KikanEnd.ComboColor = Color.Pink
                Throw New InvalidDataException("WK0021", New String() {Util.DateUtil.ToJapaneseMonth("202403")}, idt_KikanEnd)
            End If
        End If

        '期間終了と開始の大小
        UIDataValidator.CheckRange(idt_KikanStart, idt_KikanEnd, New String() {"終了年月", "開始年月"})

        '開始年月日と終了年月日の整合性チェック
        Dim kindEndMonth As String = serviceKindEntity.GetEndMonth()
        ' Converts the screen end to a Western year-month string and compares it with the kind's
        ' end month. String CompareTo is lexical, so it matches calendar order only when both
        ' strings share the same fixed-width digit layout.
        If Util.DateUtil.ToDominicalMonth(idt_KikanEnd.JapaneseDate).CompareTo(kindEndMonth) > 0 Then
            idt_KikanEnd.ComboColor = Color.Pink
            ' The message shows the kind's last valid month in Japanese form, so the user knows
            ' the latest end allowed.
            Throw New InvalidDataException("WKN110", New String() {Util.DateUtil.ToJapaneseMonth(kindEndMonth)}, idt_KikanEnd)
        End If

        ' Kinds 13 through 18 also run the Former24 start check. For service kind 27 this is a
        ' second run of the same rule on the same start.
        If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
            If icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("13") _
                OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("14") _
                OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("15") _
                OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("16") _
                OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("17") _
                OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("18") Then

                UIDataValidator.ChackDayOfMinYearsFormer24(idt_KikanStart)
            End If
        End If


        ' The facility type is required only while its combo is enabled.
        If icmb_ShisetuRukei.Enabled Then
            '施設形態
            UIDataValidator.CheckRequire(icmb_ShisetuRukei)
        End If

        '全てのサービス内容テーブル行において
        For rowCnt As Integer = 0 To dataModel.RowCount - 1
            ' Column 0 holds the row key in the form "kind-code", the same form built from the
            ' screen at the key comparisons below. Value.ToString is called on each cell read
            ' here, so these columns are expected to hold values.
            Dim rowServiceKey As String = dataModel.Rows(rowCnt).Cells(0).Value.ToString '行のサービス種類を取得
            ' Takes the first two characters of the key, so every key must be at least two
            ' characters long or Substring throws.
            Dim code As String = rowServiceKey.Substring(0, 2) '行のサービス種類から2桁のみのコードを取得
            ' The row start uses the same True flag as the screen start below, and the row end
            ' uses False like the screen end. That keeps the date comparisons like-for-like.
            Dim start As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(rowCnt).Cells(1).Value.ToString, True) '行の開始年月を取得
            Dim finish As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(rowCnt).Cells(4).Value.ToString, False) '行の終了年月日を取得
            Dim kind As String = dataModel.Rows(rowCnt).Cells(5).Value.ToString '行の種類を取得
            Dim tani As String = dataModel.Rows(rowCnt).Cells(6).Value.ToString '行の単位を取得

            ' The screen period is converted the same way on every iteration because it does not
            ' depend on the row.
            Dim startDate As String = Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True) '画面の開始の基本年月を取得
            Dim endDate As String = Util.DateUtil.ToDominicalDate(idt_KikanEnd.JapaneseDate, False) '画面の終了年月を取得

            ' Only rows whose key equals the screen key are examined. Example: service kind 43
            ' with code 4138 gives "43-4138", and every row with another key is skipped. isNew is
            ' tested before isCopy and editting, so when several flags are set only the first
            ' matching branch runs.
            If isNew AndAlso rowServiceKey.Equals(serviceKindEntity.GetServiceKindCode & "-" & ied_Code.Text) Then
                '新規押下時、かつ行のコードが画面のコードと同一の場合(= 新規登録)

                '日付の検証を行う
                UIDataValidator.CheckCopyServiceDate(idt_KikanStart, idt_KikanEnd, start, finish)

            ElseIf isCopy AndAlso rowServiceKey.Equals(serviceKindEntity.GetServiceKindCode & "-" & ied_Code.Text) Then
                ' A copy gets the same date check as a new entry. In edit mode the overlap check
                ' runs only for matching rows whose start differs from the screen start, so a row
                ' with the same key and start as the screen is not compared with itself.
                UIDataValidator.CheckCopyServiceDate(idt_KikanStart, idt_KikanEnd, start, finish)

            ElseIf editting AndAlso rowServiceKey.Equals(serviceKindEntity.GetServiceKindCode & "-" & ied_Code.Text) _
                    AndAlso Not start.Equals(Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True)) Then
                '変更時、かつ行のコードが画面のコードと一致し、行の開始年月が画面と一致しない場合

                '期間の重複チェック
                UIDataValidator.CheckOverlapping(idt_KikanStart, idt_KikanEnd, start, finish)

            End If
        Next


        ' Resets the kind combo before the unit and radio rules. Those rules highlight inm_Tani
        ' and the radios, not the combo.
        SetComboBoxBackColor(Color.White, icmb_Kubun)


        ' Service kind 43 has its own short rule set and returns early. It skips the per-kind
        ' radio rules, care-level checkboxes, count limit, welfare conditions, rate, days warning
        ' and the controller sample check.
        If serviceKindEntity.GetServiceKindCode.Equals("43") Then
            '地域生活支援事業 の場合
            If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41") Then
                ' With kind 41 under service kind 43, the unit must be zero. Example: a value of 5
                ' paints inm_Tani pink and throws WK0068.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0068", inm_Tani)
                End If
            End If

            If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("65") Then
                ' Kind 65 under service kind 43 must also have zero units, but it reports WKN154
                ' instead.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    Throw New InvalidDataException("WKN154", inm_Tani)
                End If
            End If

            ' Reached only when neither zero-unit rule threw. The repeat-service update runs
            ' before regist is set, so an exception inside it leaves regist False.
            CheckAndUpdateRepeatService(isNew, isCopy, dataModel)

            ' Clears any unit highlight from an earlier run, since this path returns before the
            ' later resets.
            inm_Tani.BackColor = Color.White

            ' Marks the entry as registrable on the service kind 43 path.
            regist = True

            ' Returning here skips everything after the If block, including the days-warning
            ' dialog and sampleServiceCheck.
            Return

        Else
            ' Each kind branch below follows one pattern with its own message ID. Units must be
            ' zero. With zero units, rdo_Taisyo1 checked is rejected, and then either rdo_Taisyo2
            ' checked or rdo_Taisyogai2 checked is rejected depending on the kind. Example for
            ' kind 01: units 5 throws WKN020 on inm_Tani; units 0 with rdo_Taisyo1 checked paints
            ' both first-pair radios and throws WKN020 on rdo_Taisyo1.
            If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
           AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("01") Then
                ' When units are nonzero, all four radios return to white unless rdo_Taisyo1 is
                ' checked. In that case their colors are left as they were.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WKN020", inm_Tani)
                Else
                    ' Units are zero on this path, so the unit field goes white while the
                    ' offending radio pair carries the highlight.
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN020", rdo_Taisyo1)
                    ElseIf Me.rdo_Taisyo2.Checked Then
                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN020", rdo_Taisyo2)
                    End If
                End If
                ' On the passing path the unit field and the first radio pair are reset. The
                ' second pair keeps whatever color it had.
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("10") Then
                ' Kind 10 uses the same rules as kind 01, reported as WKN144.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WKN144", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN144", rdo_Taisyo1)
                    ElseIf Me.rdo_Taisyo2.Checked Then
                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN144", rdo_Taisyo2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("11") Then
                ' Kind 11 uses the same rules, reported as WKN145.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WKN145", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN145", rdo_Taisyo1)
                    ElseIf Me.rdo_Taisyo2.Checked Then
                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN145", rdo_Taisyo2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("14") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("15") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("16") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("17") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("18") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("49") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("50") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("51") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("52") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("53") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("54") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("55") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("56") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("57") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("58") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("59") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("60") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("61") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("62") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("63") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("65") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("66") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("67") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("68") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("69")) Then
                ' This group shares WKN154 and includes 14–18 and 49–69 except 64, which has its
                ' own branch below. Kind 65 reaches here only for service kinds other than 43,
                ' which returned earlier.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WKN154", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN154", rdo_Taisyo1)
                    ElseIf Me.rdo_Taisyo2.Checked Then
                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN154", rdo_Taisyo2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("30") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("31")) Then
                ' Kinds 30 and 31 share WK0059 with the rdo_Taisyo2 rule.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0059", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0059", rdo_Taisyo1)
                    ElseIf Me.rdo_Taisyo2.Checked Then
                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0059", rdo_Taisyo2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("20") Then
                ' Kind 20 (WK0041) tests rdo_Taisyogai2 instead of rdo_Taisyo2 and exempts service
                ' kinds 31, 51, 52, 53 and 55. Example: service kind 51 with zero units and
                ' rdo_Taisyogai2 checked passes, while service kind 27 in the same state throws
                ' WK0041.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0041", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0041", rdo_Taisyo1)
                    ElseIf rdo_Taisyogai2.Checked AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("31") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("51") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("52") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("53") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("55") Then
                        '処遇改善加算(Ⅲ), COVID19を除く

                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        ' The second radio pair is painted and the exception names rdo_Taisyogai2
                        ' as its control.
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0041", rdo_Taisyogai2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("25") Then
                ' Kind 25 uses WK0040 with the rdo_Taisyo2 rule.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0040", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0040", rdo_Taisyo1)
                    ElseIf rdo_Taisyo2.Checked Then
                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0040", rdo_Taisyo2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41") Then
                ' Kind 41 selects its message by service kind: 31, 33, 51, 52, 53 or 55 give
                ' WK0079 and all others give WK0074. This mirrors the end-date cutoff check above,
                ' which already ran for kind 41.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    ' Uses non-short-circuit Or, so every comparison is evaluated; the result is
                    ' the same as with OrElse.
                    If serviceKindEntity.GetServiceKindCode.Equals("31") _
                        Or serviceKindEntity.GetServiceKindCode.Equals("33") _
                        Or serviceKindEntity.GetServiceKindCode.Equals("51") _
                        Or serviceKindEntity.GetServiceKindCode.Equals("52") _
                        Or serviceKindEntity.GetServiceKindCode.Equals("53") _
                        Or serviceKindEntity.GetServiceKindCode.Equals("55") Then
                        Throw New InvalidDataException("WK0079", inm_Tani)
                    Else
                        Throw New InvalidDataException("WK0074", inm_Tani)
                    End If
                Else
                    ' The rdo_Taisyo1 rejection uses the same service-kind split for its message
                    ' as the nonzero-unit case.
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        If serviceKindEntity.GetServiceKindCode.Equals("31") _
                            Or serviceKindEntity.GetServiceKindCode.Equals("33") _
                            Or serviceKindEntity.GetServiceKindCode.Equals("51") _
                            Or serviceKindEntity.GetServiceKindCode.Equals("52") _
                            Or serviceKindEntity.GetServiceKindCode.Equals("53") _
                            Or serviceKindEntity.GetServiceKindCode.Equals("55") Then
                            Throw New InvalidDataException("WK0079", rdo_Taisyo1)
                        Else
                            Throw New InvalidDataException("WK0074", rdo_Taisyo1)
                        End If
                    ElseIf rdo_Taisyogai2.Checked AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("33") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("31") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("51") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("52") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("53") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("55") Then
                        ' ※ ただし、ADL維持等加算(Ⅱ)を除く(33)（令和３年度改定対応）

                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0074", rdo_Taisyogai2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("43") Then
                ' Kind 43 (WK0070) uses the rdo_Taisyogai2 rule with exemptions 31, 51, 52, 53 and
                ' 55, but not 33.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0070", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0070", rdo_Taisyo1)
                    ElseIf rdo_Taisyogai2.Checked AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("31") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("51") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("52") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("53") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("55") Then
                        '栄養アセスメント加算を除く

                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0070", rdo_Taisyogai2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("42") Then
                ' Kind 42 uses WK0071 with the rdo_Taisyo2 rule and has no service-kind
                ' exemptions.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0071", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0071", rdo_Taisyo1)
                    ElseIf rdo_Taisyo2.Checked Then
                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0071", rdo_Taisyo2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("44") Then
                ' Kind 44 (WK0072) uses the rdo_Taisyogai2 rule with the same five exemptions as
                ' kind 43.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0072", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0072", rdo_Taisyo1)
                    ElseIf rdo_Taisyogai2.Checked AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("31") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("51") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("52") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("53") AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("55") Then
                        '栄養アセスメント加算を除く

                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0072", rdo_Taisyogai2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("45") Then
                ' Kind 45 reports WK0080 under service kind 53 and WK0073 otherwise. Its
                ' rdo_Taisyogai2 rule exempts only service kind 53.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    ' Example: service kind 53 with units 3 throws WK0080 on inm_Tani, and service
                    ' kind 31 in the same state throws WK0073.
                    If serviceKindEntity.GetServiceKindCode.Equals("53") Then
                        Throw New InvalidDataException("WK0080", inm_Tani)
                    Else
                        Throw New InvalidDataException("WK0073", inm_Tani)
                    End If
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        If serviceKindEntity.GetServiceKindCode.Equals("53") Then
                            Throw New InvalidDataException("WK0080", rdo_Taisyo1)
                        Else
                            Throw New InvalidDataException("WK0073", rdo_Taisyo1)
                        End If
                    ElseIf rdo_Taisyogai2.Checked AndAlso
                        Not serviceKindEntity.GetServiceKindCode.Equals("53") Then
                        '新型コロナウイルス感染症を除く

                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0073", rdo_Taisyogai2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("46") Then
                ' Kind 46 uses WK0086 with the rdo_Taisyo2 rule.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0086", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0086", rdo_Taisyo1)
                    ElseIf rdo_Taisyo2.Checked Then
                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0086", rdo_Taisyo2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
            AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("64") Then
                ' Kind 64 (WK0106) rejects rdo_Taisyogai2 for every service kind, with no
                ' exemption list.
                If CType(inm_Tani.Value, Integer) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    If Not Me.rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.White
                        Me.rdo_Taisyogai1.BackColor = Color.White
                        Me.rdo_Taisyo2.BackColor = Color.White
                        Me.rdo_Taisyogai2.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0106", inm_Tani)
                Else
                    If rdo_Taisyo1.Checked Then
                        Me.rdo_Taisyo1.BackColor = Color.Pink
                        Me.rdo_Taisyogai1.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0106", rdo_Taisyo1)
                    ElseIf rdo_Taisyogai2.Checked Then
                        Me.rdo_Taisyo2.BackColor = Color.Pink
                        Me.rdo_Taisyogai2.BackColor = Color.Pink
                        If CType(inm_Tani.Value, Integer) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WK0106", rdo_Taisyogai2)
                    End If
                End If
                inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If
        End If

        ' At least the condition tested by isChecked must hold across the non-applicable checkbox
        ' and the five care-level checkboxes. WKN006 names no control, so nothing is highlighted.
        If Not UIDataValidator.isChecked(New CheckBox() {
             chk_Higaito,
             chk_Kaigo1,
             chk_Kaigo2,
             chk_Kaigo3,
             chk_Kaigo4,
             chk_Kaigo5}) _
        Then
            ' Without a control argument, the user sees only the message for this failure.
            Throw New InvalidDataException("WKN006")
        End If

        '単位
        UIDataValidator.CheckRequire(icmb_Tani)

        ' The unit combo has passed CheckRequire above, so SelectedIndex is valid for SubItems.
        ' With unit code 02, a count of 30 passes and 31 throws WKN115 on inm_Kaisu.
        If CType(icmb_Tani.SubItems(icmb_Tani.SelectedIndex), String).Equals("02") AndAlso CType(inm_Kaisu.Value, Integer) >= 31 Then
            '単位が[日]で回数が[30]を超える場合のエラーチェック

            inm_Kaisu.BackColor = Color.Pink
            ' Only the count field is highlighted; the unit combo stays white.
            Throw New InvalidDataException("WKN115", inm_Kaisu)

        End If

        '福祉用具貸与時のチェック
        If serviceKindEntity.IsLendWelfareEquipment Then
            'サービス種類が「福祉用具貸与」の場合

            '上限額設定
            If icmb_Jyoken.SelectedIndex < 1 Then
                '条件が「-選択無し-」の場合

                '種類
                If icmb_Kubun.SelectedIndex >= 0 AndAlso Not CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String).Equals("64") Then
                    '種類が選択されている かつ 個別事情以外の場合

                    '上限額設定
                    UIDataValidator.CheckFirstSpeceRequire(icmb_Jyoken)
                End If
            Else
                '条件が選択されている場合

                If icmb_Kubun.SelectedIndex >= 0 AndAlso CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String).Equals("01") Then
                    '種類で「総合事業（介護予防）」が選択されている場合

                    If CType(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex), String) <> "03" Then
                        '条件が「個別事情」ではない場合

                        icmb_Jyoken.BackColor = Color.Pink
                        ' For welfare equipment with a condition chosen, kinds 01, 10 and 11
                        ' require condition code 03 and report WKN091, WKN146 and WKN147
                        ' respectively. With no condition chosen (index below 1), any selected
                        ' kind other than 64 must pass CheckFirstSpeceRequire on the condition
                        ' combo.
                        SetComboBoxBackColor(Color.Pink, icmb_Kubun)
                        Throw New InvalidDataException("WKN091")
                    End If

                ElseIf icmb_Kubun.SelectedIndex >= 0 AndAlso CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String).Equals("10") Then
                    '種類で「予防＋介護（訪問）」が選択されている場合

                    If CType(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex), String) <> "03" Then
                        '条件が「個別事情」ではない場合

                        icmb_Jyoken.BackColor = Color.Pink
                        ' The condition combo is painted through BackColor directly, while the
                        ' kind combo goes through SetComboBoxBackColor, the same helper used for
                        ' the reset above.
                        SetComboBoxBackColor(Color.Pink, icmb_Kubun)
                        Throw New InvalidDataException("WKN146")
                    End If

                ElseIf icmb_Kubun.SelectedIndex >= 0 AndAlso CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String).Equals("11") Then
                    '種類で「予防＋介護（通所）」が選択されている場合

                    If CType(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex), String) <> "03" Then
                        '条件が「個別事情」ではない場合

                        icmb_Jyoken.BackColor = Color.Pink
                        SetComboBoxBackColor(Color.Pink, icmb_Kubun)
                        ' As with WKN091 and WKN146, no control is passed to the exception, so the
                        ' highlight relies on the two colors set just before.
                        Throw New InvalidDataException("WKN147")
                    End If

                Else
                    '種類が「総合事業（介護予防）」「予防＋介護（訪問）」「予防＋介護（通所）」のいずれかの選択でない（以外の）場合

                    If CType(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex), String).Equals("03") AndAlso
                        icmb_Kubun.SelectedIndex < 0 Then
                        '条件が「個別事情」で種類が選択されていない場合

                        icmb_Jyoken.BackColor = Color.Pink
                        ' Condition 03 with no kind selected is rejected. Any other condition
                        ' without a kind, or any other kind with a condition, passes.
                        SetComboBoxBackColor(Color.Pink, icmb_Kubun)
                        Throw New InvalidDataException("WKN092")
                    End If

                End If
            End If
        End If

        '率
        If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
            '種類が[総合事業（介護予防）][予防＋介護（訪問）][予防＋介護 (通所)]の場合
            If icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("01") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("10") _
            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("11") _
            Then
                'サービス種類コードが 17 以外
                If serviceKindEntity.GetServiceKindCode.Equals("17") = False Then
                    ' For kinds 01, 10 and 11, the rate must lie between 1 and 100 unless the
                    ' service kind is 17. Example: 0 or 101 throws WKN106, while 1 and 100 pass.
                    UIDataValidator.CheckRange(inm_Rate, 1, 100, "WKN106")
                End If
            End If
        End If

        '単位と対象外加算が同時選択されている場合チェック
        If CType(icmb_Tani.SubItems(icmb_Tani.SelectedIndex), String).Equals("02") = False AndAlso rdo_Taisyo1.Checked = True Then
            '単位が[日]以外で、サービス実日数の対象が選択されている場合
            Throw New InvalidDataException("WK0049", rdo_Taisyo1)
        End If
        ' The unit check just before throws WK0049 when the unit is not 02 and rdo_Taisyo1 is
        ' checked, so here a checked rdo_Taisyo1 implies unit 02. OrElse short-circuits, so the
        ' dialog opens only when the abbreviation contains either marker word and rdo_Taisyo1 is
        ' checked. Cancel skips the block without an exception and leaves regist False.
        If Not (ied_ServiceRyakusyo.Text.Contains("加算") OrElse ied_ServiceRyakusyo.Text.Contains("減算")) OrElse Not rdo_Taisyo1.Checked OrElse ServiceDaysWarningForm.ShowDialog(Me) <> DialogResult.Cancel Then
            '▼以下の場合、登録処理を続行
            'サービス略称に「加算」の文字列を含まない、かつ「減算」の文字列を含まない
            'サービス内容の対象外は、使用しない が選択されていない場合
            '日数警告でOKボタン押下時

            Dim masterController As New Controller.Master.ServiceMasterController

            ' msg starts empty and is passed into sampleServiceCheck. Its value after the call is
            ' what the WKN178, WKN110 and WKN179 messages display.
            Dim msg As String = String.Empty
            ' The entity from getSampleServiceEntity is checked by the controller. The returned ID
            ' picks the branch below, and any ID not listed there counts as success.
            Dim msgId As String = masterController.sampleServiceCheck(getSampleServiceEntity(), msg)

            ' Only four IDs are treated as failures. An empty or any other returned ID falls to
            ' Case Else.
            Select Case msgId
                Case "WKN177"
                    'WKN177 = サービス追加可能な期間がありません。より狭い期間を指定してください。
                    Me.idt_KikanStart.ComboColor = Color.Pink
                    Me.idt_KikanEnd.ComboColor = Color.Pink
                    ' WKN177 is thrown without msg, unlike the other three IDs.
                    Throw New InvalidDataException(msgId)

                Case "WKN178"
                    'WKN178 = 期間の開始がサービスの算定開始可能期間と重複しています。()内の値に変更するか、既存サービスの期間を変更してから操作してください。
                    Me.idt_KikanStart.ComboColor = Color.Pink
                    ' Only the start is highlighted, and msg fills the message placeholder.
                    Throw New InvalidDataException(msgId, New String() {msg})

                Case "WKN110"
                    'WKN110 = 開始年月と終了年月の整合性が取れません。終了年月を適切な値に変更してください。
                    Me.idt_KikanEnd.ComboColor = Color.Pink
                    ' The same ID as the kind end-month check earlier, but here it comes from the
                    ' controller and carries msg rather than the kind's end month.
                    Throw New InvalidDataException(msgId, New String() {msg})

                Case "WKN179"
                    'WKN179 = 期間の終了が次のサービスの算定開始可能期間と重複しています。()内の値より前の日付に変更するか、既存サービスの期間を変更してから操作してください。
                    Me.idt_KikanEnd.ComboColor = Color.Pink
                    ' WKN179 concerns the end of the period, so only the end is highlighted and
                    ' msg fills the placeholder.
                    Throw New InvalidDataException(msgId, New String() {msg})

                Case Else
                    '正常終了
                    CheckAndUpdateRepeatService(isNew, isCopy, dataModel)
                    ' Marks the entry as registrable for every service kind except 43, which
                    ' returned earlier.
                    regist = True
            End Select
        End If

    End Sub
End Class
End Namespace
