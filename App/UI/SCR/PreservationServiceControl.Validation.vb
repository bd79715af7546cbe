' Validates the preservation service entry form before a service record is registered, running as
' the CheckData step of IServiceRegister. Checks run in a fixed order, and the first failure
' paints the offending control pink and throws InvalidDataException with a message code, so each
' call reports only one problem. After the field, period and Kubun-dependent unit-count checks,
' the entered period is compared with the grid's existing rows, a server-side check runs through
' ServiceMasterController, and CheckAndUpdateRepeatService is invoked. The shared flag regist is
' cleared on entry and set to True only on the two successful exits.
Option Strict Off
Option Explicit On
Imports System.Linq
Imports myLib.msgbox
Imports myLib.MessageUtil
Imports Util.MessageUtil
Imports UI
Imports UI.ControlUtil

Imports Master = Business.Master.TO
Imports MasterDao = Business.Master.Dao
Imports Contract = Business.ContractImpl.TO
Imports com.fujitsu.tes.mojiren
Imports System.Drawing
Imports Business.Master.TO

Namespace UI.SCR
Partial Public Class PreservationServiceControl
    Inherits UserControl
    Implements IServiceRegister
    ''' <summary>
    ''' The three flags choose how each existing grid row with the same service code is compared
    ''' with the entered period: isNew and isCopy run CheckCopyServiceDate, and editting runs
    ''' CheckOverlapping. dataModel is read by column position (0 code, 1 start, 4 end, 5 and 6
    ''' further values), so reordering the grid columns changes what is compared. Nothing is
    ''' returned; success shows as regist becoming True, and failure as an InvalidDataException.
    ''' </summary>
    Friend Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal isCopy As Boolean, ByVal dataModel As DataGridView) Implements IServiceRegister.CheckData
        ' Highlights from an earlier failed call are cleared first. Each later check repaints only
        ' the control it rejects, so without this reset, pink fields would remain after the user
        ' corrects them.
        SetAllControlBackColor(Color.White)
        ' Cleared before any check so that a throw, or the Exit Sub after the warning dialog,
        ' leaves regist False. Only the two successful exits set it back to True.
        regist = False

        ' A disabled code combo is not required, so its empty selection cannot fail this step.
        If icmb_Code.Enabled Then
            CheckRequire(icmb_Code)
        End If

        ' The service code is required and is passed to CheckDigitNumber with 4. The text is later
        ' joined to the kind code with a hyphen (kind 35 and code 1234 give 35-1234) to find
        ' matching grid rows, so it must stay comparable with grid column 0.
        CheckRequire(ied_Code)
        CheckDigitNumber(ied_Code, 4)

        ' The abbreviation is required here. Further down, it is also searched for 加算 and 減算 to
        ' decide whether the service-days warning dialog is shown.
        CheckRequire(ied_ServiceRyakusyo)


        ' The selected kind is read once and reused by every kind-dependent rule below, including
        ' the early return for kind 46 and the grid code comparison in the loop.
        Dim selectedKind As ServiceKind = GetSelectedServiceKind()

        ' Welfare-equipment lending kinds skip this unit-count requirement entirely. They get
        ' their own icmb_Jyoken condition checks near the end of the method.
        If Not selectedKind.IsLendWelfareEquipment() Then


            ' OrElse short-circuits, so with no Kubun selected the SubItems lookup at index -1 is
            ' never evaluated. Listed Kubun codes are left to the zero-unit rules below; any other
            ' code, or an empty Kubun, enters the inner block. For example, Kubun 01 makes the
            ' whole condition False, while an empty Kubun makes it True.
            If String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) _
                OrElse Not (CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "01" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "10" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "11" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "14" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "15" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "16" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "17" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "18" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "20" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "25" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "30" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "31" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "46" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "49" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "50" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "51" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "52" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "53" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "54" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "55" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "56" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "57" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "58" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "59" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "60" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "61" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "62" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "63" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "64" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "65" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "66" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "67" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "68" _
                OrElse CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String) = "69") Then
                'サービス管理費(Ⅰ)は単位数チェックしない
                If selectedKind.GetServiceKindCode().Equals("35") _
                        AndAlso Not String.IsNullOrEmpty(CType(icmb_GaibuCode.SelectedItem, String)) _
                        AndAlso CType(icmb_GaibuCode.SubItems(icmb_GaibuCode.SelectedIndex), ServiceKind).GetServiceKindCode().Equals("67") Then
                ElseIf icmb_Kubun.SelectedIndex > -1 _
                    AndAlso (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41") _
                          OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("44")) Then
                    'サービス導入時体制整備加算、職員配置体制加算の場合は単位数チェックしない
                Else
                    ' Reached when Kubun is empty or outside the list and neither exemption
                    ' matched. With no Kubun selected, SelectedIndex is -1, AndAlso skips the
                    ' 41/44 test, and the unit count is required. Kind 35 with external code 67
                    ' lands in the empty first branch and is not checked.
                    CheckRequire(inm_Tani)
                End If
            End If
        End If

        ' Both ends of the period are required before any comparison below reads their DateValue
        ' or JapaneseDate.
        CheckRequire(idt_KikanStart)
        CheckRequire(idt_KikanEnd)
        ' Kind 2B uses its own lower-bound rule for the start month. Every other kind is bounded
        ' by the fixed start passed as 20060401.
        If selectedKind.GetServiceKindCode().Equals("2B") Then
            ChackDayOfMinYearsFormer3004(idt_KikanStart)
        Else
            CheckStartRange(idt_KikanStart, "20060401")
        End If
        ' This end check takes a six-digit year-month string, unlike the eight-digit dates used by
        ' the other range checks, and it applies to every kind.
        CheckEndRange201504(idt_KikanEnd, "201504")

        ' For Kubun 41, the period may not end after 2021-09-30. The message code depends on the
        ' kind: 46 gives WK0068, 34 or 35 gives WK0079, and any other kind falls through to
        ' WK0074, so an end past the cap throws in every case. For example, an end of 2021-10 with
        ' kind 34 throws WK0079.
        If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
            If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41")) Then
                If (idt_KikanEnd.DateValue.CompareTo(Util.DateUtil.ToDate("20210930")) > 0) Then
                    ' The end field is painted before the kind tests, so it is already highlighted
                    ' whichever of the throws below fires.
                    idt_KikanEnd.ComboColor = Color.Pink
                    If (selectedKind.GetServiceKindCode().Equals("46")) Then
                        Throw New InvalidDataException("WK0068", idt_KikanEnd)
                    End If
                    If (selectedKind.GetServiceKindCode().Equals("34") OrElse selectedKind.GetServiceKindCode().Equals("35")) Then
                        Throw New InvalidDataException("WK0079", idt_KikanEnd)
                    End If
                    Throw New InvalidDataException("WK0074", idt_KikanEnd)

                End If
                ' Reached only when the end is within the cap. It restores the colour in case an
                ' earlier call left the field pink.
                idt_KikanEnd.ComboColor = Color.White
            End If
        End If

        ' Start and end are compared with each other only after each has passed its own bound
        ' check above. The two labels are handed over in the order end, then start.
        CheckRange(idt_KikanStart, idt_KikanEnd, New String() {"終了年月", "開始年月"})


        ' This kind comes from icmb_Code's sub item at SelectedIndex, not from selectedKind. For
        ' kinds 61 and 65 the end is capped at 20180331, so a period ending 2018-04 fails here.
        Dim serviceItem As ServiceKind = CType(icmb_Code.SubItems(icmb_Code.SelectedIndex), ServiceKind)
        If (serviceItem.GetServiceKindCode().Equals("61") Or serviceItem.GetServiceKindCode().Equals("65")) Then
            CheckEndRange(idt_KikanEnd, "20180331")
        End If

        ' Kubun 13 to 18 add the ChackDayOfMinYearsFormer24 start check on top of the start checks
        ' already made above.
        If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                '要介護区分(Ⅱ)の場合、開始年月を3年前からのチェックに変更する。

                If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("13") _
                    OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("14") _
                    OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("15") _
                    OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("16") _
                    OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("17") _
                    OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("18")) Then
                    ChackDayOfMinYearsFormer24(idt_KikanStart)
                End If
        End If

        ' The facility type is required only while its combo is enabled.
        If icmb_ShisetuRukei.Enabled Then
                CheckRequire(icmb_ShisetuRukei)
        End If

        Dim serviceCode As String
        Dim taniKi As String
        Dim jyoken As String
        ' Each existing row is compared with the entered period only when its column 0 code equals
        ' the selected kind code, a hyphen and ied_Code.Text. Rows of other services are read but
        ' not checked, and an empty grid makes the loop run zero times.
        For i As Integer = 0 To dataModel.RowCount - 1
            ' Cell values are turned into strings with ToString, so the code and date comparisons
            ' in this loop are ordinal, case-sensitive string comparisons.
            serviceCode = dataModel.Rows(i).Cells(0).Value.ToString
            serviceCode.Substring(0, 2).ToString()
            Dim keyStart As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(1).Value.ToString, True)
            Dim keyEnd As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(4).Value.ToString, False)
            taniKi = dataModel.Rows(i).Cells(5).Value.ToString
            Select Case taniKi
                Case "2", "3", "4", "5", "6"

            End Select
            jyoken = dataModel.Rows(i).Cells(6).Value.ToString
            Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True)
            Util.DateUtil.ToDominicalDate(idt_KikanEnd.JapaneseDate, False)

            ' 複写時にはそのサービスコードだと追加はできない
            If isNew AndAlso serviceCode.Equals(selectedKind.GetServiceKindCode() + "-" + ied_Code.Text) Then
                ' A new record may not reuse a code whose existing period conflicts with the
                ' entered one. isNew is tested first, so when both isNew and isCopy are set the
                ' copy branch is not reached, though it would make the same call.
                CheckCopyServiceDate(idt_KikanStart, idt_KikanEnd, keyStart, keyEnd)

            ElseIf isCopy AndAlso serviceCode.Equals(selectedKind.GetServiceKindCode() + "-" + ied_Code.Text) Then
                ' A copied record is treated like a new one: every matching row is checked,
                ' including the row it was copied from.
                CheckCopyServiceDate(idt_KikanStart, idt_KikanEnd, keyStart, keyEnd)
            ElseIf editting AndAlso serviceCode.Equals(selectedKind.GetServiceKindCode() + "-" + ied_Code.Text) Then
                ' While editing, a matching row whose start equals the form's start is skipped;
                ' any other row with the same code goes through CheckOverlapping. For example,
                ' editing a record that starts 2020-04 skips the row starting 2020-04 but still
                ' checks one starting 2019-04.
                If Not keyStart.Equals(Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True)) Then
                    CheckOverlapping(idt_KikanStart, idt_KikanEnd, keyStart, keyEnd)
                End If
            End If
        Next

        ' The Kubun combo is reset here because the welfare-equipment condition checks further
        ' down paint it pink together with icmb_Jyoken.
        SetComboBoxBackColor(Color.White, icmb_Kubun)
        'サービス導入時体制整備加算、職員配置体制加算
        If (selectedKind.GetServiceKindCode().Equals("46")) Then

            ' Kind 46 is validated only as far as this block. Kubun 41 and 65 must have a unit
            ' count of 0 (WK0068 and WKN154). The method then registers and returns, skipping the
            ' zero-unit chain, the support checkboxes, the unit-type, rate, warning and server
            ' checks below.
            If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41")) Then
                    ' Convert.ToInt32 turns the numeric control's value into an integer, so any
                    ' non-zero unit count, positive or negative, is rejected.
                    If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0068", inm_Tani)
                    End If
                End If
            End If

            If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("65")) Then   '職員配置体制加算
                    If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WKN154", inm_Tani)
                    End If
                End If
            End If
            ' Called here too, because the Return below bypasses the final call at the end of the
            ' method.
            CheckAndUpdateRepeatService(isNew, isCopy, dataModel)
            inm_Tani.BackColor = Color.White
            ' For kind 46, regist is set before the early Return so that the caller sees a
            ' completed validation.
            regist = True
            Return
        End If

        ' Zero-unit rules by Kubun. Once the outer test holds, each nested ElseIf Not
        ' IsNullOrEmpty is always True and acts as a plain Else. The codes are therefore tested as
        ' a chain: 01, then 10, then 11, then the long list, then separately 30/31, 20, 25, 41,
        ' 44, 46 and 64. Each block follows one pattern, and the first matching code decides the
        ' message.
        If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
            '居宅（予防）サービス計画費(1)の場合、0でなければエラー
            If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("01")) Then
                ' Pattern step one: a non-zero unit count is rejected first. If rdo_Taisyo1 is
                ' unchecked, the four radios are reset to white so that only the unit field stands
                ' out; if it is checked, their colours are left as they were.
                If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                    inm_Tani.BackColor = Color.Pink
                    '単位数のグレーアウトを解除
                    If Not rdo_Taisyo1.Checked Then
                        rdo_Taisyo1.BackColor = Color.White
                        rdo_Taisyogai1.BackColor = Color.White
                        rdo_Taisyo2.BackColor = Color.White
                        rdo_Taisyogai2.BackColor = Color.White
                    End If
                    ' The exception carries inm_Tani as its control here, while the radio steps
                    ' that follow pass the rejected radio instead.
                    Throw New InvalidDataException("WKN020", inm_Tani)
                ElseIf rdo_Taisyo1.Checked Then
                    ' Pattern step two: even with a unit count of 0, a checked rdo_Taisyo1 is an
                    ' error, and both radios of the first pair are painted.
                    rdo_Taisyo1.BackColor = Color.Pink
                    rdo_Taisyogai1.BackColor = Color.Pink
                    ' Always True here, because the non-zero case was handled above, so the unit
                    ' field loses any earlier pink.
                    If Convert.ToInt32(inm_Tani.Value) = 0 Then
                        inm_Tani.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WKN020", rdo_Taisyo1)
                ElseIf rdo_Taisyo2.Checked Then
                    ' Pattern step three: a checked rdo_Taisyo2 is rejected the same way, using
                    ' the second radio pair.
                    rdo_Taisyo2.BackColor = Color.Pink
                    rdo_Taisyogai2.BackColor = Color.Pink
                    If Convert.ToInt32(inm_Tani.Value) = 0 Then
                        inm_Tani.BackColor = Color.White
                    End If
                    Throw New InvalidDataException("WKN020", rdo_Taisyo2)
                End If
                ' Reached only when the unit count is 0 and neither rdo_Taisyo1 nor rdo_Taisyo2 is
                ' checked. The second pair keeps the white set at the start of the method.
                inm_Tani.BackColor = Color.White
                rdo_Taisyo1.BackColor = Color.White
                rdo_Taisyogai1.BackColor = Color.White

            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                '介護予防サービス計画費の場合、0でなければエラー
                If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("10")) Then
                    ' Kubun 10 repeats the Kubun 01 pattern with message WKN144.
                    If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                        inm_Tani.BackColor = Color.Pink
                        '単位数のグレーアウトを解除
                        If Not rdo_Taisyo1.Checked Then
                            rdo_Taisyo1.BackColor = Color.White
                            rdo_Taisyogai1.BackColor = Color.White
                            rdo_Taisyo2.BackColor = Color.White
                            rdo_Taisyogai2.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN144", inm_Tani)
                    ElseIf rdo_Taisyo1.Checked Then
                        rdo_Taisyo1.BackColor = Color.Pink
                        rdo_Taisyogai1.BackColor = Color.Pink
                        If Convert.ToInt32(inm_Tani.Value) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN144", rdo_Taisyo1)
                    ElseIf rdo_Taisyo2.Checked Then
                        rdo_Taisyo2.BackColor = Color.Pink
                        rdo_Taisyogai2.BackColor = Color.Pink
                        If Convert.ToInt32(inm_Tani.Value) = 0 Then
                            inm_Tani.BackColor = Color.White
                        End If
                        Throw New InvalidDataException("WKN144", rdo_Taisyo2)
                    End If
                    inm_Tani.BackColor = Color.White
                    rdo_Taisyo1.BackColor = Color.White
                    rdo_Taisyogai1.BackColor = Color.White
                ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                    '介護予防支援計画費の場合、0でなければエラー
                    If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("11")) Then
                        ' Kubun 11 repeats the pattern with WKN145. Because this sits inside the
                        ' Kubun 10 ElseIf, the 30/31 chain below also runs for Kubun 11, but none
                        ' of its codes match.
                        If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                            inm_Tani.BackColor = Color.Pink
                            '単位数のグレーアウトを解除
                            If Not rdo_Taisyo1.Checked Then
                                rdo_Taisyo1.BackColor = Color.White
                                rdo_Taisyogai1.BackColor = Color.White
                                rdo_Taisyo2.BackColor = Color.White
                                rdo_Taisyogai2.BackColor = Color.White
                            End If
                            Throw New InvalidDataException("WKN145", inm_Tani)
                        ElseIf rdo_Taisyo1.Checked Then
                            rdo_Taisyo1.BackColor = Color.Pink
                            rdo_Taisyogai1.BackColor = Color.Pink
                            If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                inm_Tani.BackColor = Color.White
                            End If
                            Throw New InvalidDataException("WKN145", rdo_Taisyo1)
                        ElseIf rdo_Taisyo2.Checked Then
                            rdo_Taisyo2.BackColor = Color.Pink
                            rdo_Taisyogai2.BackColor = Color.Pink
                            If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                inm_Tani.BackColor = Color.White
                            End If
                            Throw New InvalidDataException("WKN145", rdo_Taisyo2)
                        End If
                        inm_Tani.BackColor = Color.White
                        rdo_Taisyo1.BackColor = Color.White
                        rdo_Taisyogai1.BackColor = Color.White

                    Else
                        '初回加算、介護職員処遇改善加算(Ⅰ)～(Ⅰ)以外の場合、0でなければエラー
                        If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                            ' The list leaves out 20, 25, 30, 31, 41, 44, 46 and 64, which the
                            ' chain further down handles. A code such as 65 is checked here with
                            ' WKN154 and then still passes through that chain without matching
                            ' anything.
                            If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("14") _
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
                            OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("69") _
                            ) Then
                                ' The standard three steps again, all reporting WKN154 for
                                ' whichever listed Kubun is selected.
                                If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                                    inm_Tani.BackColor = Color.Pink
                                    '単位数のグレーアウトを解除
                                    If Not rdo_Taisyo1.Checked Then
                                        rdo_Taisyo1.BackColor = Color.White
                                        rdo_Taisyogai1.BackColor = Color.White
                                        rdo_Taisyo2.BackColor = Color.White
                                        rdo_Taisyogai2.BackColor = Color.White
                                    End If
                                    Throw New InvalidDataException("WKN154", inm_Tani)
                                ElseIf rdo_Taisyo1.Checked Then
                                    rdo_Taisyo1.BackColor = Color.Pink
                                    rdo_Taisyogai1.BackColor = Color.Pink
                                    If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                        inm_Tani.BackColor = Color.White
                                    End If
                                    Throw New InvalidDataException("WKN154", rdo_Taisyo1)
                                ElseIf rdo_Taisyo2.Checked Then
                                    rdo_Taisyo2.BackColor = Color.Pink
                                    rdo_Taisyogai2.BackColor = Color.Pink
                                    If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                        inm_Tani.BackColor = Color.White
                                    End If
                                    Throw New InvalidDataException("WKN154", rdo_Taisyo2)
                                End If
                                inm_Tani.BackColor = Color.White
                                rdo_Taisyo1.BackColor = Color.White
                                rdo_Taisyogai1.BackColor = Color.White
                            End If
                        End If
                    End If

                    ' This chain is nested in the same ElseIf as the Kubun 11 and list checks, so
                    ' it runs for any Kubun other than 01 and 10. Codes 30 and 31 share message
                    ' WK0059.
                    If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                        If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("30") OrElse _
                            icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("31")) Then
                            If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                                inm_Tani.BackColor = Color.Pink
                                If Not rdo_Taisyo1.Checked Then
                                    rdo_Taisyo1.BackColor = Color.White
                                    rdo_Taisyogai1.BackColor = Color.White
                                    rdo_Taisyo2.BackColor = Color.White
                                    rdo_Taisyogai2.BackColor = Color.White
                                End If
                                Throw New InvalidDataException("WK0059", inm_Tani)
                            ElseIf rdo_Taisyo1.Checked Then
                                rdo_Taisyo1.BackColor = Color.Pink
                                rdo_Taisyogai1.BackColor = Color.Pink
                                If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                    inm_Tani.BackColor = Color.White
                                End If
                                Throw New InvalidDataException("WK0059", rdo_Taisyo1)
                            ElseIf rdo_Taisyo2.Checked Then
                                rdo_Taisyo2.BackColor = Color.Pink
                                rdo_Taisyogai2.BackColor = Color.Pink
                                If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                    inm_Tani.BackColor = Color.White
                                End If
                                Throw New InvalidDataException("WK0059", rdo_Taisyo2)
                            End If
                            inm_Tani.BackColor = Color.White
                            rdo_Taisyo1.BackColor = Color.White
                            rdo_Taisyogai1.BackColor = Color.White

                        ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                            '栄養士配置加算
                            If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("20")) Then
                                ' Kubun 20 uses WK0041 for its first two steps.
                                If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                                    inm_Tani.BackColor = Color.Pink
                                    '単位数のグレーアウトを解除
                                    If Not rdo_Taisyo1.Checked Then
                                        rdo_Taisyo1.BackColor = Color.White
                                        rdo_Taisyogai1.BackColor = Color.White
                                        rdo_Taisyo2.BackColor = Color.White
                                        rdo_Taisyogai2.BackColor = Color.White
                                    End If
                                    Throw New InvalidDataException("WK0041", inm_Tani)
                                ElseIf rdo_Taisyo1.Checked Then
                                    rdo_Taisyo1.BackColor = Color.Pink
                                    rdo_Taisyogai1.BackColor = Color.Pink
                                    If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                        inm_Tani.BackColor = Color.White
                                    End If
                                    Throw New InvalidDataException("WK0041", rdo_Taisyo1)
                                ElseIf rdo_Taisyogai2.Checked AndAlso Not selectedKind.GetServiceKindCode().Equals("34") Then
                                    ' For Kubun 20, the third step tests rdo_Taisyogai2 rather
                                    ' than rdo_Taisyo2 and is skipped for kind 34. For example,
                                    ' kind 34 with unit count 0 and rdo_Taisyogai2 checked passes.
                                    rdo_Taisyo2.BackColor = Color.Pink
                                    rdo_Taisyogai2.BackColor = Color.Pink
                                    If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                        inm_Tani.BackColor = Color.White
                                    End If
                                    Throw New InvalidDataException("WK0041", rdo_Taisyogai2)
                                End If
                                inm_Tani.BackColor = Color.White
                                rdo_Taisyo1.BackColor = Color.White
                                rdo_Taisyogai1.BackColor = Color.White
                            ElseIf Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                                '退院退所連携加算
                                If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("25")) Then
                                    ' Kubun 25 follows the standard pattern, including the
                                    ' rdo_Taisyo2 step, with WK0040.
                                    If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                                        inm_Tani.BackColor = Color.Pink
                                        '単位数のグレーアウトを解除
                                        If Not rdo_Taisyo1.Checked Then
                                            rdo_Taisyo1.BackColor = Color.White
                                            rdo_Taisyogai1.BackColor = Color.White
                                            rdo_Taisyo2.BackColor = Color.White
                                            rdo_Taisyogai2.BackColor = Color.White
                                        End If
                                        Throw New InvalidDataException("WK0040", inm_Tani)
                                    ElseIf rdo_Taisyo1.Checked Then
                                        rdo_Taisyo1.BackColor = Color.Pink
                                        rdo_Taisyogai1.BackColor = Color.Pink
                                        If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                            inm_Tani.BackColor = Color.White
                                        End If
                                        Throw New InvalidDataException("WK0040", rdo_Taisyo1)
                                    ElseIf rdo_Taisyo2.Checked Then
                                        rdo_Taisyo2.BackColor = Color.Pink
                                        rdo_Taisyogai2.BackColor = Color.Pink
                                        If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                            inm_Tani.BackColor = Color.White
                                        End If
                                        Throw New InvalidDataException("WK0040", rdo_Taisyo2)
                                    End If
                                    inm_Tani.BackColor = Color.White
                                    rdo_Taisyo1.BackColor = Color.White
                                    rdo_Taisyogai1.BackColor = Color.White
                                Else


                                    If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                                        'サービス導入時体制整備加算
                                        If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41")) Then
                                            ' Kubun 41's end date was already capped at 2021-09-30
                                            ' above. Here its message again depends on the kind:
                                            ' WK0079 for 34 or 35, WK0074 otherwise.
                                            If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                                                inm_Tani.BackColor = Color.Pink
                                                '単位数のグレーアウトを解除
                                                If Not rdo_Taisyo1.Checked Then
                                                    rdo_Taisyo1.BackColor = Color.White
                                                    rdo_Taisyogai1.BackColor = Color.White
                                                    rdo_Taisyo2.BackColor = Color.White
                                                    rdo_Taisyogai2.BackColor = Color.White
                                                End If
                                                If selectedKind.GetServiceKindCode().Equals("34") _
                                                    OrElse selectedKind.GetServiceKindCode().Equals("35") Then
                                                    Throw New InvalidDataException("WK0079", inm_Tani)
                                                Else
                                                    Throw New InvalidDataException("WK0074", inm_Tani)
                                                End If
                                            ElseIf rdo_Taisyo1.Checked Then
                                                rdo_Taisyo1.BackColor = Color.Pink
                                                rdo_Taisyogai1.BackColor = Color.Pink
                                                If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                                    inm_Tani.BackColor = Color.White
                                                End If
                                                If selectedKind.GetServiceKindCode().Equals("34") _
                                                    OrElse selectedKind.GetServiceKindCode().Equals("35") Then
                                                    Throw New InvalidDataException("WK0079", rdo_Taisyo1)
                                                Else
                                                    Throw New InvalidDataException("WK0074", rdo_Taisyo1)
                                                End If
                                            ElseIf rdo_Taisyogai2.Checked Then
                                                ' For Kubun 41, rdo_Taisyogai2 is rejected only for
                                                ' kinds other than 34 and 35; those two kinds pass
                                                ' with it checked.
                                                If Not selectedKind.GetServiceKindCode().Equals("34") _
                                                    AndAlso Not selectedKind.GetServiceKindCode().Equals("35") Then
                                                    rdo_Taisyo2.BackColor = Color.Pink
                                                    rdo_Taisyogai2.BackColor = Color.Pink
                                                    If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                                        inm_Tani.BackColor = Color.White
                                                    End If
                                                    Throw New InvalidDataException("WK0074", rdo_Taisyogai2)
                                                End If
                                            End If
                                            inm_Tani.BackColor = Color.White
                                            rdo_Taisyo1.BackColor = Color.White
                                            rdo_Taisyogai1.BackColor = Color.White
                                        Else

                                            If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                                                '外泊時費用
                                                If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("44")) Then
                                                    ' Kubun 44 uses WK0072. Its third step tests
                                                    ' rdo_Taisyogai2 and is skipped for kind 34.
                                                    If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                                                        inm_Tani.BackColor = Color.Pink
                                                        '単位数のグレーアウトを解除
                                                        If Not rdo_Taisyo1.Checked Then
                                                            rdo_Taisyo1.BackColor = Color.White
                                                            rdo_Taisyogai1.BackColor = Color.White
                                                            rdo_Taisyo2.BackColor = Color.White
                                                            rdo_Taisyogai2.BackColor = Color.White
                                                        End If
                                                        Throw New InvalidDataException("WK0072", inm_Tani)
                                                    ElseIf rdo_Taisyo1.Checked Then
                                                        rdo_Taisyo1.BackColor = Color.Pink
                                                        rdo_Taisyogai1.BackColor = Color.Pink
                                                        If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                                            inm_Tani.BackColor = Color.White
                                                        End If
                                                        Throw New InvalidDataException("WK0072", rdo_Taisyo1)
                                                    ElseIf rdo_Taisyogai2.Checked Then
                                                        If Not selectedKind.GetServiceKindCode().Equals("34") Then
                                                            rdo_Taisyo2.BackColor = Color.Pink
                                                            rdo_Taisyogai2.BackColor = Color.Pink
                                                            If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                                                inm_Tani.BackColor = Color.White
                                                            End If
                                                            Throw New InvalidDataException("WK0072", rdo_Taisyogai2)
                                                        End If
                                                    End If
                                                    inm_Tani.BackColor = Color.White
                                                    rdo_Taisyo1.BackColor = Color.White
                                                    rdo_Taisyogai1.BackColor = Color.White
                                                Else

                                                    If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                                                        '夜勤職員配置加算
                                                        If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("46")) Then
                                                            ' This is the Kubun code 46, separate from the kind
                                                            ' 46 that returned earlier. It uses WK0086 with the
                                                            ' standard rdo_Taisyo2 step.
                                                            If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                                                                inm_Tani.BackColor = Color.Pink
                                                                '単位数のグレーアウトを解除
                                                                If Not rdo_Taisyo1.Checked Then
                                                                    rdo_Taisyo1.BackColor = Color.White
                                                                    rdo_Taisyogai1.BackColor = Color.White
                                                                    rdo_Taisyo2.BackColor = Color.White
                                                                    rdo_Taisyogai2.BackColor = Color.White
                                                                End If
                                                                Throw New InvalidDataException("WK0086", inm_Tani)
                                                            ElseIf rdo_Taisyo1.Checked Then
                                                                rdo_Taisyo1.BackColor = Color.Pink
                                                                rdo_Taisyogai1.BackColor = Color.Pink
                                                                If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                                                    inm_Tani.BackColor = Color.White
                                                                End If
                                                                Throw New InvalidDataException("WK0086", rdo_Taisyo1)
                                                            ElseIf rdo_Taisyo2.Checked Then
                                                                rdo_Taisyo2.BackColor = Color.Pink
                                                                rdo_Taisyogai2.BackColor = Color.Pink
                                                                If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                                                    inm_Tani.BackColor = Color.White
                                                                End If
                                                                Throw New InvalidDataException("WK0086", rdo_Taisyo2)
                                                            End If
                                                            inm_Tani.BackColor = Color.White
                                                            rdo_Taisyo1.BackColor = Color.White
                                                            rdo_Taisyogai1.BackColor = Color.White
                                                        Else

                                                            If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
                                                                '夜勤職員配置加算(Ⅱ)
                                                                If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("64")) Then
                                                                    ' Kubun 64 is absent from the long list above, so it
                                                                    ' is handled only here, with WK0106. Its third step
                                                                    ' rejects rdo_Taisyogai2 for every kind.
                                                                    If Convert.ToInt32(inm_Tani.Value) <> 0 Then
                                                                        inm_Tani.BackColor = Color.Pink
                                                                        '単位数のグレーアウトを解除
                                                                        If Not rdo_Taisyo1.Checked Then
                                                                            rdo_Taisyo1.BackColor = Color.White
                                                                            rdo_Taisyogai1.BackColor = Color.White
                                                                            rdo_Taisyo2.BackColor = Color.White
                                                                            rdo_Taisyogai2.BackColor = Color.White
                                                                        End If
                                                                        Throw New InvalidDataException("WK0106", inm_Tani)
                                                                    ElseIf rdo_Taisyo1.Checked Then
                                                                        rdo_Taisyo1.BackColor = Color.Pink
                                                                        rdo_Taisyogai1.BackColor = Color.Pink
                                                                        If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                                                            inm_Tani.BackColor = Color.White
                                                                        End If
                                                                        Throw New InvalidDataException("WK0106", rdo_Taisyo1)
                                                                    ElseIf rdo_Taisyogai2.Checked Then
                                                                        rdo_Taisyo2.BackColor = Color.Pink
                                                                        rdo_Taisyogai2.BackColor = Color.Pink
                                                                        If Convert.ToInt32(inm_Tani.Value) = 0 Then
                                                                            inm_Tani.BackColor = Color.White
                                                                        End If
                                                                        Throw New InvalidDataException("WK0106", rdo_Taisyogai2)
                                                                    End If
                                                                    inm_Tani.BackColor = Color.White
                                                                    rdo_Taisyo1.BackColor = Color.White
                                                                    rdo_Taisyogai1.BackColor = Color.White

                                                                End If 'end 夜勤職員配置加算(Ⅱ)
                                                            End If
                                                        End If '/*end 夜勤職員配置加算 */
                                                    End If
                                                End If '/* end 外泊時費用*/
                                            End If
                                        End If '/* end サービス導入時体制整備加算*/
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If


        ' At least one of the two support checkboxes must be ticked. WKN103 is thrown without a
        ' control attached.
        If UIDataValidator.isChecked(New CheckBox() {chk_Shien1, chk_Shien2}) = False Then
            Throw New InvalidDataException("WKN103")
        End If

        ' The unit-type combo must have a selection, because its sub item is read right below and
        ' again in the rdo_Taisyo1 rule further down.
        CheckRequire(icmb_Tani)
        If CType(icmb_Tani.SubItems(icmb_Tani.SelectedIndex), String).Equals("02") Then

            ' With unit type 02, the count must stay below 31: 30 passes, while 31 throws WKN115.
            If Convert.ToInt32(inm_Kaisu.Value) >= 31 Then
                inm_Kaisu.BackColor = Color.Pink
                Throw New InvalidDataException("WKN115", inm_Kaisu)
            End If
        End If

        ' Condition rules for welfare-equipment lending kinds. A Jyoken index below 1 means
        ' nothing or the first entry is selected.
        If selectedKind.IsLendWelfareEquipment() Then

            If (icmb_Jyoken.SelectedIndex < 1) Then

                ' CheckFirstSpeceRequire runs only when a Kubun is selected and it is not 64. With
                ' no Kubun selected, nothing is checked in this branch.
                If (icmb_Kubun.SelectedIndex >= 0 AndAlso Not CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String).Equals("64")) Then
                    CheckFirstSpeceRequire(icmb_Jyoken)
                End If
            Else
                ' Kubun 01, 10 and 11 each require Jyoken 03, reporting WKN091, WKN146 and WKN147
                ' respectively and painting both combos pink.
                If (icmb_Kubun.SelectedIndex >= 0 AndAlso CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String).Equals("01")) Then
                    If (CType(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex), String) <> "03") Then
                        icmb_Jyoken.BackColor = Color.Pink
                        SetComboBoxBackColor(Color.Pink, icmb_Kubun)
                        Throw New InvalidDataException("WKN091")
                    End If
                ElseIf (icmb_Kubun.SelectedIndex >= 0 AndAlso CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String).Equals("10")) Then
                    If (CType(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex), String) <> "03") Then
                        icmb_Jyoken.BackColor = Color.Pink
                        SetComboBoxBackColor(Color.Pink, icmb_Kubun)
                        Throw New InvalidDataException("WKN146")
                    End If
                ElseIf (icmb_Kubun.SelectedIndex >= 0 AndAlso CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String).Equals("11")) Then
                    If (CType(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex), String) <> "03") Then
                        icmb_Jyoken.BackColor = Color.Pink
                        SetComboBoxBackColor(Color.Pink, icmb_Kubun)
                        Throw New InvalidDataException("WKN147")
                    End If
                End If
                ' The reverse rule: Jyoken 03 needs some Kubun. With Kubun index -1, every test
                ' above is skipped by its SelectedIndex guard, so that case is caught here with
                ' WKN092.
                If (CType(icmb_Jyoken.SubItems(icmb_Jyoken.SelectedIndex), String).Equals("03") AndAlso icmb_Kubun.SelectedIndex < 0) Then
                    icmb_Jyoken.BackColor = Color.Pink
                    SetComboBoxBackColor(Color.Pink, icmb_Kubun)
                    Throw New InvalidDataException("WKN092")
                End If

            End If
        End If

        ' For Kubun 01, 10 and 11, the rate goes through CheckRange with bounds 1 and 100 and
        ' message WKN106, except for kind 67.
        If Not String.IsNullOrEmpty(CType(icmb_Kubun.SelectedItem, String)) Then
            If (icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("01") _
                OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("10") _
                OrElse icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("11") _
                ) Then
                If Not selectedKind.GetServiceKindCode().Equals("67") Then
                    CheckRange(inm_Rate, 1, 100, "WKN106")
                End If
            End If
        End If
        ' rdo_Taisyo1 is allowed only with unit type 02. Any other unit type with it checked
        ' throws WK0049, even after the zero-unit rules passed.
        If Not CType(icmb_Tani.SubItems(icmb_Tani.SelectedIndex), String).Equals("02") _
            AndAlso rdo_Taisyo1.Checked Then
            Throw New InvalidDataException("WK0049", rdo_Taisyo1)
        End If

        ' When the abbreviation contains 加算 or 減算 and rdo_Taisyo1 is checked,
        ' ServiceDaysWarningForm opens as a modal dialog owned by this control.
        If ied_ServiceRyakusyo.Text.Contains("加算") OrElse ied_ServiceRyakusyo.Text.Contains("減算") Then
            If rdo_Taisyo1.Checked Then
                Dim rslt As DialogResult = ServiceDaysWarningForm.ShowDialog(Me)
                If rslt = DialogResult.Cancel Then
                    ' Cancel ends validation without an exception, leaving regist False, so the
                    ' server check and the repeat-service update below do not run. Any other
                    ' dialog result continues.
                    Exit Sub
                End If
            End If
        End If


        ' Server-side check on the entity built by getSampleServiceEntity. display starts empty
        ' and is passed as the message argument for WKN178, WKN110 and WKN179.
        Dim masterController As New Controller.Master.ServiceMasterController()
        Dim display As String = String.Empty
        Dim result As String = masterController.sampleServiceCheck(getSampleServiceEntity(), display)

        ' Each recognised result code paints the date field it concerns: WKN177 both ends, WKN178
        ' the start, WKN110 and WKN179 the end. Any other result falls through, and validation
        ' continues.
        If result = "WKN177" Then
            idt_KikanStart.ComboColor = Color.Pink
            idt_KikanEnd.ComboColor = Color.Pink
            Throw New InvalidDataException("WKN177")
        ElseIf result = "WKN178" Then
            idt_KikanStart.ComboColor = Color.Pink
            Throw New InvalidDataException("WKN178", New String() {display})
        ElseIf result = "WKN110" Then
            idt_KikanEnd.ComboColor = Color.Pink
            Throw New InvalidDataException("WKN110", New String() {display})
        ElseIf result = "WKN179" Then
            idt_KikanEnd.ComboColor = Color.Pink
            Throw New InvalidDataException("WKN179", New String() {display})
        End If

        ' Called only after every check above has passed, with the same flags and grid that the
        ' overlap loop used.
        CheckAndUpdateRepeatService(isNew, isCopy, dataModel)

        ' Marks successful validation for the caller; every throw and the dialog cancel leave
        ' regist False.
        regist = True


    End Sub


End Class
End Namespace
