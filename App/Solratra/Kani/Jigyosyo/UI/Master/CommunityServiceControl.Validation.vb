' Validates the service master edit form before registration and stops at the first rule that
' fails by throwing InvalidDataException with a message code and, usually, the offending control.
' It checks the service code, the period dates and the unit and rate fields. The rules for these
' fields change with the service kind from GetSelectedServiceKind and the category code in column
' 1 of the selected icmb_Kubun item. It also compares the entered period with the rows already
' listed in the sheet, and uses ServiceMasterController for master lookups and a final circular
' check. The interface method only forwards to CheckData, and the regist field records whether
' registration may go ahead.
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports FarPoint.Win.Spread.Model
Imports Solratra.Kani.Jigyosyo.Util

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <param name="isNew">新規モードかどうか</param>
    ''' <param name="dataModel">一覧情報</param>
    ''' <remarks>基本、サービス種類単位に実施する</remarks>
    Friend Overridable Sub CheckData(ByVal isNew As Boolean, _
                                        ByVal editting As Boolean, _
                                        ByVal dataModel As ISheetDataModel)

        ' Resets every control's colour first, so pink highlights left by an earlier failed check
        ' do not stay next to the new error.
        SetAllControlBackColor(Color.White)

        ' サービスコード
     
        UIDataValidator.CheckRequire(icmb_Code)

        ' ied_Code is checked twice: first for presence, then with CheckDigitNumber and a length
        ' of 4.
        UIDataValidator.CheckRequire(ied_Code)
        UIDataValidator.CheckDigitNumber(Me.ied_Code, 4)


        ' サービス種類
        Dim sType As ServiceKind = GetSelectedServiceKind()

        ' コントローラー
        Dim controller As New ServiceMasterController

        ' 介護保険法施行後
        If controller.IsImported(False) Then

            ' コードの存在チェック
            If controller.IsExistsServiceMaster(sType.GetServiceKindCode, ied_Code.Text) = False Then
                ' The code is highlighted by hand before the throw, and the control travels with
                ' the exception so the caller can tell which field failed.
                ied_Code.BackColor = Color.Pink
                Throw New InvalidDataException("N108", Me.ied_Code)
            End If

        End If

        ' This requirement holds for every service kind, because it runs before the equipment
        ' branch below.
        UIDataValidator.CheckRequire(ied_ServiceRyakusyo)

        ' サービスが貸与・福祉用具の場合は単位チェック不要
        If sType.IsLendWelfareEquipment Then
            ' Jumps past the unit requirement, so for these kinds inm_Tani may be left empty; the
            ' date checks at ServiceEnd still run.
            GoTo ServiceEnd
        End If

        ' 区分
        ' 市内、老施、老専、各種計画の場合必須ではない
        If icmb_Kubun.SelectedItem Is Nothing OrElse _
            (CStr(icmb_Kubun.SelectedItem.SubItems(1).Value) <> "01" AndAlso _
             CStr(icmb_Kubun.SelectedItem.SubItems(1).Value) <> "10" AndAlso _
             CStr(icmb_Kubun.SelectedItem.SubItems(1).Value) <> "11" AndAlso _
             CStr(icmb_Kubun.SelectedItem.SubItems(1).Value) <> "14" AndAlso _
             CStr(icmb_Kubun.SelectedItem.SubItems(1).Value) <> "15" AndAlso _
             CStr(icmb_Kubun.SelectedItem.SubItems(1).Value) <> "16" AndAlso _
             CStr(icmb_Kubun.SelectedItem.SubItems(1).Value) <> "17") Then
            ' With no category selected the unit is required. It is also required for any category
            ' code other than 01, 10, 11 and 14 to 17, so a category of 13 still needs a unit.
            UIDataValidator.CheckRequire(inm_Tani)
        End If

