' Fills the care-service registration control's combo boxes from service master data, keeping each
' display name at an item index and the matching code or ServiceKind object in SubItems under that
' same index. When the user leaves the code field or the period-start field, findSampleService
' looks up sample services for the selected kind and code, and SetSampleService copies a chosen
' sample into the form, deciding which rate inputs show and how the stored unitage is displayed.
' setIdtKikanStart runs after that lookup and may move the period start later. SetRateControl is
' the shared switch for the rate labels and inputs. CheckSyoguKsnKbnDpl flags an overlapping
' period with the same category by colouring fields pink and throwing InvalidDataException.
' Several methods read the selected kind through GetSelectedServiceKind, so they rely on a kind
' being selected in icmb_Code.
Imports Business.ControlMaster.TO
Imports Controller
Imports Business.Master.TO

Namespace UI.SCR
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "コード名称の辞書"

    ''' <summary>
    ''' フォーマットを設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetRemarksCondition(ByVal serviceKindCode As String)
        Dim dataController As New Controller.Master.ServiceMasterDataController
        Dim codeNames As IList = dataController.GetRemarksConditions(serviceKindCode)
        ' Clearing and resetting the selection before refilling leaves no items or selection from
        ' the previous service kind.
        Me.icmb_Jyoken.Clear()
        Me.icmb_Jyoken.SelectedIndex = -1
        ' A blank first entry at index 0 with an empty code lets the user choose no condition, and
        ' its code sits in SubItems under key 0 so that every index stays paired with its code.
        Me.icmb_Jyoken.Items.Add(String.Empty)
        Me.icmb_Jyoken.SubItems.Add(0, String.Empty)
        For Each item As CodeName In codeNames
            Dim newNum As Integer
            ' Items.Add returns the new item's index, which becomes the SubItems key, so the code
            ' for a name can later be read back through SelectedIndex.
            newNum = Me.icmb_Jyoken.Items.Add(item.GetName())
            Me.icmb_Jyoken.SubItems.Add(newNum, item.GetCode())
        Next
        ' The count is compared with 1 because the blank entry is always present; when the master
        ' returns no conditions, only the blank remains and the combo is disabled.
        If Me.icmb_Jyoken.Items.Count > 1 Then
            Me.icmb_Jyoken.Enabled = True
        Else
            Me.icmb_Jyoken.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 期間の名称を設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetKikanType()
        Dim dataController As New Controller.Master.ServiceMasterDataController
        Dim codeNames As IList = dataController.GetKikanSettings()
        Me.icmb_Kikan.Clear()
        Me.icmb_Kikan.SelectedIndex = -1
        ' Uses the same blank-first layout as the conditions combo, but this combo is never
        ' enabled or disabled here, whatever the master returns.
        Me.icmb_Kikan.Items.Add(String.Empty)
        Me.icmb_Kikan.SubItems.Add(0, String.Empty)
        For Each item As CodeName In codeNames
            Dim newNum As Integer
            newNum = Me.icmb_Kikan.Items.Add(item.GetName())
            Me.icmb_Kikan.SubItems.Add(newNum, item.GetCode())
        Next
    End Sub

    ''' <summary>
    ''' 特別な設定の名称を設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSpecialSettingType(ByVal serviceKindCode As String)
        Dim dataController As New Controller.Master.ServiceMasterDataController
        Dim codeNames As IList = dataController.GetSpecialSettings(serviceKindCode)

        ' Hides the rate inputs and zeroes them first, so a rate from the previous kind's sample
        ' is not carried into the new category list; SetSampleService turns them back on when a
        ' matching sample needs them.
        SetRateControl(False)

        Me.icmb_Kubun.Clear()
        Me.icmb_Kubun.SelectedIndex = -1
        ' The blank entry is added only when the master returns at least one setting, so an empty
        ' result leaves zero items and the check below disables the combo. Example: 3 settings
        ' give 4 items and the combo is enabled; 0 settings give 0 items and it is disabled.
        If 0 < codeNames.Count Then
            Me.icmb_Kubun.Items.Add(String.Empty)
            Me.icmb_Kubun.SubItems.Add(0, String.Empty)
        End If
        For Each item As CodeName In codeNames
            Dim newNum As Integer
            newNum = Me.icmb_Kubun.Items.Add(item.GetName())
            Me.icmb_Kubun.SubItems.Add(newNum, item.GetCode())
        Next
        If 0 < Me.icmb_Kubun.Items.Count Then
            Me.icmb_Kubun.Enabled = True
        Else
            Me.icmb_Kubun.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 施設類型の名称を設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetShisetuRukeiType()
        Dim dataController As New Controller.Master.ServiceMasterDataController
        Dim codeNames As IList = dataController.GetShisetuRukeis()
        Me.icmb_ShisetuRukei.Clear()
        Me.icmb_ShisetuRukei.SelectedIndex = -1
        ' There is no blank entry here, so index 0 is the first facility type and item indexes
        ' follow the master list order.
        For Each item As CodeName In codeNames
            Dim newNum As Integer
            newNum = Me.icmb_ShisetuRukei.Items.Add(item.GetName())
            Me.icmb_ShisetuRukei.SubItems.Add(newNum, item.GetCode())
        Next
    End Sub

    ''' <summary>
    ''' 計算単位ComboBoxの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCalcUnitData()
        ' Returns early once the combo holds items, so the unit list is loaded only on the first
        ' call and later calls do not wipe a selection the user has made.
        If 0 < Me.icmb_Tani.Items.Count Then Exit Sub
        Dim dataController As New Controller.Master.ServiceMasterDataController
        Dim codeNames As IList = dataController.GetCalcUnits()

        Me.icmb_Tani.Clear()
        Me.icmb_Tani.SelectedIndex = -1

        For Each item As CodeName In codeNames
            Dim newNum As Integer
            newNum = Me.icmb_Tani.Items.Add(item.GetName())
            Me.icmb_Tani.SubItems.Add(newNum, item.GetCode())
        Next
    End Sub
