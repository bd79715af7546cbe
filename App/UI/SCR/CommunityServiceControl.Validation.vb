' Validates a service registration form before saving. The first failing check ends the method: it
' paints the offending control pink and throws InvalidDataException with a message key. Checks run
' in a fixed order: required fields and master existence, validity-period bounds chosen by service
' kind code, the entered period against matching rows of the passed grid, per-category rules on
' unit count and the two radio pairs, target checkboxes, counts and rates, and finally an
' operation-master check through the same ServiceMasterController. Besides throwing, the method
' records in the regist field whether registration may proceed. Passing every check ends in
' CheckAndUpdateRepeatService with the same grid and mode flags.
Imports UI
Imports UI.Setting
Imports Util
Imports ControlMaster
Imports Business
Imports Business.Ledger.Insurance

Namespace UI.SCR
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister


#Region "DB検証"
    ''' <summary>
    ''' The mode flags decide which period comparison runs against grid rows whose key matches the
    ''' entered kind and code. isNew and isCopy both use CheckCopyServiceDate; editting uses
    ''' CheckOverlapping. dataModel is only read here, and every row must have non-null values in
    ''' cells 0, 1, 4 and 5, because each is read with ToString. Results come back only through
    ''' exceptions and the regist field, since the method returns nothing.
    ''' </summary>
    Friend Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal isCopy As Boolean, ByVal dataModel As DataGridView) Implements IServiceRegister.CheckData
        ' All colours are reset to white first, so a pink mark from an earlier failed run does not
        ' linger. Each later check then paints only the control it rejects.
        SetAllControlBackColor(Color.White)

        ' -----------------------------
        ' マスタ存在チェック
        ' -----------------------------

        ' サービス種類コード
        If icmb_Code.Enabled Then
            ' The kind combo is required only while it is enabled. When it is disabled, no
            ' required check is made on it here.
            UIDataValidator.CheckRequire(icmb_Code)
        End If

        ' サービス種類コード（数字）
        UIDataValidator.CheckRequire(ied_Code)
        ' The numeric code must be present and must pass CheckDigitNumber with 4. Its text is
        ' later used for the master lookup, for the grid key (kind code, a hyphen, then this text)
        ' and for the unitage lookup.
        UIDataValidator.CheckDigitNumber(ied_Code, 4)

        ' 選択されているサービス種類を取得 (追加 2010/07/29)
        Dim serviceKind As Business.Master.TO.ServiceKind = Me.GetSelectedServiceKind()

        ' 外部マスタが取り込まれている場合
        Dim mngr As New Controller.Master.ServiceMasterController()
        ' IsImported(False) is asked three separate times in this method. It gates this
        ' master-existence test, the CheckEndRange3 end check and the unitage comparison. When it
        ' is false, regist is set True directly at the unitage step.
        If mngr.IsImported(False) Then
            ' マスタにないサービス種類コードが入力された場合にチェックアウト
            If Not mngr.IsExistsServiceMaster(serviceKind.GetServiceKindCode, ied_Code.Text) Then
                ' The field is painted pink before the throw, so the rejected entry stays marked
                ' after the exception leaves the method.
                ied_Code.BackColor = Color.Pink
                Throw New InvalidDataException("WKN108", ied_Code)
            End If
        End If


        ' The abbreviated name is required for every kind. Its text is also inspected near the end
        ' of the method for the day-count warning.
        UIDataValidator.CheckRequire(ied_ServiceRyakusyo)

        ' サービス種類の選択により、区分・単位・回数チェックをスキップする
        ' 貸与福祉用具でない場合
        If serviceKind.IsLendWelfareEquipment() = False Then
            ' 公費対象サービスでない場合
            If String.IsNullOrEmpty(icmb_Kubun.SelectedItem) OrElse _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "01" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "10" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "11" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "14" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "15" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "16" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "17" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "18" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "20" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "25" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "30" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "31" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "46" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "47" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "48" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "49" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "50" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "51" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "52" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "53" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "54" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "55" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "56" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "57" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "58" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "59" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "60" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "61" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "62" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "63" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "65" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "66" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "67" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "68" AndAlso _
                                    CStr(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) <> "69" Then
                ' 単位数
                ' 出来高しか存在しないサービス以外の場合にチェックを行う
                If String.IsNullOrEmpty(icmb_Kubun.SelectedItem) OrElse _
                    Not Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41") AndAlso Not Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("42") Then

                    ' Units are required only when three conditions hold: the kind is not lend
                    ' welfare equipment, the category is empty or absent from the long exclusion
                    ' list, and the category is neither 41 nor 42. Because 41 and 42 are not in
                    ' the outer list, only this inner test exempts them. Worked through: empty
                    ' selection makes units required; "01" is excluded by the outer test; "41"
                    ' passes the outer test but fails this one; "99" would make units required.
                    UIDataValidator.CheckRequire(inm_Tani)
                End If

            End If
        End If

        ' 有効期間
        UIDataValidator.CheckRequire(idt_KikanStart)
        ' Both period ends are required before any range validator runs, because each validator
        ' below reads these controls' values.
        UIDataValidator.CheckRequire(idt_KikanEnd)
        ' The lower bound on the start depends on the kind code. Codes 76, 77 and 28 use
        ' ChackDayOfMinYearsFormer24; 68, 69 and 79 use ChackSODayOfMinYearsFormer; 78 uses
        ' CheckStartRange20160401; every other kind uses CheckStartRange with a fixed start
        ' string. Only the start date is branched this way.
        If serviceKind.GetServiceKindCode.Equals("76") OrElse _
                    serviceKind.GetServiceKindCode.Equals("77") OrElse _
                    serviceKind.GetServiceKindCode.Equals("28") Then
            UIDataValidator.ChackDayOfMinYearsFormer24(Me.idt_KikanStart)
        ElseIf serviceKind.GetServiceKindCode.Equals("68") OrElse serviceKind.GetServiceKindCode.Equals("69") OrElse serviceKind.GetServiceKindCode.Equals("79") Then
            UIDataValidator.ChackSODayOfMinYearsFormer(Me.idt_KikanStart)
        ElseIf serviceKind.GetServiceKindCode.Equals("78") Then
            UIDataValidator.CheckStartRange20160401(Me.idt_KikanStart)
        Else
            UIDataValidator.CheckStartRange(Me.idt_KikanStart, "20060401")
        End If
        ' The end bound is checked the same way for every kind code, after whichever start check
        ' was chosen above.
        UIDataValidator.CheckEndRange201504(Me.idt_KikanEnd, "201504")

        ' 2021.06.23 一般事業所型短期入所生活介護（併設事業所の利用者以外への指定短期入所生活介護の提供）の終了日が2021年9月30日を超えていないかチェック
        If Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) Then
            ' This cutoff applies only when the category sub-item is 41. An end after the fixed
            ' cutoff marks the end combo pink. The message key is then chosen by kind code: 32,
            ' 36, 37 and 54 give WK0079, and any other kind gives WK0074. The same split appears
            ' again in the category-41 unit block.
            If CStr(Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex)) = "41" Then
                If Me.idt_KikanEnd.DateValue.CompareTo(DateUtil.ToDate("20210930")) > 0 Then
                    Me.idt_KikanEnd.ComboColor = Color.Pink
                    If serviceKind.GetServiceKindCode.Equals("32") Or
                       serviceKind.GetServiceKindCode.Equals("36") Or
                       serviceKind.GetServiceKindCode.Equals("37") Or
                       serviceKind.GetServiceKindCode.Equals("54") Then
                        Throw New InvalidDataException("WK0079", Me.idt_KikanEnd)
                    Else
                        Throw New InvalidDataException("WK0074", Me.idt_KikanEnd)
                    End If
                Else
                    ' An end on or before the cutoff sets the end combo's ComboColor back to
                    ' white.
                    Me.idt_KikanEnd.ComboColor = Color.White
                End If
            End If
        End If

        ' 開始年月・終了年月チェック
        UIDataValidator.CheckRange(idt_KikanStart, idt_KikanEnd, New String() {"終了年月", "開始年月"})

        ' サービス分類の開始年月
        ' 2008.02.06 チェック追加
        If Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) Then
            ' Categories 13 to 18 get the same start check that kinds 76, 77 and 28 receive above.
            ' A kind in that group with one of these categories is therefore checked twice by the
            ' same validator.
            If Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("13") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("14") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("15") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("16") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("17") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("18") Then
                UIDataValidator.ChackDayOfMinYearsFormer24(Me.idt_KikanStart)
            End If
        End If

        '期間の重複チェック
#Region "期間の重複チェック"

        ' These four strings are overwritten on each grid pass with the current row's key,
        ' converted start, converted end and cell-5 code.
        Dim serviceCode As String
        Dim start As String
        Dim end_date As String
        Dim aYears As String

        '処理中の期間(和暦）
        Dim aProcStart As String
        ' Both values are recomputed on every pass from the entered date controls, so they are the
        ' same for every row.
        Dim aProcEnd As String

        ' Each pass reads one existing grid row. Cell 0 holds the kind-code key, cell 1 the start,
        ' cell 4 the end and cell 5 the syoguksn code (ServiceMasterControl writes it there, see
        ' SERVICE_SYOGUKSN_COLUMN_INDEX). The row start is converted with True and the row end
        ' with False, the same flags used for the entered period, so both sides reach the checks
        ' in one form.
        For colCount As Integer = 0 To dataModel.RowCount - 1
            ''''''対象データ'''''
            '   明細No
            serviceCode = dataModel.Rows(colCount).Cells(0).Value.ToString()
            'サービスコード
            Dim sv_code = serviceCode.Substring(0, 2)
            '   開始年月
            start = DateUtil.ToDominicalDate(dataModel.Rows(colCount).Cells(1).Value.ToString(), True)
            '   終了年月
            end_date = DateUtil.ToDominicalDate(dataModel.Rows(colCount).Cells(4).Value.ToString(), False)
            '   処遇改善加算区分（syoguksn）
            aYears = dataModel.Rows(colCount).Cells(5).Value.ToString()

            If (aYears <> "2" AndAlso _
                aYears <> "3" AndAlso _
                aYears <> "4" AndAlso _
                aYears <> "5" AndAlso _
                aYears <> "6") Then
            End If


            '処理中の期間(和暦）
            aProcStart = DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True)
            ' The end is converted with False and the start with True, matching the flags used for
            ' the grid row's own dates.
            aProcEnd = DateUtil.ToDominicalDate(idt_KikanEnd.JapaneseDate, False)

            ' Only a row whose key equals the kind code, a hyphen and the entered code is
            ' compared. For example, kind "11" with code "1234" matches only key "11-1234". The
            ' flags are tested in order isNew, isCopy, editting, so when isNew and isCopy are both
            ' true the first branch runs. The two-character Substring on the key throws for any
            ' key shorter than two characters.
            If isNew AndAlso serviceCode.Equals((serviceKind.GetServiceKindCode() & "-" & ied_Code.Text)) Then
                '新規の時
                UIDataValidator.CheckCopyServiceDate(Me.idt_KikanStart, Me.idt_KikanEnd, start, end_date)

            ElseIf isCopy AndAlso serviceCode.Equals((serviceKind.GetServiceKindCode() & "-" & ied_Code.Text)) Then

                '２重チェック用(更新・追加の時のみ)
                UIDataValidator.CheckCopyServiceDate(Me.idt_KikanStart, Me.idt_KikanEnd, start, end_date)

            ElseIf editting AndAlso serviceCode.Equals((serviceKind.GetServiceKindCode() & "-" & ied_Code.Text)) AndAlso Not start.Equals(DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True)) Then
                ' In editing mode, a matching row whose start equals the entered start is skipped,
                ' so the row being edited is not compared with itself. Any other matching row goes
                ' through CheckOverlapping rather than the copy check.
                UIDataValidator.CheckOverlapping(Me.idt_KikanStart, Me.idt_KikanEnd, start, end_date)

            End If

        Next

