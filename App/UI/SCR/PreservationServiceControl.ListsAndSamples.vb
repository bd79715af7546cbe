' Fills this control's combo boxes from ServiceMasterDataController lists, keeping each entry's
' display text in Items and its code or ServiceKind object in SubItems at the same index. When the
' item-code box or the period-start box loses focus, findSampleService builds a CareService key
' from the selected kind, the item code and the period. It asks ServiceMasterController for
' matching sample services, then either clears the sample fields or copies one sample into the
' form through SetSampleService. SetSampleService decides which rate fields to show through
' SetRateControl, using flags from the sample's search configuration, and then locks the category
' combo. CheckSyoguKsnKbnDpl compares a period with another entry's period and raises
' InvalidDataException when they overlap with the same category. Several methods read
' icmb_Code.SelectedIndex, so a service kind must be selected before they run.
Imports Business.Master.TO
Imports Business.ControlMaster.TO
Imports Controller.Master
Imports Business.Util
Imports Util
Imports Business
Imports Business.Wrapper
Imports Logics

Namespace UI.SCR
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl

#Region "起動時設定"

    ''' <summary>
    '''   期間終了年月を既定設定する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetKikanEnd(ByVal serviceKindCode As String)

        ' The two listed kind codes get a fixed end month. Every other code gets the latest month
        ' that DateUtil.GetMaxDominicalMonth returns.
        Select Case serviceKindCode
            Case "61"
                Me.idt_KikanEnd.DominicalDate = "201803"
            Case "65"
                Me.idt_KikanEnd.DominicalDate = "201803"
            Case Else
                Me.idt_KikanEnd.DominicalDate = DateUtil.GetMaxDominicalMonth()
        End Select
    End Sub

    ''' <summary>
    '''   単位数コンボボックスに値を設定します。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetCalcUnitData()

        ' The list loads only once. If the combo already has entries, the master data is not
        ' fetched again and the current selection stays.
        If (Me.icmb_Tani.Items.Count > 0) Then Return
        Dim pController As New ServiceMasterDataController()
        Dim pTaniKbn As IList = pController.GetCalcUnits()

        Me.icmb_Tani.Clear()
        Me.icmb_Tani.SelectedIndex = -1

        'コードマスタ一覧分繰り返し
        For Each pEntry As CodeName In pTaniKbn
            ' Items.Add returns the new item's index, and that same index keys the code in
            ' SubItems, so the display name and the code stay paired.
            Dim index As Integer = Me.icmb_Tani.Items.Add(pEntry.GetName())
            Me.icmb_Tani.SubItems.Add(index, pEntry.GetCode())
        Next

    End Sub

    ''' <summary>
    '''   期間時分を初期設定する
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetKikanType()

        '期間
        Dim pController As New ServiceMasterDataController()
        Dim pKikanSettings As IList = pController.GetKikanSettings()

        ' The combo is cleared and a blank entry with an empty code is placed at index 0, so the
        ' period can be left unset. Master entries therefore start at index 1.
        Me.icmb_Kikan.Clear()
        Me.icmb_Kikan.SelectedIndex = -1

        Me.icmb_Kikan.Items.Add(String.Empty)
        Me.icmb_Kikan.SubItems.Add(0, String.Empty)

        'コードマスタ一覧分繰り返し
        For Each pEntry As CodeName In pKikanSettings
            Dim index As Integer = Me.icmb_Kikan.Items.Add(pEntry.GetName())
            Me.icmb_Kikan.SubItems.Add(index, pEntry.GetCode())
        Next

    End Sub

    ''' <summary>
    '''   サービス種類データを取得します。
    ''' </summary>
    ''' <remarks>
    '''   介護保険サービス設定画面で独自作成する自治体助成制度以外の
    '''   介護保険サービスの一覧を作成する。自治体助成に関するサービスは後続の
    '''   別制御にて画面制御を行う。
    ''' 
    '''   改訂
    ''' </remarks>
    Friend Sub SetServiceKindData() Implements IServiceRegister.SetServiceKindData

        Dim pController As New ServiceMasterDataController()
        ' Only kinds of the preservation service type are requested.
        Dim pServiceKinds As IList = pController.GetServiceKinds(ServiceType.PRESERVATION) '介護予防

        Me.icmb_Code.Clear()
        Me.icmb_Code.SelectedIndex = -1

        ' Municipality-benefit kinds are skipped. Each remaining kind is stored as the ServiceKind
        ' object itself in SubItems, and GetSelectedServiceKind and findSampleService cast it back
        ' from there.
        For idx As Integer = 0 To pServiceKinds.Count - 1
            Dim pServiceKind As ServiceKind = pServiceKinds.Item(idx)
            If (pServiceKind.IsMunicipalityBenefit()) Then
                Continue For
            End If

            ' The display text is the kind code, a full-width colon, then the kind name.
            Dim itemIndex As Integer = Me.icmb_Code.Items.Add(pServiceKind.GetServiceKindCode() & "：" & pServiceKind.GetServiceKindName)
            Me.icmb_Code.SubItems.Add(itemIndex, pServiceKind)

        Next

    End Sub

    ''' <summary>
    '''   コンボボックス選択値を取得します
    ''' </summary>
    ''' <returns>サービス種類Entity</returns>
    ''' <remarks>
    ''' </remarks>
    Private Function GetSelectedServiceKind() As ServiceKind
        ' Returns the ServiceKind stored at the selected index. findSampleService and
        ' setIdtKikanStart check SelectedIndex >= 0 before they reach this through
        ' getSampleServiceEntity.
        Return Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex)
    End Function

    ''' <summary>
    '''   外部サービス種類データを取得します。
    ''' </summary>
    ''' <remarks>
    '''   サービス種類が指定された場合、外部サービスの一覧を作成する
    '''   
    '''   改訂
    ''' </remarks>
    Private Sub SetExternalServiceKindData(ByVal serviceKindCode As String)

        Dim pController As New ServiceMasterDataController()
        ' The external list depends on the kind code passed in, so it must be rebuilt whenever
        ' that code changes.
        Dim pServiceKinds As IList = pController.GetExternalServiceKinds(serviceKindCode)

        Me.icmb_GaibuCode.Clear()
        Me.icmb_GaibuCode.SelectedIndex = -1

        ' Index 0 is a blank choice whose SubItem is an empty string, not a ServiceKind. Code that
        ' reads this combo's SubItems must allow for both types.
        Me.icmb_GaibuCode.Items.Add(String.Empty)
        Me.icmb_GaibuCode.SubItems.Add(0, String.Empty)

        For idx As Integer = 0 To pServiceKinds.Count - 1
            Dim pServiceKind As ServiceKind = pServiceKinds.Item(idx)

            Dim itemIndex As Integer = Me.icmb_GaibuCode.Items.Add(pServiceKind.GetServiceKindCode() & "：" & pServiceKind.GetServiceKindName)
            Me.icmb_GaibuCode.SubItems.Add(itemIndex, pServiceKind)

        Next

    End Sub

    ''' <summary>特別訓練費の設定値が変化する項目の背景色を一括で変更します。</summary>
    ''' <param name="color">変更する背景色。</param>
    Private Sub SetRadioButtonBackgroundColor(ByVal color As Color)

        ' Sets the same background on all seven radio buttons so they are highlighted or reset as
        ' a group.
        Me.rdo_Choka.BackColor = color
        Me.rdo_Ketsujo.BackColor = color
        Me.rdo_Kijun.BackColor = color
        Me.rdo_Taisyo1.BackColor = color
        Me.rdo_Taisyo2.BackColor = color
        Me.rdo_Taisyogai1.BackColor = color
        Me.rdo_Taisyogai2.BackColor = color

    End Sub

    ''' <summary>
    ''' When useMode is True, the first rate label, unit label and input are shown. The second rate
    ''' input and its two labels start hidden and enabled only for kbnPar 1. kbnPar 3 labels the
    ''' rate as a reduction; every other value, including the default 0, labels it as an addition,
    ''' and the unit label is always ％.
    ''' </summary>
    Private Sub SetRateControl(ByVal useMode As Boolean, Optional ByVal kbnPar As Integer = 0)
        Me.lbl_Rate.Visible = useMode
        Me.lbl_Rate2.Visible = useMode
        Me.inm_Rate.Enabled = useMode
        Me.inm_Rate.Visible = useMode
        Me.inm_Rate2.Visible = False
        Me.inm_Rate2.Enabled = False
        Me.lbl_Rate3.Visible = False
        Me.lbl_Rate4.Visible = False
        ' When the rate controls are turned off, both rate values go back to "0" and the input
        ' turns white, so an earlier sample's rate is not left behind.
        If (useMode = False) Then
            Me.inm_Rate.Text = "0"
            Me.inm_Rate2.Text = "0"
        End If
        If (useMode = False) Then
            Me.inm_Rate.BackColor = System.Drawing.Color.White
        End If

        ' Only this branch shows the second rate input and its labels, and it ties their
        ' visibility to useMode.
        If kbnPar = 1 Then '介護保険サービス区分が2611,2612,2631,2632
            Me.lbl_Rate.Text = "加算割合"
            Me.lbl_Rate2.Text = "％"
            Me.inm_Rate2.Visible = useMode
            Me.inm_Rate2.Enabled = useMode
            Me.lbl_Rate3.Visible = useMode
            Me.lbl_Rate4.Visible = useMode

        ElseIf kbnPar = 2 Then  '介護保険サービス区分が2032
                Me.lbl_Rate.Text = "加算割合"
                Me.lbl_Rate2.Text = "％"
        ElseIf kbnPar = 3 Then '介護保険サービス区分が2361,2741
            Me.lbl_Rate.Text = "減算割合"
            Me.lbl_Rate2.Text = "％"
        Else
            Me.lbl_Rate.Text = "加算割合"
            Me.lbl_Rate2.Text = "％"
        End If

    End Sub


    ''' <summary>
    '''   入力文字に対するチェック処理を行います。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_ServiceRyakusyo.Leave
        ' Checks the characters typed into the abbreviation box as the focus leaves it.
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

    ''' <summary>
    '''   更新後の期間開始日が、既存の異なる期間終了日以下である場合にエラーとする。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub CheckSyoguKsnKbnDpl( _
                ByVal startDateBox As CustomControl.CustomDateTime, _
                ByVal endDateBox As CustomControl.CustomDateTime, _
                ByVal startDate2 As String, _
                ByVal endDate2 As String, _
                ByVal cmbKubun As CustomControl.CustomComboBox, _
                ByVal syoguKsnKbn As String, _
                ByVal facilityType As String)

        ' Both era dates are converted to Western-calendar strings so they can be ordered with
        ' CompareTo. This works only because the strings have the same width and digit format.
        Dim startDate As String = DateUtil.ToDominicalDate(startDateBox.JapaneseDate, True)
        Dim endDate As String = DateUtil.ToDominicalDate(endDateBox.JapaneseDate, False)

        Dim dateCheck As Boolean = False
        ' The periods overlap when the other entry's end lies in (start, end] or this end lies in
        ' (start2, end2]. Example with same-width values: this period 03–06 and the other 01–04
        ' gives endDate2 04 > 03 and ≤ 06, so they overlap. An inner 04–05 or an outer 01–09 is
        ' also caught by one of the two tests.
        If (endDate2.CompareTo(startDate) > 0 And endDate2.CompareTo(endDate) <= 0) OrElse (endDate.CompareTo(startDate2) > 0 And endDate.CompareTo(endDate2) <= 0) Then
            dateCheck = True
        End If

        '期間が重なる場合
        If dateCheck Then

            ' isDistinct False means the overlapping entry has the same category. While the
            ' facility-type combo is enabled, its facility type must also match. Only then is it
            ' an error.
            Dim isDistinct As Boolean = True

            '更新対象介護保険サービスが特定の施設/事業所種別且つ利用可能な場合、
            '施設/事業所種別のチェックを許容する
            If Me.icmb_ShisetuRukei.Enabled Then
                ' When the facility-type combo is enabled, both the selected category and the
                ' selected facility type must equal the other entry's values for the entry to
                ' count as a duplicate. Otherwise only the category is compared.
                If (Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex).Equals(syoguKsnKbn) And Me.icmb_ShisetuRukei.SubItems(Me.icmb_ShisetuRukei.SelectedIndex).Equals(facilityType)) Then
                    isDistinct = False
                End If
            Else
                If (Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex).Equals(syoguKsnKbn)) Then
                    isDistinct = False
                End If
            End If

            ' A duplicate marks both date boxes pink, plus whichever combos are enabled, and then
            ' raises the error.
            If Not isDistinct Then
                startDateBox.ComboColor = System.Drawing.Color.Pink
                endDateBox.ComboColor = System.Drawing.Color.Pink

                If cmbKubun.Enabled = True Then
                    cmbKubun.BackColor = System.Drawing.Color.Pink
                End If
                If Me.icmb_ShisetuRukei.Enabled = True Then
                    Me.icmb_ShisetuRukei.BackColor = System.Drawing.Color.Pink
                End If

                Dim args(0) As String
                ' Category codes 14 to 18 each become a Roman numeral for the message argument.
                ' Any other code leaves args(0) as Nothing.
                Select Case syoguKsnKbn
                    Case "14"
                        args(0) = "Ⅲ"
                    Case "15"
                        args(0) = "Ⅳ"
                    Case "16"
                        args(0) = "Ⅴ"
                    Case "17"
                        args(0) = "Ⅱ"
                    Case "18"
                        args(0) = "Ⅰ"
                End Select

                ' The exception carries the message code, the argument and cmbKubun. Control
                ' leaves this method here.
                Throw New InvalidDataException("WKN155", args, cmbKubun)

            Else
                ' Overlapping periods with a different category are allowed, so the earlier
                ' highlight is cleared. Disabled combos are left as they are.
                startDateBox.ComboColor = System.Drawing.Color.White
                endDateBox.ComboColor = System.Drawing.Color.White

                If cmbKubun.Enabled = True Then
                    cmbKubun.BackColor = System.Drawing.Color.White
                End If

                If Me.icmb_ShisetuRukei.Enabled = True Then
                    Me.icmb_ShisetuRukei.BackColor = System.Drawing.Color.White
                End If

                Return
            End If

        Else
            ' Periods that do not overlap clear the highlight in the same way.
            startDateBox.ComboColor = System.Drawing.Color.White
            endDateBox.ComboColor = System.Drawing.Color.White

            If cmbKubun.Enabled = True Then
                cmbKubun.BackColor = System.Drawing.Color.White
            End If

            If Me.icmb_ShisetuRukei.Enabled = True Then
                Me.icmb_ShisetuRukei.BackColor = System.Drawing.Color.White
            End If

            Return

        End If

    End Sub

    ''' <summary>
    '''   特定サービスの期間開始年月を補正する
    ''' </summary>
    Private Sub setIdtKikanStart()
        ' getSampleServiceEntity reads the selected kind and the item code, so both must be
        ' present before it is called.
        If Me.icmb_Code.SelectedIndex >= 0 AndAlso Not Me.ied_Code.Text.Equals(String.Empty) Then
            Dim pService As CareService = getSampleServiceEntity()
            ' For item 6160 under kind 25 or 2B, a start date earlier than the fixed cutoff
            ' literal is moved forward. The test is an ordinal string comparison on eight-digit
            ' dates.
            If pService.GetServiceItemCode() = "6160" AndAlso (pService.GetServiceKindCode() = "25" Or pService.GetServiceKindCode() = "2B") AndAlso pService.GetStartDate() < "20250801" Then
                ' The date is parsed and its first six characters are kept, because the control
                ' holds a year-and-month value.
                Me.idt_KikanStart.DominicalDate = DateUtil.ToNumberDate("20250801").ToString().Substring(0, 6)
            End If
        End If
    End Sub

    ''' <summary>
    '''   サービス種類・サービス分類・期間開始でキー検索し、一意制約に適合するサンプルを一件selectし表示する
    '''   
    '''  サービス種類・サービス分類・期間開始の何れか一つが無効だったらサンプル表示を全てクリアする
    ''' </summary>
    ''' <remarks>
    '''   改訂
    ''' </remarks>
    Private Sub findSampleService()

        Dim main As Controller.Master.ServiceMasterController = New Controller.Master.ServiceMasterController()
        ' If the kind, the item code or the start month is missing, no lookup is made and the
        ' sample fields are cleared.
        If (Me.icmb_Code.SelectedIndex < 0 OrElse Me.ied_Code.Text.Equals(String.Empty) OrElse Me.idt_KikanStart.DominicalDate Is String.Empty) Then

            main.clearSample(Me.icmb_Kubun)
            '自治体助成コンボの選択状態を一致させる
            If Not (Me.icmb_Code.SelectedItem Is Nothing) Then
                main.ClearDefaultService( _
                    CType(Me.icmb_Code.SubItems.Item(Me.icmb_Code.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode(), _
                    Me.idt_KikanStart, _
                    Me.idt_KikanEnd, _
                    Me.chk_Abbreviate _
                )
                If (Me.icmb_Code.SelectedIndex >= 0) Then

                    Dim serviceKindCode As String = CType(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), ServiceKind).GetServiceKindCode
                    ' Kind 46 also clears its own settings: the support checkboxes, the unit, the
                    ' count and the radio buttons.
                    If (serviceKindCode = "46") Then
                        Me.chk_Shien1.Checked = False
                        Me.chk_Shien2.Checked = False
                        Me.icmb_Tani.SelectedIndex = -1
                        Me.inm_Kaisu.Text = "0"
                        Me.rdo_Taisyo1.Checked = False
                        Me.rdo_Taisyogai1.Checked = False
                        Me.rdo_Taisyo2.Checked = False
                        Me.rdo_Taisyogai2.Checked = False
                        Me.rdo_Kijun.Checked = False
                    End If

                End If
            End If

        Else
            ' The kind-specific settings are applied before the query, so SetSampleService works
            ' on controls already set up for this kind.
            SetSpecialSettingType(CType(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), ServiceKind).GetServiceKindCode)

            Dim sample As CareService = getSampleServiceEntity()
            ' The number of matches chooses the path. With none, the fields are cleared. With
            ' exactly one, it is copied. With more than one, a second query by code and start is
            ' made and its first row is used.
            Dim samples As IList = main.getSampleServicesByCode(sample)
            If samples.Count = 0 Then
                main.clearSample(Me.icmb_Kubun)
                Me.chk_Abbreviate.Checked = False
                Dim serviceKindCode As String = sample.GetServiceKindCode()
                If (serviceKindCode = "46") Then
                    Me.chk_Shien1.Checked = False
                    Me.chk_Shien2.Checked = False
                    Me.icmb_Tani.SelectedIndex = -1
                    Me.inm_Kaisu.Text = "0"
                    Me.rdo_Taisyo1.Checked = False
                    Me.rdo_Taisyogai1.Checked = False
                    Me.rdo_Taisyo2.Checked = False
                    Me.rdo_Taisyogai2.Checked = False
                    Me.rdo_Kijun.Checked = False
                End If
            ElseIf samples.Count = 1 Then
                Dim service As CareService = samples.Item(0)

                SetSampleService(service)
                ' The end month always comes from the sample and replaces whatever the user
                ' entered.
                Me.idt_KikanEnd.DominicalDate = DateUtil.ToNumberDate(service.GetEndDate()).ToString().Substring(0, 6)

                ' The sample's start is compared as a string with the first day of the entered
                ' month. For example, if the entered month is X, a sample starting on day 15 of X
                ' is later than "X01", so the start is reset to the sample's month. A sample that
                ' starts earlier leaves the user's month unchanged.
                If service.GetStartDate() > Me.idt_KikanStart.DominicalDate.Substring(0, 6) & "01" Then
                    Me.idt_KikanStart.DominicalDate = DateUtil.ToNumberDate(service.GetStartDate()).ToString().Substring(0, 6)
                End If
                ' Once a sample is copied, both rate inputs become read-only, even though
                ' SetSampleService may have just enabled them.
                Me.inm_Rate.Enabled = False
                Me.inm_Rate2.Enabled = False
            Else
                'サービス種類・サービス分類でキー検索し、期間開始が最小のサンプルを一件selectし表示する
                'サンプル一意制約がなくなったためdateはソートのみでなし
                Dim sample2 As IList = main.getSampleServicesByCodeAndStart(sample)
                If sample2.Count = 0 Then
                    main.clearSample(Me.icmb_Kubun)
                    Me.chk_Abbreviate.Checked = False
                    Return
                Else
                    Dim service As CareService = sample2.Item(0)
                    SetSampleService(service)
                    Me.idt_KikanEnd.DominicalDate = DateUtil.ToNumberDate(service.GetEndDate()).ToString().Substring(0, 6)
                    Me.inm_Rate.Enabled = False
                    Me.inm_Rate2.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies a sample into the form, and the branch order decides the display: the first flag that
    ''' matches wins. Branches using the Rate1 format show Abs(unitage) / 10, so 125 shows as 12.5.
    ''' Branches using the Value format show Abs(unitage) unchanged, so -30 shows as 30. When no
    ''' flag matches, the raw unitage goes into inm_Tani instead.
    ''' </summary>
    Private Sub SetSampleService(ByVal service As CareService)
        If service.GetSearchConfiguration().GetSpecialAreaAdder().Equals("2") OrElse
            service.GetSearchConfiguration().GetOfficedivision().Equals("2") OrElse
            service.GetSearchConfiguration().GetAreaivision().Equals("2") Then
            ' For kind 67, the rate controls and rate value are left untouched even when this
            ' branch matches.
            If Not Me.GetSelectedServiceKind().GetServiceKindCode().Equals("67") Then
                Me.SetRateControl(True, RateControlID.MD)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Value
                Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
            End If
        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("2") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("5") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("6") OrElse
                service.GetSearchConfiguration().GetTokuteiSyoguksn().Equals("2") OrElse
                service.GetSearchConfiguration().GetTokuteiSyoguksn().Equals("3") OrElse
                service.GetSearchConfiguration().GetBaseupSienKsn().Equals("2") Then
            Me.SetRateControl(True, RateControlID.Shogu)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Rate1
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("7") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("8") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("9") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("A") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("B") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("C") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("D") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("E") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("F") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("G") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("H") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("J") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("K") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("L") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("M") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("N") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("P") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("R") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("S") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("T") Then
            Me.SetRateControl(True, RateControlID.Shogu)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Rate1
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
        ElseIf service.GetSearchConfiguration().GetSyoguksn().Equals("3") OrElse
                service.GetSearchConfiguration().GetSyoguksn().Equals("4") Then
            ' Only these two codes fill the second rate input, taking the raw GetUnitageSyoguksn
            ' value without dividing it by 10.
            Me.SetRateControl(True, RateControlID.Syogu)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Rate1
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
            Me.inm_Rate2.Text = service.GetUnitageSyoguksn().ToString()
        ElseIf service.GetSearchConfiguration().GetSybsgsn().Equals("2") OrElse
                service.GetSearchConfiguration().GetSmbldgsn().Equals("2") Then
            Me.SetRateControl(True, RateControlID.Sybsgsn)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Value
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
        ElseIf service.GetSearchConfiguration().GetKaigoKansenTokurei().Equals("2") Then
            Me.SetRateControl(True, RateControlID.MD)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Rate1
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
        ElseIf service.GetSearchConfiguration().GetSeikatuRiha().Equals("2") Then
            Me.SetRateControl(True, RateControlID.Sybsgsn)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Value
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
        ElseIf service.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei().Equals("2") Then
            Me.SetRateControl(True, RateControlID.Sybsgsn)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Value
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
        Else
            ' ｻｰﾋﾞｽ分類が、短期入所サービス（要介護）、短期入所サービス（介護予防）
            ' 地域密着型（予防）サービスであった場合
            Me.inm_Tani.Text = service.GetUnitage.ToString
        End If

        ' 略号取得
        If (service.GetUnitageType.Equals("06") OrElse service.GetUnitageType.Equals("07") OrElse service.GetUnitageType().Equals("09")) Then
            ' Unitage types 06, 07 and 09 tick the abbreviation box, and every other type clears
            ' it.
            Me.chk_Abbreviate.Checked = True
        Else
            Me.chk_Abbreviate.Checked = False
        End If

        ' 策定2026対応
        '2026年6月以降の処遇改善加算で単位数区分が「01」の場合は、割合ラベル・割合入力欄を非表示にする
        Dim controller As New ServiceMasterDataController
        ' The category combo gets the sample's entries, is set to the matching index and is
        ' disabled. SetComboBoxBackColor then gives it the system control color because it is
        ' disabled.
        controller.addItemForService(service, Me.icmb_Kubun)
        Me.icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(Me.icmb_Kubun, service)
        Me.icmb_Kubun.Enabled = False
        Me.SetComboBoxBackColor(Color.White, Me.icmb_Kubun)
        ' This runs after the rate branches above and overrides them. From the cutoff month
        ' onward, a sample with category flag "2" and unitage type "01" has its rate label and
        ' input hidden.
        If service.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 AndAlso service.GetSearchConfiguration().GetSyoguksn().Equals("2") AndAlso service.GetUnitageType().Equals("01") Then
            Me.lbl_Rate.Visible = False
            Me.lbl_Rate2.Visible = False
            Me.inm_Rate.Enabled = False
            Me.inm_Rate.Visible = False
        End If

    End Sub

    ''' <summary>
    '''   Leave イベント処理を行います。
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント値</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub ied_Code_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ied_Code.Leave
        ' findSampleService may change the start month from the sample, so setIdtKikanStart runs
        ' afterwards to apply the cutoff correction to the final value. Last, the category combo's
        ' color is reset.
        Me.findSampleService()
        Me.setIdtKikanStart()
        Me.SetComboBoxBackColor(Color.White, Me.icmb_Kubun)
    End Sub

    ''' <summary>
    '''   LostFocusイベント
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    ''' <remarks>
    '''   改訂 2009/06/17
    ''' </remarks>
    Private Sub idt_KikanStart_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idt_KikanStart.Leave
        ' Uses the same three steps, in the same order, as the item-code Leave handler.
        Me.findSampleService()
        Me.setIdtKikanStart()
        Me.SetComboBoxBackColor(Color.White, Me.icmb_Kubun)
    End Sub

    ''' <summary>
    ''' Builds the lookup key from the selected kind, the item code and the converted start and end
    ''' dates. A blank end month is filled with the maximum month in the control itself, so the user
    ''' sees that value too.
    ''' </summary>
    Private Function getSampleServiceEntity() As CareService
        Dim service As CareService = New CareService()
        service.SetServiceKindCode(Me.GetSelectedServiceKind().GetServiceKindCode())
        service.SetServiceItemCode(Me.ied_Code.Text)
        service.SetStartDate(Util.DateUtil.ToDominicalDate(Me.idt_KikanStart.JapaneseDate, True))
        If Me.idt_KikanEnd.DominicalDate.Equals("") Then
            Me.idt_KikanEnd.DominicalDate = DateUtil.GetMaxDominicalMonth()
        End If
        service.SetEndDate(Util.DateUtil.ToDominicalDate(Me.idt_KikanEnd.JapaneseDate, False))
        Return service
    End Function

    Private Sub SetKikanStart(ByVal serviceKindCode As String)
        ' Clears the start month and sets the era combo to index 1.
        Me.idt_KikanStart.DominicalDate = String.Empty
        Me.idt_KikanStart.Gengou.SelectedIndex = 1
    End Sub

    ''' <summary>
    '''   コンボボックスの背景色を設定します。
    ''' </summary>
    ''' <param name="color">設定する背景色</param>
    ''' <param name="ComboBox">対象のコンボボックス</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetComboBoxBackColor(ByVal color As System.Drawing.Color, ByVal ComboBox As CustomControl.CustomComboBox)

        ' A disabled combo always gets SystemColors.Control, whatever color is passed, so disabled
        ' combos look the same.
        If ComboBox.Enabled Then
            ComboBox.BackColor = color
        Else
            ComboBox.BackColor = SystemColors.Control
        End If

    End Sub

#End Region


End Class
End Namespace