#End Region

#Region "サービスコード情報"

    ''' <summary>
    ''' Fills the service-kind combo with care-type kinds shown as "code：name" and stores the whole
    ''' ServiceKind object in SubItems, so GetSelectedServiceKind can return it by index.
    ''' </summary>
    Friend Sub SetServiceKindData() Implements IServiceRegister.SetServiceKindData
        Dim dataController As New Controller.Master.ServiceMasterDataController
        Dim kinds As IList = dataController.GetServiceKinds(ServiceType.Care)
        Me.icmb_Code.Clear()
        Me.icmb_Code.SelectedIndex = -1
        For i As Integer = 0 To kinds.Count - 1
            Dim kind As ServiceKind = DirectCast(kinds(i), ServiceKind)
            ' Kinds flagged as municipality benefit are skipped, so combo indexes can differ from
            ' positions in the kinds list; storing the object per index keeps the two in step.
            If kind.IsMunicipalityBenefit = False Then
                Dim newNum As Integer
                newNum = Me.icmb_Code.Items.Add(kind.GetServiceKindCode() + "：" + kind.GetServiceKindName())
                Me.icmb_Code.SubItems.Add(newNum, kind)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 外部サービス種類コードリストを設定
    ''' </summary>
    ''' <param name="serviceKindCode">親サービス種類コード</param>
    ''' <remarks></remarks>
    Private Sub SetExternalServiceKindData(ByVal serviceKindCode As String)
        Dim dataController As New Controller.Master.ServiceMasterDataController
        Dim kinds As IList = dataController.GetExternalServiceKinds(serviceKindCode)
        Me.icmb_GaibuCode.Clear()
        Me.icmb_GaibuCode.SelectedIndex = -1
        ' Index 0 holds a blank entry whose SubItem is an empty string and not a ServiceKind, so
        ' any code that reads SubItems from this combo must allow for both types.
        Me.icmb_GaibuCode.Items.Add(String.Empty)
        Me.icmb_GaibuCode.SubItems.Add(0, String.Empty)
        For i As Integer = 0 To kinds.Count - 1
            Dim kind As ServiceKind = DirectCast(kinds(i), ServiceKind)
            Dim newNum As Integer
            newNum = Me.icmb_GaibuCode.Items.Add(kind.GetServiceKindCode() + "：" + kind.GetServiceKindName())
            Me.icmb_GaibuCode.SubItems.Add(newNum, kind)
        Next
    End Sub

    ''' <summary>
    ''' Casts the SubItem stored under the current index back to ServiceKind; callers check
    ''' icmb_Code.SelectedIndex or SelectedItem first, because SetServiceKindData stores nothing
    ''' under index -1.
    ''' </summary>
    Private Function GetSelectedServiceKind() As Business.Master.TO.ServiceKind
        Return DirectCast(icmb_Code.SubItems(icmb_Code.SelectedIndex), Business.Master.TO.ServiceKind)
    End Function

