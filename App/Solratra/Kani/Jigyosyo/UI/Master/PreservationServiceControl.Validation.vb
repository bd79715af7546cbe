' Validates the service master entry form before it is registered. The interface call forwards to
' CheckData, which resets the control colours, then runs its checks in a fixed order: required
' fields, date ranges, period overlap against every row of the supplied sheet model, unit-count
' and radio rules per 区分 code, insurance checkboxes, count limit, welfare equipment 条件/区分 pairing,
' rate ranges, and a final controller-side check. Failures raised here throw InvalidDataException,
' usually after painting the offending controls pink. The regist field is set True only when the
' method reaches its end, or takes the early return for kind code "46".
Imports Solratra.Kani.Jigyosyo.UI
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Business.Master.Entity

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class PreservationServiceControl
	Inherits System.Windows.Forms.UserControl
	Implements IServiceRegister

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <param name="isNew">追加のチェックであればTrue</param>
    ''' <param name="editting">修正 のチェックであればTrue</param>
    ''' <param name="dataModel">期間範囲チェック用sheetdatamodel</param>
    Friend Overridable Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal dataModel As FarPoint.Win.Spread.Model.ISheetDataModel)

		' Resets every control to white before any check below paints failing controls pink.
		SetAllControlBackColor(Color.White)

		'マスタコード必須チェック
		UIDataValidator.CheckRequire(Me.icmb_Code)

		'新規コード必須チェック
		UIDataValidator.CheckRequire(ied_Code)
		' The new code takes a digit check with 4 as the digit count.
		UIDataValidator.CheckDigitNumber(ied_Code, 4)

		'略称必須チェック
		UIDataValidator.CheckRequire(ied_ServiceRyakusyo)

		'選択されている項目を確認する
		Dim ServicekindEntity As ServiceKind = Me.GetSelectedServiceKind()

		' Welfare equipment kinds skip the unit-count requirement entirely. For other kinds the
		' unit count is required unless 区分 is 01, 10, 11 or 14 to 17. For example, 区分 "10" skips
		' the check, while no 区分 selection or 区分 "13" reaches it.
		If Not ServicekindEntity.IsLendWelfareEquipment Then
            'マスタコードによる入力項目の制御
            '単位数必須チェック（日数、回数なしの場合は必須とする）
            '
			'        日数              回数
			'  10.福祉用具貸与
			'  11.福祉用具貸与（介護予防）
			'  14.福祉用具貸与（みなし）
			'  15.福祉用具貸与（介護予防・みなし）
			'  16.福祉用具貸与（介護予防・人員減）
			'  17.福祉用具貸与（みなし・人員減）
			If Me.icmb_Kubun.SelectedItem Is Nothing OrElse Not (CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value) = "01" _
                                Or CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value) = "10" _
				Or CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value) = "11" _
				Or CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value) = "14" _
				Or CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value) = "15" _
				Or CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value) = "16" _
				Or CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value) = "17") Then
				'単位数あり　保険給付 かつ 公費1か公費2のサービス名が「送迎加算」以外の場合のチェック
				If ServicekindEntity.GetServiceKindCode().Equals("35") Then
					' For kind "35", the unit count is required only when the 公費 combo has no
					' selection, or when its selected kind is not "67". For example, 公費 kind "67"
					' leaves the unit count optional.
					Dim gaibuSKEntity As ServiceKind
					If Me.icmb_GaibuCode.SelectedItem Is Nothing Then
						'公費1か公費2のサービスが未選択の場合：必須チェック
						UIDataValidator.CheckRequire(Me.inm_Tani)
					Else
						' The second sub-item of the 公費 combo entry holds a ServiceKind object,
						' which is assigned directly.
						gaibuSKEntity = Me.icmb_GaibuCode.SelectedItem.SubItems(1).Value
						'公費1か公費2のサービスが未選択でなく「送迎加算」以外の場合：必須チェック
						If Not gaibuSKEntity.GetServiceKindCode().Equals("67") Then
							UIDataValidator.CheckRequire(Me.inm_Tani)
						End If
					End If
				Else
					'サービスコードが「送迎加算」でない場合：必須チェック
					UIDataValidator.CheckRequire(Me.inm_Tani)
				End If
			End If
		End If

        '期間（開始）（必須チェック）
        UIDataValidator.CheckRequire(Me.idt_KikanStart)
        '期間（終了）（必須チェック）
        UIDataValidator.CheckRequire(Me.idt_KikanEnd)
        '期間（開始）範囲チェック
        '2006/04/01以降の日付を入力させる。
        UIDataValidator.CheckStartRange(Me.idt_KikanStart, "20060401")
        '期間（終了）範囲チェック
        '2006/04/01以降の日付を入力させる。
        UIDataValidator.CheckStartRange(idt_KikanEnd, "20060401")
		'期間（開始日）と期間（終了日）の大小チェック
		UIDataValidator.CheckRange(idt_KikanStart, Me.idt_KikanEnd)

		' 期間（終了）範囲チェック（介護療養型／初期表示期間が2018/03/31までの場合アラート）
		Dim tmpSKEntity As ServiceKind = Me.icmb_Code.SelectedItem.SubItems(1).Value
		' Only kinds "61" and "65" have their end date checked against the "20180401" bound.
		If tmpSKEntity.GetServiceKindCode().Equals("61") Or tmpSKEntity.GetServiceKindCode().Equals("65") Then
			UIDataValidator.CheckEndRange(Me.idt_KikanEnd, "20180401")
		End If

        ' 期間（開始）の範囲チェック：2015/4/1施行分（予防：2024/4/1施行分）
        If Me.icmb_Kubun.SelectedItem IsNot Nothing Then
            ' 区分 codes 13 to 17 add a further start-date check on top of the 2006 lower bound
            ' applied above.
            If Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("13") _
                OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") _
                OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") _
                OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") _
                OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17") Then
                UIDataValidator.ChackDayOfMinYearsFormer24(Me.idt_KikanStart)
            End If
        End If


		'標準確認
		If Me.icmb_ShisetuRukei.Enabled Then
			' The 施設類型 combo is required only while it is enabled, so the enabling logic decides
			' whether this check applies.
			UIDataValidator.CheckRequire(Me.icmb_ShisetuRukei)
		End If

		'入力された期間の重複チェック
		For i As Integer = 0 To dataModel.RowCount - 1
			' Column 0 holds the row key, which is compared below as the kind code, a hyphen and
			' the entered code. For example, kind "35" with code "1234" compares as "35-1234". Its
			' first two characters give the row's kind code.
			Dim strCodeWK As String = dataModel.GetValue(i, 0).ToString
			Dim strServiceCodeWk As String = strCodeWK.Substring(0, 2).ToString
			' The start column is normalised with True and the end column with False, so they
			' match the form's dates passed to the overlap checks.
			Dim strSTART As String = DateUtil.ToDominicalDate(dataModel.GetValue(i, 1).ToString(), True)
			Dim strEND As String = DateUtil.ToDominicalDate(dataModel.GetValue(i, 4).ToString(), False)
			Dim strKubunNaiyou As String = ""
			' Column 5 digits 2 to 5 map to 区分 codes 14 to 17. For example, "3" becomes "15". Any
			' other value leaves an empty string.
			Select Case dataModel.GetValue(i, 5).ToString
				Case "2"
					strKubunNaiyou = "14"
				Case "3"
					strKubunNaiyou = "15"
				Case "4"
					strKubunNaiyou = "16"
				Case "5"
					strKubunNaiyou = "17"
			End Select
			Dim strTani As String = dataModel.GetValue(i, 6).ToString
			Dim strENDWK As String
			Dim strSTARTWK As String

			strSTARTWK = DateUtil.ToDominicalDate(Me.idt_KikanStart.Text(), True)
			strENDWK = DateUtil.ToDominicalDate(Me.idt_KikanEnd.Text(), False)
			' When adding, the entered period must not overlap a row with the same full key. When
			' editing, a row with the same key is compared only if its start differs from the
			' entered start, so the row being edited is not compared with itself.
			If isNew AndAlso strCodeWK.Equals(ServicekindEntity.GetServiceKindCode() & "-" & Me.ied_Code.Text()) Then
				'新規追加の場合
				'選択された行をのぞき期間の重複チェック
				UIDataValidator.CheckOverlapping(Me.idt_KikanStart, Me.idt_KikanEnd, strSTART, strEND)

			ElseIf editting AndAlso strCodeWK.Equals(ServicekindEntity.GetServiceKindCode() & "-" & Me.ied_Code.Text()) AndAlso Not strSTART.Equals(DateUtil.ToDominicalDate(Me.idt_KikanStart.Text(), True)) Then
				'修正の場合
				'取消行　または選択された行をのぞき期間の重複チェック
				UIDataValidator.CheckOverlapping(Me.idt_KikanStart, Me.idt_KikanEnd, strSTART, strEND)

			End If
            '標準サービスも含めた範囲ﾁｪｯｸ'14.福祉用具貸与（みなし）15.福祉用具貸与（介護予防・みなし）16.福祉用具貸与（介護予防・人員減）17.福祉用具貸与（みなし・人員減）
            If Me.icmb_Kubun.SelectedItem IsNot Nothing Then
                ' For 区分 14 to 17 the overlap check widens to every row sharing the two-character
                ' kind code. The row's mapped 区分 and its unit value from column 6 are passed
                ' along.
                If Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") _
                    OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") _
                    OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") _
                    OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17") Then
                    If isNew AndAlso strServiceCodeWk.Equals(ServicekindEntity.GetServiceKindCode()) Then
                        'コード区分が同一であるレコードとの期間重複チェック
                        CheckSyoguKsnKbnDpl(Me.idt_KikanStart, Me.idt_KikanEnd, strSTART, strEND, Me.icmb_Kubun, strKubunNaiyou, strTani)
                    ElseIf editting Then

                        ' While editing, a row with exactly the same key is left out of this wider
                        ' check. Other rows of the same kind are still checked.
                        If strCodeWK.Equals(ServicekindEntity.GetServiceKindCode() & "-" & Me.ied_Code.Text()) Then
                        Else
                            If strServiceCodeWk.Equals(ServicekindEntity.GetServiceKindCode()) Then
                                CheckSyoguKsnKbnDpl(Me.idt_KikanStart, Me.idt_KikanEnd, strSTART, strEND, Me.icmb_Kubun, strKubunNaiyou, strTani)
                            End If
                        End If

                    End If
                End If

            End If

		Next
		' Kind "46" ends validation here as successful, skipping every check below, including the
		' controller check.
		If ServicekindEntity.GetServiceKindCode().Equals("46") Then
			'[46]苦情解決加算の単位数チェック
			regist = True
			Return
		End If
		'単位数チェックエラーの場合(値が0でない場合)、エラー
		'日数単位
		If Not Me.icmb_Kubun.SelectedItem Is Nothing AndAlso Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("01") Then
			' 区分 "01": the unit count must be 0 and neither 対象 radio may be checked, otherwise
			' N020 is raised. A Nothing value converts to 0 through CInt. A non-zero unit pinks
			' only the unit field, and the radio colours are reset unless 対象1 is checked.
			If CInt(Me.inm_Tani.Value) <> 0 Then
				Me.inm_Tani.BackColor = Color.Pink
				If Not Me.rdo_Taisyo1.Checked Then
					Me.rdo_Taisyo1.BackColor = Color.White
					Me.rdo_Taisyogai1.BackColor = Color.White
					Me.rdo_Taisyo2.BackColor = Color.White
					Me.rdo_Taisyogai2.BackColor = Color.White
				End If
				Throw New InvalidDataException("N020", Me.inm_Tani)
			Else
				' With the unit count at 0, a checked 対象 radio pinks its own 対象/対象外 pair and
				' becomes the error control. 対象1 takes precedence over 対象2.
				If Me.rdo_Taisyo1.Checked Then
					Me.rdo_Taisyo1.BackColor = Color.Pink
					Me.rdo_Taisyogai1.BackColor = Color.Pink
					If CInt(Me.inm_Tani.Value) = 0 Then
						Me.inm_Tani.BackColor = Color.White
					End If
					Throw New InvalidDataException("N020", Me.rdo_Taisyo1)
				ElseIf Me.rdo_Taisyo2.Checked Then
					Me.rdo_Taisyo2.BackColor = Color.Pink
					Me.rdo_Taisyogai2.BackColor = Color.Pink
					If CInt(Me.inm_Tani.Value) = 0 Then
						Me.inm_Tani.BackColor = Color.White
					End If
					Throw New InvalidDataException("N020", Me.rdo_Taisyo2)
				End If
				' Reaching here means the rule passed, so the highlights are cleared.
				Me.inm_Tani.BackColor = Color.White
				Me.rdo_Taisyo1.BackColor = Color.White
				Me.rdo_Taisyogai1.BackColor = Color.White
			End If
		ElseIf Not Me.icmb_Kubun.SelectedItem Is Nothing AndAlso Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("10") Then
			' 区分 "10" follows the same rule as "01", with message N144.
			If CInt(Me.inm_Tani.Value) <> 0 Then
				Me.inm_Tani.BackColor = Color.Pink
				If Not Me.rdo_Taisyo1.Checked Then
					Me.rdo_Taisyo1.BackColor = Color.White
					Me.rdo_Taisyogai1.BackColor = Color.White
					Me.rdo_Taisyo2.BackColor = Color.White
					Me.rdo_Taisyogai2.BackColor = Color.White
				End If
				Throw New InvalidDataException("N144", Me.inm_Tani)
			Else
				If Me.rdo_Taisyo1.Checked Then
					Me.rdo_Taisyo1.BackColor = Color.Pink
					Me.rdo_Taisyogai1.BackColor = Color.Pink
					If CInt(Me.inm_Tani.Value) = 0 Then
						Me.inm_Tani.BackColor = Color.White
					End If
					Throw New InvalidDataException("N144", Me.rdo_Taisyo1)
				ElseIf Me.rdo_Taisyo2.Checked Then
					Me.rdo_Taisyo2.BackColor = Color.Pink
					Me.rdo_Taisyogai2.BackColor = Color.Pink
					If CInt(Me.inm_Tani.Value) = 0 Then
						Me.inm_Tani.BackColor = Color.White
					End If
					Throw New InvalidDataException("N144", Me.rdo_Taisyo2)
				End If
				Me.inm_Tani.BackColor = Color.White
				Me.rdo_Taisyo1.BackColor = Color.White
				Me.rdo_Taisyogai1.BackColor = Color.White
			End If
		ElseIf Not Me.icmb_Kubun.SelectedItem Is Nothing AndAlso Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("11") Then
			' 区分 "11" follows the same rule, with message N145.
			If CInt(Me.inm_Tani.Value) <> 0 Then
				Me.inm_Tani.BackColor = Color.Pink
				If Not Me.rdo_Taisyo1.Checked Then
					Me.rdo_Taisyo1.BackColor = Color.White
					Me.rdo_Taisyogai1.BackColor = Color.White
					Me.rdo_Taisyo2.BackColor = Color.White
					Me.rdo_Taisyogai2.BackColor = Color.White
				End If
				Throw New InvalidDataException("N145", Me.inm_Tani)
			Else
				If Me.rdo_Taisyo1.Checked Then
					Me.rdo_Taisyo1.BackColor = Color.Pink
					Me.rdo_Taisyogai1.BackColor = Color.Pink
					If CInt(Me.inm_Tani.Value) = 0 Then
						Me.inm_Tani.BackColor = Color.White
					End If
					Throw New InvalidDataException("N145", Me.rdo_Taisyo1)
				ElseIf Me.rdo_Taisyo2.Checked Then
					Me.rdo_Taisyo2.BackColor = Color.Pink
					Me.rdo_Taisyogai2.BackColor = Color.Pink
					If CInt(Me.inm_Tani.Value) = 0 Then
						Me.inm_Tani.BackColor = Color.White
					End If
					Throw New InvalidDataException("N145", Me.rdo_Taisyo2)
				End If
				Me.inm_Tani.BackColor = Color.White
				Me.rdo_Taisyo1.BackColor = Color.White
				Me.rdo_Taisyogai1.BackColor = Color.White
			End If
		ElseIf Not Me.icmb_Kubun.SelectedItem Is Nothing AndAlso (Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") _
		OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") _
		OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") _
		OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17")) Then
			' 区分 14 to 17 share one rule, with message N154.
			If CInt(Me.inm_Tani.Value) <> 0 Then
				Me.inm_Tani.BackColor = Color.Pink
				If Not Me.rdo_Taisyo1.Checked Then
					Me.rdo_Taisyo1.BackColor = Color.White
					Me.rdo_Taisyogai1.BackColor = Color.White
					Me.rdo_Taisyo2.BackColor = Color.White
					Me.rdo_Taisyogai2.BackColor = Color.White
				End If
				Throw New InvalidDataException("N154", Me.inm_Tani)
			Else
				If Me.rdo_Taisyo1.Checked Then
					Me.rdo_Taisyo1.BackColor = Color.Pink
					Me.rdo_Taisyogai1.BackColor = Color.Pink
					If CInt(Me.inm_Tani.Value) = 0 Then
						Me.inm_Tani.BackColor = Color.White
					End If
					Throw New InvalidDataException("N154", Me.rdo_Taisyo1)
				ElseIf Me.rdo_Taisyo2.Checked Then
					Me.rdo_Taisyo2.BackColor = Color.Pink
					Me.rdo_Taisyogai2.BackColor = Color.Pink
					If CInt(Me.inm_Tani.Value) = 0 Then
						Me.inm_Tani.BackColor = Color.White
					End If
					Throw New InvalidDataException("N154", Me.rdo_Taisyo2)
				End If
				Me.inm_Tani.BackColor = Color.White
				Me.rdo_Taisyo1.BackColor = Color.White
				Me.rdo_Taisyogai1.BackColor = Color.White
			End If
		End If

		'保険区分チェック
		Dim ctllst(2) As CheckBox
		' At least one of 非該当, 支援1 and 支援2 must be checked, otherwise N103 is raised with no
		' control attached.
		ctllst(0) = Me.chk_Higaito
		ctllst(1) = Me.chk_Shien1
		ctllst(2) = Me.chk_Shien2
		If Not UIDataValidator.isChecked(ctllst) Then
			Throw New InvalidDataException("N103")
		End If

		'単位必須入力チェック
		UIDataValidator.CheckRequire(Me.icmb_Tani)

		'回数必須入力チェック
		'単位：日数 かつ 31回以上であるか
		If CStr(Me.icmb_Tani.SelectedItem.SubItems(1).Value).Equals("02") AndAlso CInt(Me.inm_Kaisu.Value) >= 31 Then
			' When the unit combo's code is "02", a count of 31 or more is rejected. For example,
			' 30 passes and 31 raises N115. The combo must have a selection here, because its
			' sub-item is read directly.
			Me.inm_Kaisu.BackColor = Color.Pink
			Throw New InvalidDataException("N115", Me.inm_Kaisu)
		End If

		'福祉用具の場合、条件と区分を入力する
		If ServicekindEntity.IsLendWelfareEquipment Then
			' Welfare equipment requires a 条件 selection. Once one is present, the pairing rules
			' below apply.
			If Me.icmb_Jyoken.SelectedIndex < 0 Then
				UIDataValidator.CheckRequire(Me.icmb_Jyoken)
			Else
				'条件と区分の入力値チェック(福祉用具の場合で入力があった場合）
				'区分が10(購入)の場合、"03(選択なし)以外はエラー
				If Me.icmb_Kubun.SelectedIndex >= 0 AndAlso CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("01") Then
					' For 区分 "01", the 条件 must be the first entry with code "03". Any other 条件
					' pinks both combos and raises N091.
					If Me.icmb_Jyoken.SelectedIndex = 0 AndAlso CStr(Me.icmb_Jyoken.SelectedItem.SubItems(1).Value) = "03" Then
					Else
                        Me.icmb_Jyoken.BackColor = Color.Pink
                        Me.icmb_Kubun.BackColor = Color.Pink
                        Throw New InvalidDataException("N091")
                    End If
                End If
				'区分が11(購入（元卸）)の場合、"03(選択なし)以外はエラー
				If Me.icmb_Kubun.SelectedIndex >= 0 AndAlso CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("10") Then
					' 区分 "10" applies the same pairing rule, with message N146.
					If Me.icmb_Jyoken.SelectedIndex = 0 AndAlso CStr(Me.icmb_Jyoken.SelectedItem.SubItems(1).Value) = "03" Then
					Else
                        Me.icmb_Jyoken.BackColor = Color.Pink
                        Me.icmb_Kubun.BackColor = Color.Pink
                        Throw New InvalidDataException("N146")
                    End If
                End If
                '区分が12(修理・消毒・保管）の場合、"03(選択なし)以外はエラー
                If Me.icmb_Kubun.SelectedIndex >= 0 AndAlso CStr(Me.icmb_Kubun.SelectedItem.SubItems(1).Value).Equals("11") Then
					' 区分 "11" applies the same pairing rule, with message N147.
					If Me.icmb_Jyoken.SelectedIndex = 0 AndAlso CStr(Me.icmb_Jyoken.SelectedItem.SubItems(1).Value) = "03" Then
					Else
                        Me.icmb_Jyoken.BackColor = Color.Pink
                        Me.icmb_Kubun.BackColor = Color.Pink
                        Throw New InvalidDataException("N147")
                    End If
                End If
				'条件が03(選択なし)の場合、区分は入力必須
				If Me.icmb_Jyoken.SelectedIndex = 0 AndAlso CStr(Me.icmb_Jyoken.SelectedItem.SubItems(1).Value).Equals("03") AndAlso Me.icmb_Kubun.SelectedIndex < 0 Then
                    ' 条件 "03" with no 区分 selected is rejected with N092.
                    Me.icmb_Jyoken.BackColor = Color.Pink
                    Me.icmb_Kubun.BackColor = Color.Pink
                    Throw New InvalidDataException("N092")
                End If
            End If
		End If

		'福祉用具で、区分が[貸付]以外の場合と単位が日数の場合、上限枠チェック
		If Not Me.icmb_Kubun.SelectedItem Is Nothing AndAlso (Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("01") _
		OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("10") _
		OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("11")) Then
			' For 区分 01, 10 or 11, the rate must lie between 1 and 100 (N106), except for kind
			' "67", which skips the check.
			If Not ServicekindEntity.GetServiceKindCode().Equals("67") Then
				'給付率 1≦給付率≦100の範囲で入力させる
				UIDataValidator.CheckRange(Me.inm_Rate, 1, 100, "N106")
			End If

		End If
        '「区分」で「福祉用具貸与（みなし）」または「特定福祉用具購入（みなし）」選択時に給付率チェックを行う
        If Not Me.icmb_Kubun.SelectedItem Is Nothing AndAlso (Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17")) Then
            ' 区分 14 and 17 allow a rate from 1 to 999 (N156). For example, 150 passes here,
            ' although it would fail the 1 to 100 rule above.
            UIDataValidator.CheckRange(Me.inm_Rate, 1, 999, "N156")
        End If
        '「区分」で「福祉用具貸与（介護予防・みなし）」「福祉用具貸与（介護予防・人員減）」選択時に給付率チェックを行う
        If Not Me.icmb_Kubun.SelectedItem Is Nothing AndAlso (Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16")) Then
            ' 区分 15 and 16 check both rates: the first from 1 to 999, and the second from 1 to 100
            ' (N157).
            UIDataValidator.CheckRange(Me.inm_Rate, 1, 999, "N156")
            UIDataValidator.CheckRange(Me.inm_Rate2, 1, 100, "N157")
        End If
		' The final check runs in ServiceMasterController against an entity built from the form.
		' retKey is handed to the exception for N178, N110 and N179.
		Dim serviceMasterController As New Solratra.Kani.Jigyosyo.Controller.Master.ServiceMasterController
		Dim retKey As String = String.Empty
		Dim strErrCode As String = serviceMasterController.sampleServiceCheck(getSampleServiceEntity(), retKey)
		Select Case strErrCode
			' N177 pinks both date fields. N178 pinks only the start field, while N110 and N179
			' pink only the end field.
			Case "N177"
				'期間（開始）の制約（2009年4月以降しか入力不可）
				Me.idt_KikanStart.BackColor = Color.Pink
				Me.idt_KikanEnd.BackColor = Color.Pink
				Throw New InvalidDataException("N177")

			Case "N178"
				'期間（開始）の制約(期間の重複チェック)
				Me.idt_KikanStart.BackColor = Color.Pink
				Throw New InvalidDataException("N178", retKey)

			Case "N110"
				'期間（終了）の制約(2009年4月以降しか入力不可)
				Me.idt_KikanEnd.BackColor = Color.Pink
				Throw New InvalidDataException("N110", retKey)

			Case "N179"
				'期間（終了）の制約（期間の重複チェック)
				Me.idt_KikanEnd.BackColor = Color.Pink
				Throw New InvalidDataException("N179", retKey)

		End Select


        ' Any controller result not listed above falls through to here, so the entry is marked as
        ' passing.
        Me.regist = True

	End Sub

	''' <summary>
	''' The interface entry delegates to the Overridable CheckData, so a derived class's override
	''' runs even when the method is called through IServiceRegister.
	''' </summary>
	Private Sub IServiceRegister_CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal dataModel As FarPoint.Win.Spread.Model.ISheetDataModel) Implements IServiceRegister.CheckData
		Me.CheckData(isNew, editting, dataModel)
	End Sub

End Class
End Namespace