#End Region

        ' The category combo is set back to white once the period checks have passed, before the
        ' category-specific rules below can mark other controls.
        SetComboBoxBackColor(Color.White, Me.icmb_Kubun)

        ' 2012.06.15 内部と同じ仕様にする CheckEndRange3を使用
        ' 外部マスタが取り込まれている場合
        If mngr.IsImported(False) Then
            ' This end check runs only with an imported master. CheckEndRange3 is given its own
            ' fixed string, separate from the end check made above.
            UIDataValidator.CheckEndRange3(Me.idt_KikanEnd, "20090401")
        End If

        ' 単位数([01]訪問介護費の場合)
        ' 2010.01.05
        ' 本メソッドは「外部マスタ/内部マスタ」両場合に使用する
        If Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
           Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("01") Then
            ' The category blocks that follow share one pattern, and only the first category that
            ' matches is examined; an empty selection skips them all. A non-zero unit count is
            ' rejected first. Otherwise rdo_Taisyo1 being checked is rejected, then the third
            ' radio. If none of these apply, the fields are whitened. For example, with category
            ' 01, units 0, rdo_Taisyo1 unchecked and rdo_Taisyo2 checked, the rdo_Taisyo2 pair
            ' turns pink and WKN020 is thrown against rdo_Taisyo2.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                ' The radio colours are reset only while rdo_Taisyo1 is unchecked. When it is
                ' checked, the radios keep whatever colour they already had and only the unit
                ' field is newly marked.
                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                ' The exception carries the unit field, so this rejection is tied to that control
                ' rather than to a radio.
                Throw New InvalidDataException("WKN020", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                ' A unit field already at zero is whitened, so only the radio pair shows pink for
                ' this error.
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WKN020", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyo2.Checked Then
                Me.rdo_Taisyo2.BackColor = Color.Pink
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WKN020", Me.rdo_Taisyo2)
            Else
                ' On success only the unit field and the first radio pair are whitened. The second
                ' pair keeps its current colour.
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("10") Then
            ' Category 10 follows the category-01 pattern with message key WKN144.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WKN144", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WKN144", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyo2.Checked Then
                Me.rdo_Taisyo2.BackColor = Color.Pink
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WKN144", Me.rdo_Taisyo2)
            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("11") Then
            ' Category 11 follows the same pattern with message key WKN145.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WKN145", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WKN145", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyo2.Checked Then
                Me.rdo_Taisyo2.BackColor = Color.Pink
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WKN145", Me.rdo_Taisyo2)
            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               (Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("14") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("15") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("16") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("17") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("18") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("49") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("50") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("51") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("52") OrElse _
                Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("53") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("54") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("55") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("56") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("57") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("58") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("59") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("60") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("61") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("62") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("63") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("65") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("66") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("67") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("68") OrElse _
                    Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("69")) Then
            ' This set of categories (14 to 18, 49 to 63 and 65 to 69) shares message key WKN154
            ' and the same three-step test.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WKN154", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WKN154", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyo2.Checked Then
                Me.rdo_Taisyo2.BackColor = Color.Pink
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WKN154", Me.rdo_Taisyo2)
            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
                (Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("30") OrElse _
            Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("31")) Then
            ' Categories 30 and 31 share message key WK0059.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WK0059", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0059", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyo2.Checked Then
                Me.rdo_Taisyo2.BackColor = Color.Pink
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0059", Me.rdo_Taisyo2)
            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("20") Then
            ' Category 20 uses WK0041. Unlike the blocks above, its third test looks at
            ' rdo_Taisyogai2 instead of rdo_Taisyo2.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WK0041", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0041", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyogai2.Checked Then
                ' For kind codes 32, 36, 37 and 54, a checked rdo_Taisyogai2 is accepted and the
                ' fields are whitened. Any other kind is rejected with WK0041 against
                ' rdo_Taisyogai2.
                If serviceKind.GetServiceKindCode.Equals("32") OrElse serviceKind.GetServiceKindCode.Equals("36") OrElse serviceKind.GetServiceKindCode.Equals("37") OrElse serviceKind.GetServiceKindCode.Equals("54") Then
                    '廃止予定項目
                    Me.inm_Tani.BackColor = Color.White
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                Else
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Me.rdo_Taisyogai2.BackColor = Color.Pink
                    If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                        Me.inm_Tani.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0041", Me.rdo_Taisyogai2)
                End If

            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("25") Then
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WK0040", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0040", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyo2.Checked Then
                Me.rdo_Taisyo2.BackColor = Color.Pink
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0040", Me.rdo_Taisyo2)
            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41") Then
            ' Category 41 picks its message key by kind code in both the unit and the rdo_Taisyo1
            ' rejections: WK0079 for kinds 32, 36, 37 and 54, otherwise WK0074.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If
                '廃止予定項目
                If serviceKind.GetServiceKindCode.Equals("32") Or serviceKind.GetServiceKindCode.Equals("36") Or serviceKind.GetServiceKindCode.Equals("37") Or serviceKind.GetServiceKindCode.Equals("54") Then
                    Throw New InvalidDataException("WK0079", Me.inm_Tani)
                Else
                    Throw New InvalidDataException("WK0074", Me.inm_Tani)
                End If
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                '廃止予定項目
                If serviceKind.GetServiceKindCode.Equals("32") Or serviceKind.GetServiceKindCode.Equals("36") Or serviceKind.GetServiceKindCode.Equals("37") Or serviceKind.GetServiceKindCode.Equals("54") Then
                    Throw New InvalidDataException("WK0079", Me.rdo_Taisyo1)
                Else
                    Throw New InvalidDataException("WK0074", Me.rdo_Taisyo1)
                End If
            ElseIf Me.rdo_Taisyogai2.Checked Then
                ' As in category 20, rdo_Taisyogai2 is accepted for kinds 32, 36, 37 and 54. For
                ' any other kind it is rejected, here with WK0074.
                If serviceKind.GetServiceKindCode.Equals("32") OrElse serviceKind.GetServiceKindCode.Equals("36") OrElse serviceKind.GetServiceKindCode.Equals("37") OrElse serviceKind.GetServiceKindCode.Equals("54") Then
                    '廃止予定項目
                    Me.inm_Tani.BackColor = Color.White
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                Else
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Me.rdo_Taisyogai2.BackColor = Color.Pink
                    If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                        Me.inm_Tani.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WK0074", Me.rdo_Taisyogai2)
                End If

            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("42") Then
            ' Category 42 follows the plain pattern with message key WK0071.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WK0071", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0071", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyo2.Checked Then
                Me.rdo_Taisyo2.BackColor = Color.Pink
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0071", Me.rdo_Taisyo2)
            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("46") Then
            ' Category 46 follows the plain pattern with message key WK0086.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WK0086", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0086", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyo2.Checked Then
                Me.rdo_Taisyo2.BackColor = Color.Pink
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0086", Me.rdo_Taisyo2)
            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If
        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("47") Then
            ' Category 47 uses WK0099. Its third test looks at rdo_Taisyogai2 and rejects it for
            ' every kind code.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WK0099", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0099", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyogai2.Checked Then
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                Me.rdo_Taisyo2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0099", Me.rdo_Taisyogai2)
            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If
        ElseIf Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
               Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("48") Then
            ' Category 48 uses WK0100 with the same rdo_Taisyogai2 test as category 47.
            If Convert.ToInt32(Me.inm_Tani.Value) <> 0 Then
                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then
                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("WK0100", Me.inm_Tani)
            ElseIf Me.rdo_Taisyo1.Checked Then
                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0100", Me.rdo_Taisyo1)
            ElseIf Me.rdo_Taisyogai2.Checked Then
                Me.rdo_Taisyogai2.BackColor = Color.Pink
                Me.rdo_Taisyo2.BackColor = Color.Pink
                If Convert.ToInt32(Me.inm_Tani.Value) = 0 Then
                    Me.inm_Tani.BackColor = Color.White
                End If
                Throw New InvalidDataException("WK0100", Me.rdo_Taisyogai2)
            Else
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If
        End If

        ' 対象者区分
        ' 2012.02.09 チェックを緩和
        If UIDataValidator.isChecked(New CheckBox() {Me.chk_Shien1, Me.chk_Shien2, Me.chk_Kaigo1, Me.chk_Kaigo2, Me.chk_Kaigo3, Me.chk_Kaigo4, Me.chk_Kaigo5}) = False Then
            ' At least one of the seven target checkboxes must be ticked. No control is passed to
            ' the exception, so no field is marked pink for this error.
            Throw New InvalidDataException("WKN007")
        End If

        ' The unit combo must be selected before its sub-item is read below through SelectedIndex.
        UIDataValidator.CheckRequire(Me.icmb_Tani)
        ' 単位
        ' サービス単位が「2：日単位」の場合、回数を入力できるのは30回以下とする
        If CStr(Me.icmb_Tani.SubItems(Me.icmb_Tani.SelectedIndex)).Equals("02") AndAlso Convert.ToInt32(Me.inm_Kaisu.Value) >= 31 Then
            ' With unit code "02", the count may be at most 30. A count of 30 passes and 31 is
            ' rejected with WKN115.
            Me.inm_Kaisu.BackColor = Color.Pink
            Throw New InvalidDataException("WKN115", Me.inm_Kaisu)
        End If

        If Not String.IsNullOrEmpty(icmb_Kubun.SelectedItem) AndAlso _
            (Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("01") OrElse _
            Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("10") OrElse _
            Me.icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("11")) Then
            ' Only categories 01, 10 and 11 require the rate, and it must be between 1 and 100
            ' (WKN106).
            UIDataValidator.CheckRange(Me.inm_Rate, 1, 100, "WKN106")

        End If

        '' 単位数
        ' 入力した単位数がマスタの単位数を超えた場合警告を表示
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '　単位数チェックを追加
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If mngr.IsImported(False) Then
            '単位数を取得するためサービス種類コードとサービスコードを取得する
            Dim ServiceKindCode As String = serviceKind.GetServiceKindCode()
            ' The master entry is looked up by the selected kind code, the entered code and a
            ' fixed month string. GetUnitage on that entry gives the limit compared against the
            ' entered units.
            Dim targetServiceCode As String = ied_Code.Text
            'クラスを取得する
            Dim ServiceDataCare As Business.Master.TO.CareService = mngr.GetCareService(ServiceKindCode, targetServiceCode, "200604", False)
            ' Units above the master unitage only produce a warning. Yes sets regist True. No
            ' moves the active control to the unit field but leaves regist unchanged and lets the
            ' remaining checks continue.
            If Convert.ToInt32(Me.inm_Tani.Value) > ServiceDataCare.GetUnitage() Then
                If MessageBoxViewer.ShowDialog("WKW056") = System.Windows.Forms.DialogResult.Yes Then
                    regist = True
                Else
                    Me.ActiveControl = Me.inm_Tani
                End If
            Else
                regist = True
            End If
        Else
            regist = True
        End If

        ' 単位数18専用チェック
        If Not CStr(Me.icmb_Tani.SubItems(Me.icmb_Tani.SelectedIndex)).Equals("02") AndAlso Me.rdo_Taisyo1.Checked Then
            ' regist may already be True when this throws, because only the day-count warning and
            ' the operation-master cases below reset it. With unit code other than "02",
            ' rdo_Taisyo1 must not be checked.
            Throw New InvalidDataException("WK0049", Me.rdo_Taisyo1)
        End If

        '２０１７追加　加算名称の日割り確認
        If Me.ied_ServiceRyakusyo.Text.Contains("加算") OrElse Me.ied_ServiceRyakusyo.Text.Contains("減算") Then
            ' Because the check just above rejects rdo_Taisyo1 for any unit code but "02", this
            ' warning can only be reached with unit code "02". It applies when the abbreviated
            ' name contains either of the two marker words.
            If Me.rdo_Taisyo1.Checked Then
                If ServiceDaysWarningForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.Cancel Then
                    ' Cancel clears regist and returns without an exception. The operation-master
                    ' check and CheckAndUpdateRepeatService are then skipped.
                    MyClass.regist = False
                    Exit Sub
                End If
            End If

        End If

        '-----------------------------
        '運用マスタチェック
        '---------------------------
        Dim periodText As String = String.Empty
        ' Only the four result codes below stop registration; any other result falls through to
        ' CheckAndUpdateRepeatService. periodText is passed as the second argument of the exception
        ' for every listed code except WKN177.
        Dim ResultCode As String = mngr.sampleServiceCheck(getSampleServiceEntity(), periodText)
        Select Case ResultCode
            Case "WKN177"
                '事業所存在エラー
                '①日付多重エラー
                '②名称マスタに合致する事業所コード無し
                Me.idt_KikanStart.ComboColor = Color.Pink
                ' For WKN177, both the start and the end combos are marked. This is the only
                ' listed case whose exception omits periodText.
                Me.idt_KikanEnd.ComboColor = Color.Pink
                ' regist is cleared before each of these throws, so the flag never reports success
                ' after an operation-master rejection.
                MyClass.regist = False
                Throw New InvalidDataException("WKN177")

            Case "WKN178"

                '③名称マスタに合致する日付無し（廃止日の参照）
                '　期間範囲内にサービス事業所廃止日が存在していた場合
                Me.idt_KikanStart.ComboColor = Color.Pink
                MyClass.regist = False
                ' For WKN178 only the start combo is marked, and periodText filled by
                ' sampleServiceCheck goes into the exception.
                Throw New InvalidDataException("WKN178", periodText)


            Case "WKN110"
                '④サービス種類エンドユーザー指定日（廃止日の参照)
                'エンドユーザーに影響の出るのでエラーとする
                ' 終了年月
                Me.idt_KikanEnd.ComboColor = Color.Pink
                MyClass.regist = False
                ' For WKN110 only the end combo is marked, with periodText as the second argument.
                Throw New InvalidDataException("WKN110", periodText)

            Case "WKN179"
                '⑤(サービス種類エンドユーザー指定日警告）
                Me.idt_KikanEnd.ComboColor = Color.Pink
                MyClass.regist = False
                ' WKN179 is handled like WKN110, marking only the end combo.
                Throw New InvalidDataException("WKN179", periodText)

        End Select
        ' This is reached only when no check threw, the day-count warning was not cancelled and
        ' the operation-master result is none of the four listed codes. At that point regist holds
        ' the value set at the unitage step.
        Me.CheckAndUpdateRepeatService(isNew, isCopy, dataModel)

    End Sub
#End Region

End Class
End Namespace