#End Region

#Region "画面制御"

    ''' <summary>
    ''' ラジオボタンの背景色を設定する
    ''' </summary>
    ''' <param name="fillColor">背景色指定</param>
    ''' <remarks></remarks>
    Private Sub SetRadioButtonBackgroundColor(ByVal fillColor As Color)
        '＜Ａ＞直
        rdo_Choka.BackColor = fillColor
        '＜Ｂ＞欠
        rdo_Ketsujo.BackColor = fillColor
        '＜Ｃ＞基
        rdo_Kijun.BackColor = fillColor
        '＜Ｄ＞対象
        rdo_Taisyo1.BackColor = fillColor
        ' Each of the two target and two non-target groups has two buttons, and every button gets
        ' the same colour so the whole option set shows one state.
        rdo_Taisyo2.BackColor = fillColor
        '＜Ｅ＞対象外
        rdo_Taisyogai1.BackColor = fillColor
        rdo_Taisyogai2.BackColor = fillColor
    End Sub

    ''' <summary>
    ''' 割合入力コントロールを設定する
    ''' </summary>
    ''' <param name="useMode">false:非表示 true:表示</param>
    ''' <param name="kbnPar">1：加算割合（2項目） 2：加算割合 3：減算割合 その他：加算割合</param>
    ''' <remarks></remarks>
    Private Sub SetRateControl(ByVal useMode As Boolean, Optional ByVal kbnPar As Integer = 0)
        ' Shared first step for every kbnPar: the main label and input follow useMode, while the
        ' second input and its labels are hidden and disabled until the kbnPar = 1 branch turns
        ' them back on.
        lbl_Rate.Visible = useMode
        lbl_Rate2.Visible = useMode
        inm_Rate.Enabled = useMode
        inm_Rate.Visible = useMode
        inm_Rate2.Visible = False
        inm_Rate2.Enabled = False
        lbl_Rate3.Visible = False
        lbl_Rate4.Visible = False

        ' Hiding the inputs also resets both values to "0", so no stale rate stays behind in
        ' hidden controls.
        If Not useMode Then
            inm_Rate.Text = "0"
            inm_Rate2.Text = "0"
        End If

        If useMode = False Then
            ' A white background removes any pink error colouring left on the input before it is
            ' hidden.
            inm_Rate.BackColor = System.Drawing.Color.White
        End If

        ' Only kbnPar 1 shows the second input pair, and 3 switches the label to the subtraction
        ' wording; 2 and any other value, including the default 0, keep the addition wording.
        ' Example: SetRateControl(True, 1) shows lbl_Rate, inm_Rate, inm_Rate2, lbl_Rate3 and
        ' lbl_Rate4, while SetRateControl(False, 1) hides all of them.
        If kbnPar = 1 Then
            lbl_Rate.Text = "加算割合"
            lbl_Rate2.Text = "％"
            inm_Rate2.Visible = useMode
            inm_Rate2.Enabled = useMode
            lbl_Rate3.Visible = useMode
            lbl_Rate4.Visible = useMode
        ElseIf kbnPar = 2 Then
            lbl_Rate.Text = "加算割合"
            lbl_Rate2.Text = "％"
        ElseIf kbnPar = 3 Then
            lbl_Rate.Text = "減算割合"
            lbl_Rate2.Text = "％"
        Else
            lbl_Rate.Text = "加算割合"
            lbl_Rate2.Text = "％"
        End If

    End Sub

    ''' <summary>
    ''' 旧措置入所者チェック変更時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub chk_Kyushochinyusyosya_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Kyushochinyusyosya.CheckedChanged
        ' Checking the box shows the option container and preselects the basic option so that one
        ' of the pair is always chosen; unchecking hides it and clears both options so nothing
        ' stays selected while hidden.
        If Me.chk_Kyushochinyusyosya.Checked = True Then
            Me.icn_Kyushochinyusyosya.Visible = True
            Me.rdo_KyushochiKihon.Checked = True
        Else
            Me.icn_Kyushochinyusyosya.Visible = False
            Me.rdo_KyushochiKihon.Checked = False
            Me.rdo_KyushochiKagensan.Checked = False
        End If
    End Sub
#End Region

#Region "チェック関連"

    ''' <summary>
    ''' When focus leaves the abbreviation box, its text is run through the Unicode character check,
    ''' which receives the sender control.
    ''' </summary>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_ServiceRyakusyo.Leave
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

    ''' <summary>
    ''' Compares the period on the form with another period passed as strings, and raises an error
    ''' only when the two periods overlap and the selected category matches syoguKsnKbn, together
    ''' with facilityType while the facility-type combo is enabled.
    ''' </summary>
    Private Sub CheckSyoguKsnKbnDpl(ByVal startDateBox As CustomControl.CustomDateTime, _
                                    ByVal endDateBox As CustomControl.CustomDateTime, _
                                    ByVal startDate2 As String, _
                                    ByVal endDate2 As String, _
                                    ByVal cmbKubun As CustomControl.CustomComboBox, _
                                    ByVal syoguKsnKbn As String, _
                                    ByVal facilityType As String)
        Dim startDate As String = Util.DateUtil.ToDominicalDate(startDateBox.JapaneseDate, True)
        Dim endDate As String = Util.DateUtil.ToDominicalDate(endDateBox.JapaneseDate, False)

        ' Two periods count as overlapping when the other period ends inside this one (after its
        ' start, up to and including its end), or when this period ends inside the other. A period
        ' lying wholly before or after the other passes both tests as false and goes to the white
        ' branch.
        If (endDate2.CompareTo(startDate) > 0 And endDate2.CompareTo(endDate) <= 0) _
        OrElse (endDate.CompareTo(startDate2) > 0 And endDate.CompareTo(endDate2) <= 0) Then
            ' isDistinct ends False when the selected category equals syoguKsnKbn and, while the
            ' facility type combo is enabled, the facility type matches too. That case turns the
            ' fields pink and throws.
            Dim isDistinct As Boolean = True
            If Me.icmb_ShisetuRukei.Enabled = True Then
                If Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex).Equals(syoguKsnKbn) _
                    And Me.icmb_ShisetuRukei.SubItems(Me.icmb_ShisetuRukei.SelectedIndex).Equals(facilityType) Then
                    isDistinct = False
                End If
            ElseIf Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex).Equals(syoguKsnKbn) Then
                isDistinct = False
            End If

            If isDistinct = False Then
                startDateBox.ComboColor = Color.Pink
                endDateBox.ComboColor = Color.Pink
                If cmbKubun.Enabled = True Then
                    cmbKubun.BackColor = Color.Pink
                End If
                If Me.icmb_ShisetuRukei.Enabled = True Then
                    Me.icmb_ShisetuRukei.BackColor = Color.Pink
                End If
                Dim messageParams(0) As String
                ' Maps the category code to a Roman numeral for the message parameter; any other
                ' code leaves the parameter as Nothing.
                Select Case syoguKsnKbn
                    Case "14"
                        messageParams(0) = "Ⅲ"
                    Case "15"
                        messageParams(0) = "Ⅳ"
                    Case "16"
                        messageParams(0) = "Ⅴ"
                    Case "17"
                        messageParams(0) = "Ⅱ"
                    Case "18"
                        messageParams(0) = "Ⅰ"
                End Select
                ' Throwing ends the check with cmbKubun attached to the message, and the pink
                ' colours set above stay on the fields.
                Throw New InvalidDataException("WKN155", messageParams, cmbKubun)

            Else
                ' A match that does not collide, like the no-overlap branch below, resets the same
                ' fields to white, so pink left by an earlier failed check clears once the data
                ' passes.
                startDateBox.ComboColor = Color.White
                endDateBox.ComboColor = Color.White
                If cmbKubun.Enabled = True Then
                    cmbKubun.BackColor = Color.White
                End If
                If Me.icmb_ShisetuRukei.Enabled = True Then
                    Me.icmb_ShisetuRukei.BackColor = Color.White
                End If
            End If
        Else
            startDateBox.ComboColor = Color.White
            endDateBox.ComboColor = Color.White
            If cmbKubun.Enabled = True Then
                cmbKubun.BackColor = Color.White
            End If
            If Me.icmb_ShisetuRukei.Enabled = True Then
                Me.icmb_ShisetuRukei.BackColor = Color.White
            End If
        End If
    End Sub