' Every path reaches this label, with or without the unit check.
ServiceEnd:

        ' 適用期間開始日
        UIDataValidator.CheckRequire(idt_KikanStart)

        '適用期間終了日
        UIDataValidator.CheckRequire(idt_KikanEnd)

        ' The start-date rule depends on the service kind code. Kinds 76, 77 and 28 use one
        ' validator, and kinds 68, 69 and 79 use another. Every other kind is checked against the
        ' boundary 20060401.
        If sType.GetServiceKindCode.Equals("76") OrElse _
            sType.GetServiceKindCode.Equals("77") OrElse _
            sType.GetServiceKindCode.Equals("28") Then
            UIDataValidator.ChackDayOfMinYearsFormer24(idt_KikanStart)

        ElseIf sType.GetServiceKindCode.Equals("68") OrElse _
            sType.GetServiceKindCode.Equals("69") OrElse _
            sType.GetServiceKindCode.Equals("79") Then
            UIDataValidator.ChackSODayOfMinYearsFormer(idt_KikanStart)

        Else
            UIDataValidator.CheckStartRange(Me.idt_KikanStart, "20060401")

        End If

        ' The end date is always checked against the same boundary, whatever the kind. After that
        ' the start and end dates are checked as a pair.
        UIDataValidator.CheckStartRange(Me.idt_KikanEnd, "20060401")

        UIDataValidator.CheckRange(Me.idt_KikanStart, Me.idt_KikanEnd)

        ' 「昭和２４年１月１日」より前である事。
        If Me.icmb_Kubun.SelectedItem IsNot Nothing Then
            ' Categories 13 to 17 get the same extra start-date check as kinds 76, 77 and 28, even
            ' when their kind took another branch above.
            If Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("13") OrElse _
                Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") OrElse _
                Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") OrElse _
                Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") OrElse _
                Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17") Then
                UIDataValidator.ChackDayOfMinYearsFormer24(idt_KikanStart)
            End If
        End If

        ' The names cross over: gStart and dEnd hold the sheet row's dates, and dStart and gEnd
        ' hold the dates typed on screen.
        Dim sCode As String
        Dim dStart As String
        Dim dEnd As String
        Dim gStart As String
        Dim gEnd As String
        Dim gRyakusho As String

        ' Each sheet row is compared with the entry on screen, for the overlap check and for the
        ' plan-category check. Any row may make the method throw partway through the loop.
        For i As Integer = 0 To dataModel.RowCount - 1

            gRyakusho = dataModel.GetValue(i, 0).ToString
            ' Column 0 holds kind code, hyphen and service code, for example "76-1234". Its first
            ' two characters, "76", give the row's kind, so this line needs at least two
            ' characters in that column.
            sCode = gRyakusho.Substring(0, 2).ToString

            ' 開始日を西暦に変換
            gStart = DateUtil.ToDominicalDate(dataModel.GetValue(i, 1).ToString, True)

            ' 終了日を西暦に変換
            dEnd = DateUtil.ToDominicalDate(dataModel.GetValue(i, 4).ToString, False)

            ' 各種計画
            Dim kbn14 As String = ""
            ' Maps the row's column 5 value to a category code, for example "3" to "15". Any other
            ' value leaves kbn14 empty.
            Select Case dataModel.GetValue(i, 5).ToString
                Case "2" : kbn14 = "14"
                Case "3" : kbn14 = "15"
                Case "4" : kbn14 = "16"
                Case "5" : kbn14 = "17"
            End Select

            ' 画面上の適用開始日を西暦変換
            dStart = DateUtil.ToDominicalDate(Me.idt_KikanStart.Text, True)

            ' 画面上の適用終了日を西暦変換
            gEnd = DateUtil.ToDominicalDate(Me.idt_KikanEnd.Text, False)

            ' The row belongs to the service being entered only when column 0 equals the kind
            ' code, a hyphen and the code on screen. In new mode the screen period is checked
            ' against that row's period.
            If isNew AndAlso gRyakusho.Equals( _
   sType.GetServiceKindCode + "-" + Me.ied_Code.Text) Then

                ' 期間重複チェック
                UIDataValidator.CheckOverlapping(Me.idt_KikanStart, Me.idt_KikanEnd, gStart, dEnd)

            ElseIf editting AndAlso gRyakusho.Equals( _
   sType.GetServiceKindCode + "-" + Me.ied_Code.Text) Then

                ' 修正処理の場合、修正した本人で重複が発生しない為、除外する
                If Not gStart.Equals(DateUtil.ToDominicalDate(Me.idt_KikanStart.Text, True)) Then

                    ' 期間重複チェック
                    UIDataValidator.CheckOverlapping(Me.idt_KikanStart, Me.idt_KikanEnd, gStart, dEnd)

                End If

            End If

            ' 各種計画のチェック
            If Me.icmb_Kubun.SelectedItem IsNot Nothing Then
                ' For categories 14 to 17, rows of the same service kind are compared with the
                ' screen entry through CheckSyoguKsnKbnDpl, using the row's mapped category kbn14.
                If Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") OrElse _
                    Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") OrElse _
                    Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") OrElse _
                    Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17") Then
                    If isNew AndAlso sCode.Equals(sType.GetServiceKindCode) Then
                        CheckSyoguKsnKbnDpl(Me.idt_KikanStart, Me.idt_KikanEnd, gStart, dEnd, Me.icmb_Kubun, kbn14)

                    ElseIf editting Then

                        ' 修正ボタン選択チェック
                        If gRyakusho.Equals(sType.GetServiceKindCode + "-" + Me.ied_Code.Text) Then
                            ' This skips the edited record's own row. It is safe because this
                            ' check is the last step in the loop body.
                            Continue For
                        End If
                        If sCode.Equals(sType.GetServiceKindCode) Then
                            CheckSyoguKsnKbnDpl(Me.idt_KikanStart, Me.idt_KikanEnd, gStart, dEnd, Me.icmb_Kubun, kbn14)

                        End If

                    End If
                End If
            End If

        Next

        ' IsImported is asked again here instead of reusing the earlier answer. The end-date rule
        ' against 20090401 applies only when it returns True.
        If controller.IsImported(False) Then

            ' 適用終了日の4月1日以降チェック
            UIDataValidator.CheckEndRange3(idt_KikanEnd, "20090401")

        End If

        ' Categories 01, 10, 11 and 14 to 17 share one pattern that differs only in the message
        ' code: N020, N144, N145 and N154. The unit must be zero, and neither rdo_Taisyo1 nor
        ' rdo_Taisyo2 may be checked.
        If Me.icmb_Kubun.SelectedItem IsNot Nothing AndAlso Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("01") Then

            ' 区分が「01:市内」の場合の単位に0(空)が含まれた場合
            If CInt(Me.inm_Tani.Value) <> 0 Then

                Me.inm_Tani.BackColor = Color.Pink

                ' When the unit is nonzero and rdo_Taisyo1 is not checked, all four radio buttons
                ' are reset to white so that only the unit shows pink. When rdo_Taisyo1 is
                ' checked, their colours are left as they are.
                If Me.rdo_Taisyo1.Checked = False Then

                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("N020", Me.inm_Tani)

            ElseIf Me.rdo_Taisyo1.Checked Then

                Me.rdo_Taisyo1.BackColor = Color.Pink
                Me.rdo_Taisyogai1.BackColor = Color.Pink

                ' When the unit is zero, only the radio pair is at fault, so the unit is set back
                ' to white before the throw.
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
            Else

                ' All rules passed, so the unit and the first radio pair are cleared of any
                ' highlight.
                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Me.icmb_Kubun.SelectedItem IsNot Nothing AndAlso _
            Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("10") Then
            ' 区分が「10:老施」の場合の単位に0(空)が含まれた場合

            If CInt(Me.inm_Tani.Value) <> 0 Then

                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then

                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("N144", Me.inm_Tani)

            ElseIf Me.rdo_Taisyo1.Checked Then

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
            Else

                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Me.icmb_Kubun.SelectedItem IsNot Nothing AndAlso _
            Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("11") Then
            ' 区分が「11:老専」の場合の単位に0(空)が含まれた場合

            If CInt(Me.inm_Tani.Value) <> 0 Then

                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then

                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("N145", Me.inm_Tani)

            ElseIf Me.rdo_Taisyo1.Checked Then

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
            Else

                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        ElseIf Me.icmb_Kubun.SelectedItem IsNot Nothing AndAlso _
            (Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") OrElse _
             Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") OrElse _
             Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") OrElse _
             Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17")) Then
            ' 区分が「14」～「17」の場合の単位に0(空)が含まれた場合

            If CInt(Me.inm_Tani.Value) <> 0 Then

                Me.inm_Tani.BackColor = Color.Pink

                If Me.rdo_Taisyo1.Checked = False Then

                    Me.rdo_Taisyo1.BackColor = Color.White
                    Me.rdo_Taisyogai1.BackColor = Color.White
                    Me.rdo_Taisyo2.BackColor = Color.White
                    Me.rdo_Taisyogai2.BackColor = Color.White
                End If

                Throw New InvalidDataException("N154", Me.inm_Tani)

            ElseIf Me.rdo_Taisyo1.Checked Then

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
            Else

                Me.inm_Tani.BackColor = Color.White
                Me.rdo_Taisyo1.BackColor = Color.White
                Me.rdo_Taisyogai1.BackColor = Color.White
            End If

        End If

        ' 対象年齢
        Dim checks As CheckBox() = {Me.chk_Higaito, Me.chk_Shien1, Me.chk_Shien2, _
        Me.chk_Kaigo1, Me.chk_Kaigo2, Me.chk_Kaigo3, Me.chk_Kaigo4, Me.chk_Kaigo5}

        ' At least one of the eight checkboxes must be ticked. This exception carries no control.
        If Not UIDataValidator.isChecked(checks) Then
            Throw New InvalidDataException("N007")
        End If


        ' SelectedItem is used on the next line without a null test. That line depends on this
        ' requirement check rejecting an empty selection.
        UIDataValidator.CheckRequire(Me.icmb_Tani)


        ' With unit code "02", a count of 31 or more is rejected: 30 passes and 31 throws N115.
        If CStr(Me.icmb_Tani.SelectedItem.SubItems(1).Value).Equals("02") AndAlso _
                                                          CInt(Me.inm_Kaisu.Value) >= 31 Then
            '単位:月　実施回数
            Me.inm_Kaisu.BackColor = Color.Pink
            Throw New InvalidDataException("N115", Me.inm_Kaisu)
        End If

        If Me.icmb_Kubun.SelectedItem IsNot Nothing Then
            If Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("01") OrElse _
                Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("10") OrElse _
                Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("11") Then
                ' Categories 01, 10 and 11 need a rate from 1 to 100. Categories 14 and 17 need a
                ' rate from 1 to 999. Categories 15 and 16 need both a rate from 1 to 999 and a
                ' second rate from 1 to 100.
                UIDataValidator.CheckRange(Me.inm_Rate, 1, 100, "N106")
            End If
        End If

        If Me.icmb_Kubun.SelectedItem IsNot Nothing Then
            If Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("14") OrElse _
                Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("17") Then

                UIDataValidator.CheckRange(Me.inm_Rate, 1, 999, "N156")
            End If
        End If

        If Me.icmb_Kubun.SelectedItem IsNot Nothing Then
            If Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("15") OrElse _
                Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals("16") Then

                UIDataValidator.CheckRange(Me.inm_Rate, 1, 999, "N156")
                UIDataValidator.CheckRange(Me.inm_Rate2, 1, 100, "N157")
            End If
        End If


        If controller.IsImported(False) Then

            Dim serviceKindCode As String = sType.GetServiceKindCode
            Dim serCode As String = Me.ied_Code.Text

            Dim oldService As CareService

            ' Looks up the same kind and code for the fixed period "200604" and compares the
            ' entered unit with its unitage. For example, 120 against 100 triggers the W056
            ' dialog.
            oldService = controller.GetCareService(serviceKindCode, serCode, "200604", False)

            If CInt(Me.inm_Tani.Value) > oldService.GetUnitage Then
                ' A Yes answer allows registration. Any other answer moves focus to inm_Tani
                ' without setting regist, and the method still goes on to the circular check.
                If MessageBoxViewer.ShowDialog("W056") = System.Windows.Forms.DialogResult.Yes Then

                    Me.regist = True

                Else

                    Me.ActiveControl = Me.inm_Tani

                End If

            Else

                ' In this branch the unit does not exceed the stored unitage, so registration is
                ' allowed without asking.
                Me.regist = True

            End If

        Else

            Me.regist = True

        End If


        ' 循環チェック
        Dim entities As String = String.Empty

        ' The check receives the entity built by getSampleServiceEntity, and entities starts out
        ' empty. Any result not handled below lets the method return normally, with regist as set
        ' above.
        Dim result As String = controller.sampleServiceCheck(getSampleServiceEntity(), entities)

        ' Each failure code pink-marks the date field or fields it concerns and withdraws
        ' registration before throwing. N178, N110 and N179 add entities as a message argument.
        Select Case result
            Case "N177"
                Me.idt_KikanStart.BackColor = Color.Pink
                Me.idt_KikanEnd.BackColor = Color.Pink

                Me.regist = False
                Throw New InvalidDataException("N177")
            Case "N178"
                Me.idt_KikanStart.BackColor = Color.Pink

                Me.regist = False
                Throw New InvalidDataException("N178", New String() {entities})

            Case "N110"
                Me.idt_KikanEnd.BackColor = Color.Pink

                Me.regist = False
                Throw New InvalidDataException("N110", New String() {entities})
            Case "N179"
                Me.idt_KikanEnd.BackColor = Color.Pink
                Me.regist = False
                Throw New InvalidDataException("N179", New String() {entities})
        End Select
    End Sub

    Private Sub IServiceRegister_CheckData(ByVal isNew As Boolean, _
                                ByVal editting As Boolean, _
                            ByVal dataModel As ISheetDataModel) Implements IServiceRegister.CheckData
        ' Forwarding to the Overridable method means a subclass override of CheckData is also
        ' reached when the control is called through IServiceRegister.
        Me.CheckData(isNew, editting, dataModel)
    End Sub
End Class
End Namespace
