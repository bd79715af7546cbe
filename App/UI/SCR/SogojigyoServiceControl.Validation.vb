' Validates the service entry form before a comprehensive-program service is registered, through
' the CheckData member of IServiceRegister. The checks run in a fixed order. Each failing check
' marks its control pink and throws InvalidDataException with a message code, so only the first
' failure is reported and later checks do not run. After the field checks, the entry is compared
' with the rows of the grid passed in, looking for duplicate or overlapping periods. It then
' consults ServiceMasterController for the imported master and the sample-service rules, and calls
' CheckAndUpdateRepeatService. The shared field regist is set to True only when nothing has
' thrown.
Imports Business.Master.TO
Imports Controller.Master
Imports Util.DateUtil

Namespace UI.SCR
Partial Public Class SogojigyoServiceControl
    Inherits UserControl
    Implements IServiceRegister

#Region " 登録処理 "
    ''' <summary>
    ''' 入力チェックを行います
    ''' </summary>
    ''' <param name="isNew">新規フラグ</param>
    ''' <param name="editting">変更フラグ</param>
    ''' <param name="isCopy">複写フラグ</param>
    ''' <param name="dataModel">表示している総合事業の現在一覧</param>
    Friend Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, _
                         ByVal isCopy As Boolean, ByVal dataModel As DataGridView) Implements IServiceRegister.CheckData

        'フォームの全コントロールの背景色を元に戻す
        SetAllControlBackColor(Color.White)

        '種類
        If icmb_Code.Enabled Then
            ' Required checks on code, name and dates run only while their control is enabled, so
            ' a field locked during editing is never reported as empty.
            UIDataValidator.CheckRequire(icmb_Code)
        End If

        'コード
        If ied_Code.Enabled Then
            UIDataValidator.CheckRequire(ied_Code)
        End If
        ' The four-digit check runs even when the code box is disabled, so a locked code must
        ' still hold a valid value.
        UIDataValidator.CheckDigitNumber(ied_Code, 4)


        'サービス名略称
        If ied_ServiceRyakusyo.Enabled Then
            UIDataValidator.CheckRequire(ied_ServiceRyakusyo)
        End If

        ' Declared here but filled only after all item checks have passed. The duplicate loop uses
        ' it to build the code it compares grid rows against.
        Dim selectedServiceKind As ServiceKind
        'ちゃんと選択されている場合（ソート状態で異なる場合があるため
        '               サービス種類
        If icmb_Kubun.SelectedIndex = -1 Then
            ' With no category selected, only presence of units is checked, because the
            ' per-category rules need a category.
            UIDataValidator.CheckRequire(inm_Tani)
        Else
            ' A unit count of zero or a blank one is always accepted. Any other value is refused
            ' for the listed categories, each with its own message.
            If inm_Tani.Value <> 0 AndAlso inm_Tani.Text.Equals(String.Empty) = False Then
                ' The category's sub-item holds a two-digit code string, and that code picks the
                ' message. For example, a category with code "10" and a units value of 5 throws
                ' WKN171.
                Select Case CType(icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex), String)
                    Case "01"
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WKN170", inm_Tani)
                    Case "10"
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WKN171", inm_Tani)
                    Case "11"
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WKN172", inm_Tani)
                    Case "14", "15", "16", "17", "18", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "65", "66", "67", "68", "69"
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WKN173", inm_Tani)
                    Case "30", "31"

                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0060", inm_Tani)
                    Case "25"

                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0078", inm_Tani)
                    Case "41"
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0069", inm_Tani)
                    Case "46"
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0087", inm_Tani)
                    ' A category not listed here accepts any non-zero units and clears an earlier
                    ' highlight.
                    Case Else
                        inm_Tani.BackColor = Color.White
                End Select
            End If
        End If

        ' The range check runs whether or not a category is selected. The allowed range is -9999 to
        ' 99999.
        If inm_Tani.Value > 99999 Or inm_Tani.Value < -9999 Then
            inm_Tani.BackColor = Color.Pink
            Throw New InvalidDataException("WK0007", inm_Tani)
        Else
            inm_Tani.BackColor = Color.White
        End If

        '介護保険期間開始年月
        If idt_KikanStart.Enabled Then
            UIDataValidator.CheckRequire(idt_KikanStart)
        End If
        ' This runs even when the start field is disabled. A start month of 2015-03 compares below
        ' 2015-04-01 and throws WK0001, while 2015-04 passes.
        If idt_KikanStart.DateValue.CompareTo(ToDate("20150401")) < 0 Then
            idt_KikanStart.ComboColor = Color.Pink
            Throw New InvalidDataException("WK0001", idt_KikanStart)
        Else
            idt_KikanStart.ComboColor = Color.White
        End If

        '介護保険期間終了年月
        If idt_KikanEnd.Enabled Then
            UIDataValidator.CheckRequire(idt_KikanEnd)
        End If

        ' The first two characters of the selected code text give the service kind. Kinds A1 and
        ' A5 may not end after 2021-03-31.
        Select Case icmb_Code.Text.Substring(0, 2)
            Case "A1", "A5"
                UIDataValidator.CheckEndRange(idt_KikanEnd, "20210331")
        End Select

        ' Category 41 has its own latest end month and shares message WK0069 with its units and
        ' cost-target checks.
        If icmb_Kubun.SelectedIndex > -1 AndAlso icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals("41") Then
            ' An end month of 2021-10 for category 41 compares above 2021-09-30 and throws, while
            ' 2021-09 passes.
            If Me.idt_KikanEnd.DateValue.CompareTo(ToDate("20210930")) > 0 Then
                idt_KikanEnd.ComboColor = Color.Pink
                Throw New InvalidDataException("WK0069", idt_KikanEnd)
            Else
                idt_KikanEnd.ComboColor = Color.White
            End If
        End If

        '期間整合性チェック
        UIDataValidator.CheckRange(idt_KikanStart, idt_KikanEnd, _
            "終了年月", "開始年月")

        '項目の入力チェックが終わった後なので
        selectedServiceKind = GetSelectedServiceKind()

        '重複サービスのチェック　追加
        '------------------------------------------------------------↓
        Dim dittoCount As Integer = 0
        ' The grid columns are read by position. Cell 0 holds the service code, cells 1 and 4 the
        ' start and end dates, and cell 7 the insurance number. Changing the grid's column order
        ' breaks this loop.
        For rowIndex As Integer = 0 To dataModel.RowCount - 1
            'チェックロジックをメソッド化
            Dim serviceCode As String = dataModel.Rows(rowIndex).Cells(0).Value.ToString()
            Dim rowStartDate As String = ToDominicalDate(dataModel.Rows(rowIndex).Cells(1).Value.ToString(), True)
            Dim rowEndDate As String = ToDominicalDate(dataModel.Rows(rowIndex).Cells(4).Value.ToString(), False)
            Dim selectInsuranceNo As String = dataModel.Rows(rowIndex).Cells(7).Value.ToString()
            ' Only rows that checkDitto reports as matching the selected kind go on to a date
            ' check. Other rows do not change dittoCount.
            If Me.checkDitto(serviceCode, selectedServiceKind, dataModel, rowIndex) Then
                '(未入力時をはじく)
                If isNew AndAlso (Me.icmb_Code.Enabled OrElse Me.idt_KikanStart.Enabled) Then
                    ' On a new entry with code or start still editable, a matching row is checked
                    ' with the copy-date rule instead of the overlap rule.
                    UIDataValidator.CheckCopyServiceDate(idt_KikanStart, idt_KikanEnd, _
                            rowStartDate, rowEndDate)
                    '新規複写の場合
                ElseIf isCopy AndAlso serviceCode.Equals(selectedServiceKind.GetServiceKindCode() + "-" + Me.ied_Code.Text) AndAlso selectInsuranceNo.Equals(Me.insuranceNo) Then
                    UIDataValidator.CheckCopyServiceDate(idt_KikanStart, idt_KikanEnd, _
                            rowStartDate, rowEndDate)
                Else
                    '複数月単位
                    'すべて同じコードで選択されているものに
                    '１つでも期間がかぶっているものがあれば重複エラー
                    If (dittoCount <> 0) Then
                        ' dittoCount is 0 before the first matched row, so that row is passed
                        ' over. It then becomes 1, and each later matched row reaching here is
                        ' overlap-checked, resets the count and raises it back to 1.
                        dittoCount = 0
                        UIDataValidator.CheckOverlapping(idt_KikanStart, idt_KikanEnd, _
                                             rowStartDate, rowEndDate)
                    End If
                End If
                dittoCount += 1
            End If
        Next
        '------------------------------------------------------------↑

        'チェック対象かチェックを行います。
        Select Case Me.sogojigyoTab
            '総合事業型サービスの場合
            Case EnterpriseServiceType.独自
                '要支援のみ、要支援１と２のどちらかがチェックされている場合
                Select Case Me.icmb_Code.Text.Substring(0, 2)
                    ' For kind AF, if any of the eight eligibility boxes is enabled but none is
                    ' ticked, WK0065 is thrown. The error is tied to the first box.
                    Case "AF"
                        If (Me.chk_Jigyotaisyousya.Enabled OrElse Me.chk_Shien1.Enabled OrElse Me.chk_Shien2.Enabled _
                                    OrElse Me.chk_Kaigo1.Enabled OrElse Me.chk_Kaigo2.Enabled OrElse Me.chk_Kaigo3.Enabled _
                                    OrElse Me.chk_Kaigo4.Enabled OrElse Me.chk_Kaigo5.Enabled) AndAlso _
                                    (Me.chk_Jigyotaisyousya.Checked = False AndAlso Me.chk_Shien1.Checked = False AndAlso _
                                    Me.chk_Shien2.Checked = False AndAlso Me.chk_Kaigo1.Checked = False AndAlso _
                                    Me.chk_Kaigo2.Checked = False AndAlso Me.chk_Kaigo3.Checked = False AndAlso _
                                    Me.chk_Kaigo4.Checked = False AndAlso Me.chk_Kaigo5.Checked = False) Then
                            Throw New InvalidDataException("WK0065", Me.chk_Jigyotaisyousya)
                        End If
                    ' Kinds A2 and A6 only look at the business-target and support-level boxes.
                    ' Other kinds on this tab skip the check.
                    Case "A2", "A6"
                        If (Me.chk_Jigyotaisyousya.Enabled OrElse Me.chk_Shien1.Enabled OrElse Me.chk_Shien2.Enabled) AndAlso _
                           (Me.chk_Jigyotaisyousya.Checked = False AndAlso Me.chk_Shien1.Checked = False AndAlso Me.chk_Shien2.Checked = False) Then
                            Throw New InvalidDataException("WKN174", Me.chk_Jigyotaisyousya)
                        End If
                End Select
            ' On every other tab, the same three-box rule applies whatever the service kind is.
            Case Else
                If Me.chk_Jigyotaisyousya.Enabled _
                    OrElse Me.chk_Shien1.Enabled _
                    OrElse Me.chk_Shien2.Enabled Then
                    If Not (Me.chk_Jigyotaisyousya.Checked Or Me.chk_Shien1.Checked Or Me.chk_Shien2.Checked) Then
                        Throw New InvalidDataException("WKN174", Me.chk_Jigyotaisyousya)
                    End If
                End If
        End Select

        '単位
        If Me.icmb_Tani.Enabled Then
            UIDataValidator.CheckRequire(Me.icmb_Tani)
        End If

        '回数
        If Me.inm_Kaisu.Value > 0 Then
            If Me.icmb_KaisuuLmtTrm.Enabled Then
                UIDataValidator.CheckFirstSpeceRequire(Me.icmb_KaisuuLmtTrm)
            End If
        Else
            Me.icmb_KaisuuLmtTrm.BackColor = Color.White
        End If
        'かかりうる費用の対象となる人・対象にならない人
        If Me.rdo_Taisyo2.Checked AndAlso Not Me.icmb_Kubun.SelectedItem Is Nothing Then
            ' Choosing the cost-target option is refused for the same category codes and messages
            ' as a non-zero units value, except 41.
            Select Case CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String)
                Case "01"
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Throw New InvalidDataException("WKN170", Me.rdo_Taisyo2)
                Case "10"
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Throw New InvalidDataException("WKN171", Me.rdo_Taisyo2)
                Case "11"
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Throw New InvalidDataException("WKN172", Me.rdo_Taisyo2)
                Case "14", "15", "16", "17", "18", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "65", "66", "67", "68", "69"
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Throw New InvalidDataException("WKN173", Me.rdo_Taisyo2)
                Case "30", "31"
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0060", Me.rdo_Taisyo2)
                Case "25"
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0078", Me.rdo_Taisyo2)
                Case "46"
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0087", Me.rdo_Taisyo2)
                Case Else
                    Me.rdo_Taisyogai2.BackColor = Color.White
            End Select
        ElseIf Me.rdo_Taisyogai2.Checked AndAlso Not Me.icmb_Kubun.SelectedItem Is Nothing Then
            ' Category 41 is the only one that refuses the not-target option. It uses WK0069, the
            ' same message as its units and end-month checks.
            Select Case CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String)
                Case "41"
                    Me.rdo_Taisyo2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0069", Me.rdo_Taisyogai2)
                Case Else
                    Me.rdo_Taisyo2.BackColor = Color.White
            End Select
        Else
            Me.rdo_Taisyogai2.BackColor = Color.White
            Me.rdo_Taisyo2.BackColor = Color.White
        End If

        '給付率
        If Me.sogojigyoTab = EnterpriseServiceType.定率定額 Then
            '一定を選択していたらチェック
            If DirectCast(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), ServiceKind).GetSogoRateGakuType().Equals("1") Then
                ' When the selected kind's rate type is "1", a benefit rate from 1 to 100 is
                ' required and is checked only while the box is enabled. Any other rate type
                ' checks the user burden amount instead.
                If Me.inm_Kyufuritsu.Enabled Then
                    UIDataValidator.CheckRequire(Me.inm_Kyufuritsu)
                    UIDataValidator.CheckRange(Me.inm_Kyufuritsu, 1, 100, "WKN068")
                End If
            Else
                ' A burden amount of zero skips both the required and range checks. Otherwise the
                ' amount must lie between -9999 and 99999, or WK0022 is thrown.
                If Me.inm_RiyosyaFtnGaku.Value <> 0 AndAlso Me.inm_RiyosyaFtnGaku.Enabled Then
                    UIDataValidator.CheckRequire(Me.inm_RiyosyaFtnGaku)
                    If Me.inm_RiyosyaFtnGaku.Value > 99999 Or Me.inm_RiyosyaFtnGaku.Value < -9999 Then
                        Me.inm_RiyosyaFtnGaku.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0022", Me.inm_RiyosyaFtnGaku)
                    Else
                        Me.inm_RiyosyaFtnGaku.BackColor = Color.White
                    End If
                End If
            End If
        End If
        ' The remaining master-based checks use this one controller instance.
        Dim masterController As ServiceMasterController = New ServiceMasterController
        ' The comparison with existing services applies only when IsImported(False) reports true.
        If masterController.IsImported(False) Then
            Dim serviceKindCode As String = Me.icmb_Code.Text.Substring(0, 2)
            If serviceKindCode = "A2" OrElse serviceKindCode = "A6" Then
                If Me.idt_KikanStart.DateValue.CompareTo(ToDate("20210401")) < 0 Then
                    ' This fetches existing services for the entered kind and code, and applies
                    ' only to A2 or A6 entries starting before 2021-04-01.
                    Dim currentServices As IList = masterController.GetExistingEnterpriseServiceForKindCode(serviceKindCode, Me.ied_Code.Text, "000000")

                    ' An existing service counts when it is still open-ended, with end date
                    ' "99999999", and its unitage is below the entered units. For example, an
                    ' existing 300 against an entered 350 counts, while an entered 300 does not.
                    Dim reinputServices = currentServices.Cast(Of Object).Where(Function(kind) DirectCast(kind, EnterpriseService).GetEndDate() = "99999999" And DirectCast(kind, EnterpriseService).GetUnitage() < CInt(Me.inm_Tani.Value)).ToList()
                    If reinputServices.Count > 0 Then

                        Me.inm_Tani.BackColor = Color.Pink
                        ' This exception carries no control, unlike the other field errors, though
                        ' the units box is highlighted first.
                        Throw New InvalidDataException("WKW102")
                    Else
                        'エラーの色は必ず取り除く
                        Me.inm_Tani.BackColor = Color.White
                    End If
                End If
            End If
        End If

        '▼▼▼2019/2/12　見本サービスチェック
        Dim infoStr As String = String.Empty
        ' The controller reports a message code for the sample-service rules. infoStr is passed
        ' along with the entity and later goes into the message for three of the codes.
        Dim errSampleCheck = masterController.sampleServiceCheck(getSampleServiceEntity(), infoStr)

        ' Each known code highlights the start date, the end date or both. Any other return value
        ' falls through and validation continues.
        Select Case errSampleCheck
            Case "WKN177"
                idt_KikanStart.ComboColor = Color.Pink
                idt_KikanEnd.ComboColor = Color.Pink
                Throw New InvalidDataException("WKN177")
            Case "WKN178"
                idt_KikanStart.ComboColor = Color.Pink
                Throw New InvalidDataException("WKN178", infoStr)
            Case "WKN110"
                idt_KikanEnd.ComboColor = Color.Pink
                Throw New InvalidDataException("WKN110", infoStr)
            Case "WKN179"
                idt_KikanEnd.ComboColor = Color.Pink
                Throw New InvalidDataException("WKN179", infoStr)
        End Select
        '▲▲▲

        '繰り返しサービス情報の更新をチェック
        CheckAndUpdateRepeatService(isNew, isCopy, dataModel)
        ' This line is reached only after every check above has passed and the repeat-service step
        ' has run, so regist is set to True only for data that passed validation.
        Me.regist = True
    End Sub
#End Region

End Class
End Namespace