#End Region

#Region "サンプルサービス設定"

    '請求名称マスタ情報を取得する時、期間の初日を設定
    Private Sub setIdtKikanStart()
        Dim service As Business.Master.TO.CareService
        ' Requires a selected kind and a non-empty code; otherwise the period start is left as it
        ' is.
        If Me.icmb_Code.SelectedIndex >= 0 _
            AndAlso Me.ied_Code.Text.Equals(String.Empty) = False Then
            service = Me.getSampleServiceEntity()
            ' For item code 6160 under kinds 22, 2A, 52 and 55, a sample start earlier than the
            ' fixed cutoff in the code moves the period start up to the cutoff's month; the
            ' comparison is between strings of the same digit layout.
            If (service.GetServiceItemCode = "6160") AndAlso _
               (service.GetServiceKindCode = "22" Or _
               service.GetServiceKindCode = "2A" Or _
               service.GetServiceKindCode = "52" Or _
               service.GetServiceKindCode = "55") AndAlso _
               service.GetStartDate < "20250801" Then
                ' Only the first six characters of the converted number are kept, so the period
                ' start is held at month precision.
                Me.idt_KikanStart.DominicalDate = Util.DateUtil.ToNumberDate("20250801").ToString.Substring(0, 6)
            End If
        End If
    End Sub


    ''' <summary>
    ''' 同じコードあるサンプルサービスリストを検索する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub findSampleService()
        Dim controller As New Controller.Master.ServiceMasterController
        ' Without a selected kind, an entered code or a period start there is nothing to search
        ' on, so the category combo and default-service fields are cleared instead and the method
        ' returns.
        If Me.icmb_Code.SelectedIndex < 0 _
            OrElse Me.ied_Code.Text.Equals(String.Empty) OrElse Me.idt_KikanStart.DominicalDate Is String.Empty Then

            controller.clearSample(Me.icmb_Kubun)
            ' ClearDefaultService needs the kind code, so it runs only with a kind selected; kind
            ' 43 also resets its care-level boxes, unit, count and radio options.
            If Me.icmb_Code.SelectedItem IsNot Nothing Then
                controller.ClearDefaultService(Me.GetSelectedServiceKind().GetServiceKindCode(), Me.idt_KikanStart, Me.idt_KikanEnd, Me.chk_Abbreviate)

                If Me.icmb_Code.SelectedIndex >= 0 Then
                    Dim code As String = Me.GetSelectedServiceKind().GetServiceKindCode()
                    Select Case code
                        Case "43"        '介護保険施設　実績連絡情報なし（不正解）
                            '要介護1
                            Me.chk_Kaigo1.Checked = False
                            '要介護2
                            Me.chk_Kaigo2.Checked = False
                            '要介護3
                            Me.chk_Kaigo3.Checked = False
                            '要介護4
                            Me.chk_Kaigo4.Checked = False
                            '要介護5
                            Me.chk_Kaigo5.Checked = False
                            '非該当
                            Me.chk_Higaito.Checked = False

                            '単位
                            Me.icmb_Tani.SelectedIndex = -1
                            '回数
                            Me.inm_Kaisu.Text = "0"

                            'DPCコード
                            Me.rdo_DpcNasi.Checked = False
                            '対象
                            Me.rdo_Taisyo1.Checked = False
                            '対象外
                            Me.rdo_Taisyogai1.Checked = False
                            '対象
                            Me.rdo_Taisyo2.Checked = False
                            '対象外
                            Me.rdo_Taisyogai2.Checked = False
                            '基準
                            Me.rdo_Kijun.Checked = False
                    End Select
                End If
            End If
            Return
        End If

        ' Reloads the category list for the kind before searching, which also hides the rate
        ' inputs through SetRateControl(False); they stay hidden unless SetSampleService turns
        ' them on again.
        Me.SetSpecialSettingType(Me.GetSelectedServiceKind().GetServiceKindCode())
        Dim service As Business.Master.TO.CareService = Me.getSampleServiceEntity()
        Dim services As IList = controller.getSampleServicesByCode(service)
        ' When no sample has this code, the controls go back to their initial state, with the same
        ' extra resets for kind 43 as above.
        If services.Count = 0 Then
            '単位などのコントロールを初期状態(Enalbed=false)にする
            controller.clearSample(Me.icmb_Kubun)
            Me.chk_Abbreviate.Checked = False
            Select Case service.GetServiceKindCode
                Case "43"        '介護保険施設　実績連絡情報なし（不正解）
                    '要介護1
                    Me.chk_Kaigo1.Checked = False
                    '要介護2
                    Me.chk_Kaigo2.Checked = False
                    '要介護3
                    Me.chk_Kaigo3.Checked = False
                    '要介護4
                    Me.chk_Kaigo4.Checked = False
                    '要介護5
                    Me.chk_Kaigo5.Checked = False
                    '非該当
                    Me.chk_Higaito.Checked = False

                    '単位
                    Me.icmb_Tani.SelectedIndex = -1
                    '回数
                    Me.inm_Kaisu.Text = "0"

                    'DPCコード
                    Me.rdo_DpcNasi.Checked = False
                    '対象
                    Me.rdo_Taisyo1.Checked = False
                    '対象外
                    Me.rdo_Taisyogai1.Checked = False
                    '対象
                    Me.rdo_Taisyo2.Checked = False
                    '対象外
                    Me.rdo_Taisyogai2.Checked = False
                    '基準
                    Me.rdo_Kijun.Checked = False
            End Select
            Return
        End If

        Dim service_c As Business.Master.TO.CareService
        ''<Edit begin  disable control>
        If services.Count = 1 Then
            service_c = DirectCast(services(0), Business.Master.TO.CareService)
            Me.SetSampleService(service_c)
            Me.idt_KikanEnd.DominicalDate = Util.DateUtil.ToNumberDate(service_c.GetEndDate).ToString.Substring(0, 6)

            If service_c.GetStartDate > Me.idt_KikanStart.DominicalDate.Substring(0, 6) + "01" Then
                Me.idt_KikanStart.DominicalDate = Util.DateUtil.ToNumberDate(service_c.GetStartDate).ToString.Substring(0, 6)
            End If
            ' The rate inputs stay visible but locked, because their values come from the sample.
            inm_Rate.Enabled = False
            inm_Rate2.Enabled = False
        Else
            ' With several matches, the search is narrowed by code and start and the first hit is
            ' used, while no hit clears the form as in the zero-match case; unlike the
            ' single-match path, the period start is not adjusted here.
            Dim startDateServices As IList = controller.getSampleServicesByCodeAndStart(service)
            If startDateServices.Count = 0 Then
                controller.clearSample(Me.icmb_Kubun)
                Me.chk_Abbreviate.Checked = False
            Else
                service_c = DirectCast(startDateServices(0), Business.Master.TO.CareService)
                Me.SetSampleService(service_c)
                Me.idt_KikanEnd.DominicalDate = Util.DateUtil.ToNumberDate(service_c.GetEndDate).ToString.Substring(0, 6)

                inm_Rate.Enabled = False
                inm_Rate2.Enabled = False
            End If
        End If

        ''<Edit end by disable control>

    End Sub

    ''' <summary>
    ''' The search runs before the start adjustment because setIdtKikanStart may change the start
    ''' after findSampleService has filled the period; the category combo is then painted white.
    ''' </summary>
    Private Sub ied_Code_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_Code.Leave
        '同じコードのサンプルサービスを検索
        Me.findSampleService()
        '請求名称マスタ情報を取得する時、期間の初日を設定
        Me.setIdtKikanStart()

        SetComboBoxBackColor(Color.White, icmb_Kubun)
    End Sub

    ''' <summary>
    ''' The same sequence runs when focus leaves the period-start field, so changing either the code
    ''' or the start repeats the lookup.
    ''' </summary>
    Private Sub idt_KikanStart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles idt_KikanStart.Leave
        '同じコードのサンプルサービスを検索
        Me.findSampleService()
        '請求名称マスタ情報を取得する時、期間の初日を設定
        Me.setIdtKikanStart()

        SetComboBoxBackColor(Color.White, icmb_Kubun)
    End Sub
#End Region

#Region "サンプルサービスをフォームに設定"

    ''' <summary>
    ''' サンプルサービスの情報をフォームに設定
    ''' </summary>
    ''' <param name="service">作成対象のサンプルサービス</param>
    ''' <remarks></remarks>
    Public Sub SetSampleService(ByVal service As Business.Master.TO.CareService)
        service.GetControlConfiguration()
        service.GetSearchConfiguration()
        '単位の省略を設定
        If (service.GetUnitageType.Equals("06") _
                OrElse service.GetUnitageType.Equals("07") _
                OrElse service.GetUnitageType.Equals("09")) Then
            Me.chk_Abbreviate.Checked = True
        Else
            Me.chk_Abbreviate.Checked = False
        End If

        '一旦、区分の選択を解除する
        Me.icmb_Kubun.SelectedIndex = -1

        Me.icmb_Kubun.SelectedIndex = GetSelectedSpecialSettingsComboIndex(Me.icmb_Kubun, service)
        '区分を無効にする
        Me.icmb_Kubun.Enabled = False

        ' The branches are tested in order and only the first match sets up the rate inputs; when
        ' none match, the unitage goes into inm_Tani and the rate inputs stay as earlier calls
        ' left them.
        If service.GetSearchConfiguration().GetSpecialAreaAdder().Equals("2") OrElse service.GetSearchConfiguration().GetOfficedivision().Equals("2") OrElse service.GetSearchConfiguration().GetAreaivision().Equals("2") Then
            ' Kind 17 gets no rate display for these area and office flags.
            If GetSelectedServiceKind().GetServiceKindCode().Equals("17") = False Then
                '加算割合
                SetRateControl(True, RateControlID.MD)
                Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number
                ' Shows the absolute unitage as a whole number, so a negative stored value appears
                ' positive. Example: -15 is shown as 15.
                Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
            End If
        ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("2") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("5") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("6") _
            OrElse service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("2") _
            OrElse service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("3") _
            OrElse service.GetSearchConfiguration.GetBaseupSienKsn.Equals("2") _
            Then
            '加算割合
            SetRateControl(True, RateControlID.Shogu)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.[Decimal]
            ' Shows the absolute unitage divided by 10 in decimal format. Example: a unitage of
            ' 137 is shown as 13.7, and -137 is shown as 13.7 too.
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
        ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("7") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("8") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("9") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("A") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("B") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("C") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("D") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("E") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("F") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("G") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("H") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("J") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("K") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("L") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("M") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("N") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("P") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("R") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("S") _
            OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("T") Then
            '加算割合
            SetRateControl(True, RateControlID.Shogu)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.[Decimal]
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
        ElseIf service.GetSearchConfiguration.GetSyoguksn.Equals("3") OrElse service.GetSearchConfiguration.GetSyoguksn.Equals("4") Then
            '点数1　割る10
            '点数2　そのまま

            '加算割合(特定)
            SetRateControl(True, RateControlID.Syogu)

            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.[Decimal]
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()

            ' The second input gets the second unitage unchanged; unlike the first, it is neither
            ' made absolute nor divided.
            Me.inm_Rate2.Text = service.GetUnitageSyoguksn().ToString()
        ElseIf service.GetSearchConfiguration.GetSybsgsn.Equals("2") _
            OrElse service.GetSearchConfiguration.GetSmbldgsn.Equals("2") Then
            '減算割合
            SetRateControl(True, RateControlID.Sybsgsn)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number
            ' Subtraction rates are also shown as positive whole numbers, even though the label
            ' reads as a subtraction.
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
        ElseIf service.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") Then
            '加算割合
            SetRateControl(True, RateControlID.MD)

            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.[Decimal]
            Me.inm_Rate.Text = (Math.Abs(service.GetUnitage()) / 10).ToString()
        ElseIf service.GetSearchConfiguration.GetKansenTiaou.Equals("2") OrElse service.GetSearchConfiguration.GetTokuteiV.Equals("2") Then
            '特殊コード数値入力（一般）
            SetRateControl(True, RateControlID.MD)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
        ElseIf service.GetSearchConfiguration.GetSeikatuRiha.Equals("2") OrElse service.GetSearchConfiguration.GetIkouMitei.Equals("1") Then
            '生活行為向上リハ, ＡＤＬイ該当者に対する短期集中的リハ
            '特殊コード数値入力（一般）
            SetRateControl(True, RateControlID.Sybsgsn)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
        ElseIf service.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") Then
            '介護業務計画未作成減
            '特殊コード数値入力（一般）
            SetRateControl(True, RateControlID.Sybsgsn)
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage()).ToString()
        Else
            ' Outside the rate cases, the signed unitage goes straight into the unit field, with
            ' no absolute value or scaling.
            Me.inm_Tani.Text = service.GetUnitage().ToString()
        End If

        ' The final white fill clears any pink left on the category combo by an earlier failed
        ' check.
        SetComboBoxBackColor(Color.White, icmb_Kubun)
    End Sub

#End Region

End Class
End Namespace
