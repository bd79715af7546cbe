' Loads and drives the lists and input fields of a user control that registers enterprise-type
' care services; its behaviour depends on the sogojigyoTab value. Calculation units, count-limit
' terms and service categories come from ServiceMasterDataController and are loaded only while
' their combo box is empty. Service kinds are reloaded on every call and filtered to the codes
' that belong to the current tab. Each combo item shows text and keeps its code or ServiceKind
' object in sub-item 1, which every later read depends on. Leaving the service code or period
' start field looks up a sample service through ServiceMasterController, copies its unit values
' into the form and locks the category and rate fields. Period-overlap checks either colour the
' inputs and throw, or report a clashing sheet row.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.Controller.Master

Namespace Solratra.Kani.Jigyosyo.UI.Master
''' <summary>
''' 総合事業、介護職員初任者研修加算、介護予防支援、外部サービス利用型予防リストバンドコード部分
''' </summary>
''' <remarks></remarks>
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "事業所情報＆単位&サービス種類Data set"
    ''' <summary>
    ''' 単位Dataを設定します。
    ''' </summary>
    ''' <remarks>計算単位コード表に基づくComboBoxです。
    ''' 省略時＝03（空白）</remarks>
    Private Sub SetCalcUnitData()
        ' A non-empty list means it was already loaded, so the controller is queried only on the
        ' first call.
        If Me.icmb_Tani.Items.Count > 0 Then
            Return
        End If

        ' サービスコントローラー呼出
        Dim serviceData As New ServiceMasterDataController()
        Dim calcUnits As IList = serviceData.GetCalcUnits()
        Me.icmb_Tani.Clear()
        Me.icmb_Tani.SelectedIndex = -1
        Dim calcUnit As CodeName

        For Each calcUnit In calcUnits
            ' The name becomes the visible text and the code is added as sub-item 1, where
            ' selections read it back.
            Dim indexx As Integer = Me.icmb_Tani.Items.Add(calcUnit.GetName())
            Me.icmb_Tani.Items(indexx).SubItems.Add(calcUnit.GetCode())
        Next
    End Sub

    ''' <summary>
    ''' サービス種類Dataを設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetServiceKindData()
        ' サービスコントローラー呼出
        Dim serviceData As New ServiceMasterDataController()

        ' サービス種類区分
        Dim serviceKinds As IList = serviceData.GetServiceKinds(ServiceType.Enterprise)
        ' kindDataFilter takes the list ByRef and replaces it with only the kinds for the current
        ' tab, so the loop below sees the filtered list.
        Call Me.kindDataFilter(serviceKinds)
        ' サービス種類クリア
        Me.icmb_Code.Items.Clear()
        ' Unlike the other loaders this one always rebuilds the list, so calling it again drops
        ' the current selection.
        Me.icmb_Code.SelectedIndex = -1

        ' サービス種類具体値設定
        For i As Integer = 0 To serviceKinds.Count - 1
            Dim kind As ServiceKind = CType(serviceKinds(i), ServiceKind)
            ' The text shows for example "A1：name", and the ServiceKind object itself is kept in
            ' sub-item 1 for GetSelectedServiceKind and setTaisyoTaisyogai2Enable.
            Dim indexx As Integer = Me.icmb_Code.Items.Add(kind.GetServiceKindCode() + "：" + kind.GetServiceKindName())
            Me.icmb_Code.Items(indexx).SubItems.Add(kind)
        Next
    End Sub
    ''' <summary>
    ''' Exposes the Friend loader through the interface so callers holding only IServiceRegister can
    ''' refresh the kinds.
    ''' </summary>
    Private Sub IServiceRegister_SetServiceKindData() Implements IServiceRegister.SetServiceKindData
        Me.SetServiceKindData()
    End Sub
    ''' <summary>
    ''' 選択されているサービス種類を返します。
    ''' </summary>
    ''' <returns>選択されているサービス種類</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedServiceKind() As ServiceKind
        ' Needs a selected item, because SelectedItem is read directly; SetKubunData catches the
        ' failure, but findSampleService checks SelectedIndex before any call that reaches here.
        Return CType(icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind)
    End Function
#End Region

#Region "サービスList並び替え部分"
    ''' <summary>
    ''' ラジオボタンの色を設定します。
    ''' </summary>
    ''' <param name="backgroundColor">色</param>
    ''' <remarks></remarks>
    Private Sub SetRadioButtonBackgroundColor(ByVal backgroundColor As Color)
        Me.rdo_Taisyogai2.BackColor = backgroundColor
    End Sub

    ''' <summary>
    ''' 給付率、利用者負担割合コントロール設定
    ''' </summary>
    ''' <param name="useMode">表示非表示</param>
    ''' <remarks></remarks>
    Private Sub SetRateControl(ByVal useMode As Boolean, Optional ByVal kbnPar As Integer = 0)
        ' The first rate box follows useMode, while the second box and its labels are first hidden
        ' and disabled in every case and shown again only for kbnPar 1.
        Me.lbl_Rate.Visible = useMode
        Me.lbl_RatePer.Visible = useMode
        Me.inm_Rate.Enabled = useMode
        Me.inm_Rate.Visible = useMode
        Me.inm_Rate2.Visible = False
        Me.inm_Rate2.Enabled = False
        Me.lbl_Rate2Per.Visible = False
        Me.lbl_Rate2.Visible = False


        ' Hidden rate boxes are reset to 0 so that values from an earlier service are not carried
        ' into the next registration.
        If Not useMode Then
            Me.inm_Rate.Value = 0
            Me.inm_Rate2.Value = 0
        End If

        If Not useMode Then
            Me.inm_Rate.BackColor = Color.White
        End If

        ' kbnPar picks the unit: 1 and 2 show per-mille, anything else shows percent. For example,
        ' SetRateControl(True, 1) shows both boxes in per-mille, while SetRateControl(False, 1)
        ' still sets per-mille but leaves the second box hidden because its visibility follows
        ' useMode.
        If kbnPar = 1 Then
            '介護職員処遇改善加算（Ⅰ）～（Ⅲ）
            Me.lbl_RatePer.Text = "‰"
            Me.inm_Rate2.Visible = useMode
            Me.inm_Rate2.Enabled = useMode
            Me.lbl_Rate2Per.Visible = useMode
            Me.lbl_Rate2.Visible = useMode
        ElseIf kbnPar = 2 Then
            '介護職員等特定処遇改善加算（Ⅰ）（Ⅱ）
            Me.lbl_RatePer.Text = "‰"
        Else
            Me.lbl_RatePer.Text = "％"
        End If
    End Sub

    ''' <summary>
    ''' 処遇改善加算区分の期間重複チェック
    ''' </summary>
    ''' <param name="startDateBox">設定期間開始年月</param>
    ''' <param name="endDateBox">設定期間終了年月</param>
    ''' <param name="startDate2">比較対象の開始日</param>
    ''' <param name="endDate2">比較対象の終了日</param>
    ''' <param name="cmbKubun">サービス区分</param>
    ''' <param name="syoguKsnKbn">処遇改善加算区分</param>
    ''' <remarks></remarks>
    Private Sub CheckSyoguKsnKbnDpl(ByVal startDateBox As GrapeCity.Win.Editors.GcDateTime, _
                                    ByVal endDateBox As GrapeCity.Win.Editors.GcDateTime, _
                                    ByVal startDate2 As String, ByVal endDate2 As String, _
                                    ByVal cmbKubun As GrapeCity.Win.Editors.GcComboBox, ByVal syoguKsnKbn As String)
        ' Both period ends are converted into the same string form as startDate2 and endDate2,
        ' because the overlap test compares them as strings and so depends on that form sorting in
        ' date order.
        Dim startDate As String = DateUtil.ToDominicalDate(startDateBox.Text, True)
        Dim endDate As String = DateUtil.ToDominicalDate(endDateBox.Text, False)

        ' Overlap holds if the other period's end falls in (startDate, endDate], or this end falls
        ' in (startDate2, endDate2]. For example, with this period 4 to 9 and the other 6 to 12,
        ' endDate 9 lies in (6, 12], so they overlap. With the other period 10 to 12, neither end
        ' falls inside the other range, so there is no clash.
        If (endDate2.CompareTo(startDate) > 0 And endDate2.CompareTo(endDate) <= 0) OrElse _
            (endDate.CompareTo(startDate2) > 0 And endDate.CompareTo(endDate2) <= 0) Then
            ' An overlap is an error only when the category selected in icmb_Kubun equals
            ' syoguKsnKbn; cmbKubun is used only for colouring and as the control attached to the
            ' exception.
            If Me.icmb_Kubun.SelectedItem.SubItems(1).Value.Equals(syoguKsnKbn) Then
                startDateBox.BackColor = Color.Pink
                endDateBox.BackColor = Color.Pink
                cmbKubun.BackColor = Color.Pink
                Dim messageParams(0) As String
                ' Turns the category code into the Roman numeral that is inserted into message
                ' N155. Codes other than 14 to 17 leave the parameter unset.
                Select Case syoguKsnKbn
                    Case "14"
                        messageParams(0) = "Ⅱ"
                    Case "15"
                        messageParams(0) = "Ⅲ"
                    Case "16"
                        messageParams(0) = "Ⅳ"
                    Case "17"
                        messageParams(0) = "Ⅰ"
                End Select
                ' Throwing ends the check here, so the pink colouring stays on screen to point at
                ' the clashing inputs.
                Throw New InvalidDataException("N155", messageParams, cmbKubun)
            End If
            ' Overlapping periods under a different category are allowed, so the colours are reset
            ' exactly as in the no-overlap case.
            startDateBox.BackColor = Color.White
            endDateBox.BackColor = Color.White
            cmbKubun.BackColor = Color.White
        Else
            startDateBox.BackColor = Color.White
            endDateBox.BackColor = Color.White
            cmbKubun.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub init()
        ' Only the KaigoKanrehiRyutuHosyo tab shows the master button; any other tab value leaves
        ' its visibility unchanged.
        Select Case sogojigyoTab
            Case EnterpriseServiceType.JigyoSyoReportService
                Me.btn_DispMaster.Visible = False
            Case EnterpriseServiceType.KaigoKanrehiRyutuHosyo
                Me.btn_DispMaster.Visible = True
            Case EnterpriseServiceType.KaigoYobouShien
                Me.btn_DispMaster.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' 種類コード、カテゴリ項目によるDataFilter
    ''' </summary>
    ''' <param name="serviceKinds">サービス種類コレクション</param>
    ''' <remarks></remarks>
    Private Sub kindDataFilter(ByRef serviceKinds As IList)
        ' Starts from an empty list, so a tab value that matches no Case leaves the kind combo
        ' empty.
        Dim kinds As IList = New ArrayList()
        Select Case sogojigyoTab
            Case Is = EnterpriseServiceType.JigyoSyoReportService '総合事業
                ' Each tab keeps its own set of kind codes: A1 and A5 here, A2, A6 and AF for the
                ' training-course tab, and A3 to A9 plus AA to AE for preventive support.
                kinds = serviceKinds.Cast(Of Object).Where(Function(kind) _
                CType(kind, ServiceKind).GetServiceKindCode() = "A1" Or CType(kind, ServiceKind).GetServiceKindCode() = "A5").ToList()
            Case Is = EnterpriseServiceType.KaigoKanrehiRyutuHosyo '介護職員初任者研修課程
                kinds = serviceKinds.Cast(Of Object).Where(Function(kind) _
                CType(kind, ServiceKind).GetServiceKindCode() = "A2" Or CType(kind, ServiceKind).GetServiceKindCode() = "A6" _
                Or CType(kind, ServiceKind).GetServiceKindCode() = "AF").ToList()
            Case Is = EnterpriseServiceType.KaigoYobouShien '介護予防支援(地域包括支援センター)
                kinds = serviceKinds.Cast(Of Object).Where(Function(kind) _
                CType(kind, ServiceKind).GetServiceKindCode() = "A3" Or CType(kind, ServiceKind).GetServiceKindCode() = "A4" _
                Or CType(kind, ServiceKind).GetServiceKindCode() = "A7" Or CType(kind, ServiceKind).GetServiceKindCode() = "A8" _
                Or CType(kind, ServiceKind).GetServiceKindCode() = "A9" Or CType(kind, ServiceKind).GetServiceKindCode() = "AA" _
                Or CType(kind, ServiceKind).GetServiceKindCode() = "AB" Or CType(kind, ServiceKind).GetServiceKindCode() = "AC" _
                Or CType(kind, ServiceKind).GetServiceKindCode() = "AD" Or CType(kind, ServiceKind).GetServiceKindCode() = "AE").ToList()
        End Select
        ' Replacing the caller's reference is what makes the filtered list visible to
        ' SetServiceKindData.
        serviceKinds = kinds
    End Sub

    ''' <summary>
    ''' 整体Controlの使用可不可設定です。
    ''' </summary>
    ''' <param name="flag">使用可不可</param>
    ''' <remarks></remarks>
    Private Sub setEnable(ByVal flag As Boolean)
        ' Switches every input on the registration panel at once, including the second rate box
        ' and both benefit fields, whatever their earlier per-kind state was.
        Me.grp_Touroku.Enabled = flag
        Me.icmb_Code.Enabled = flag
        Me.ied_Code.Enabled = flag
        Me.ied_ServiceRyakusyo.Enabled = flag
        Me.inm_Tani.Enabled = flag
        Me.idt_KikanStart.Enabled = flag
        Me.idt_KikanEnd.Enabled = flag
        Me.chk_Jigyotaisyousya.Enabled = flag
        Me.chk_Shien1.Enabled = flag
        Me.chk_Shien2.Enabled = flag
        Me.icmb_Tani.Enabled = flag
        Me.inm_Kaisu.Enabled = flag
        Me.icmb_KaisuuLmtTrm.Enabled = flag
        Me.inm_Rate.Enabled = flag
        Me.rdo_Taisyo2.Enabled = flag
        Me.rdo_Taisyogai2.Enabled = flag
        Me.inm_Rate2.Enabled = flag
        Me.inm_Kyufuritsu.Enabled = flag
        Me.inm_RiyosyaFtnGaku.Enabled = flag

        ' The category combo is disabled afterwards even when flag is True, because its value
        ' comes from the sample service and not from user input.
        Call Me.setKubunDisable()
    End Sub

    ''' <summary>
    ''' 整体Controlの使用可不可設定です。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setEnableMinashi()
        ' Of the three mode helpers below, only the standalone one shows the master button; none
        ' of them changes any input's enabled state.
        Me.btn_DispMaster.Visible = False
    End Sub
    ''' <summary>
    ''' 整体Controlの使用可不可設定です。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setEnableAlone()
        Me.btn_DispMaster.Visible = True
    End Sub
    ''' <summary>
    ''' 整体Controlの使用可不可設定です。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setEnableFixed()
        Me.btn_DispMaster.Visible = False
    End Sub

    ''' <summary>
    ''' BoolとIntの変换
    ''' </summary>
    ''' <param name="flag">boolフラグ</param>
    ''' <returns>対照のint値</returns>
    ''' <remarks></remarks>
    Private Function boolToInt(ByVal flag As Boolean) As Integer
        If flag Then
            Return 1
        Else
            Return 0
        End If
    End Function
#End Region

#Region "インタフェース実装"
    Private Sub chk_Abbreviate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Abbreviate.CheckedChanged
        ' Ticking the abbreviate box selects the unit whose code is "03", and unticking it clears
        ' the unit selection.
        If Me.chk_Abbreviate.Checked = True Then
            Me.icmb_Tani.SelectedIndex = Me.GetSelectedComboIndex(Me.icmb_Tani, "03")
        Else
            Me.icmb_Tani.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' were回数limit等、DataSetting
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetKaisuuLmtTrmData()
        ' Loaded only while empty, in the same way as SetCalcUnitData, with the code kept in
        ' sub-item 1.
        If Me.icmb_KaisuuLmtTrm.Items.Count > 0 Then
            Return
        End If

        ' サービスコントローラー呼出
        Dim serviceData As New ServiceMasterDataController()
        Dim limits As IList = serviceData.GetKaisuuLmtTrms()
        Me.icmb_KaisuuLmtTrm.Clear()
        Me.icmb_KaisuuLmtTrm.SelectedIndex = -1
        Dim limit As CodeName

        For Each limit In limits
            Dim indexx As Integer = Me.icmb_KaisuuLmtTrm.Items.Add(limit.GetName())
            Me.icmb_KaisuuLmtTrm.Items(indexx).SubItems.Add(limit.GetCode())
        Next
    End Sub

    ''' <summary>
    ''' 2―1.サービス区分Data設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetKubunData()
        ' Loaded only while empty, so a later change of the selected kind does not reload the
        ' categories through this method.
        If Me.icmb_Kubun.Items.Count > 0 Then
            Return
        End If

        ' 特定入所者Data取得
        Dim serviceData As New ServiceMasterDataController()
        Dim kubuns As IList
        Try
            ' The categories depend on the selected service kind code.
            kubuns = serviceData.GetSpecialSettings(Me.GetSelectedServiceKind().GetServiceKindCode())
        Catch ex As Exception
            ' If reading the selected kind or fetching its settings throws for any reason, the A1
            ' settings are loaded instead, so the combo is never left unfilled.
            kubuns = serviceData.GetSpecialSettings("A1")
        End Try

        ' サービス区分クリア
        Me.icmb_Kubun.Clear()
        Me.icmb_Kubun.SelectedIndex = -1

        ' サービス区分設定
        Dim kubun As CodeName
        For Each kubun In kubuns
            Dim indexx As Integer = Me.icmb_Kubun.Items.Add(kubun.GetName())
            Me.icmb_Kubun.Items(indexx).SubItems.Add(kubun.GetCode())
        Next
    End Sub

    ''' <summary>
    ''' 2―3-1.サービスコードボックスLeaveイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ied_Code_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_Code.Leave
        ' The sample lookup runs only for the general enterprise tab and the training-course tab;
        ' on the preventive-support tab, leaving this field does nothing.
        If Me.sogojigyoTab = EnterpriseServiceType.JigyoSyoReportService OrElse Me.sogojigyoTab = EnterpriseServiceType.KaigoKanrehiRyutuHosyo Then
            Call Me.findSampleService()

        End If
    End Sub

    ''' <summary>
    ''' 2―4―10:were回数limit等ボックスKeyDownイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub icmb_KaisuuLmtTrm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KaisuuLmtTrm.KeyDown
        ' Delete clears the selection, so the optional count-limit term can be emptied from the
        ' keyboard.
        If e.KeyCode = Keys.Delete Then
            Me.icmb_KaisuuLmtTrm.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' サンプル検索処理ESC_サービスコード
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub findSampleService()
        Dim entity As CareService
        Dim serviceMaterC As New ServiceMasterController()

        ' The lookup needs a selected kind, a non-empty code and a start date, and clears the
        ' category combo if any of them is missing; this also keeps GetSelectedServiceKind from
        ' being reached with no selection.
        If Me.icmb_Code.SelectedIndex < 0 OrElse _
            Me.ied_Code.Text.Equals(String.Empty) OrElse _
            Not (Me.idt_KikanStart.Value.HasValue) Then
            Call serviceMaterC.clearSample(Me.icmb_Kubun)
            Return
        End If

        entity = getSampleServiceEntity()

        ' The lookup is done in two stages: first the code alone must match, and then the code
        ' together with the start. Either stage returning nothing clears the categories and stops.
        Dim sampleServices As IList = serviceMaterC.getSampleServicesByCode(entity)
        If sampleServices.Count = 0 Then
            serviceMaterC.clearSample(Me.icmb_Kubun)
            Return
        End If

        Dim sampleServicesByStart As IList = serviceMaterC.getSampleServicesByCodeAndStart(entity)
        If sampleServicesByStart.Count = 0 Then
            serviceMaterC.clearSample(Me.icmb_Kubun)
            Return
        End If

        ' When several samples match both code and start, the first one in the returned order is
        ' used.
        Dim sampleService As CareService = CType(sampleServicesByStart.Item(0), CareService)

        Call Me.SetSampleService(sampleService)

        ' Only when the end field still shows the fixed text compared here is it replaced by the
        ' sample's end date; an end the user has already changed is kept.
        If Me.idt_KikanEnd.Text.Equals("平成99年12月") Then
            Me.idt_KikanEnd.Number = DateUtil.ToNumberDate(sampleService.GetEndDate())
        End If
        ' Both rate boxes are locked after a sample is applied, so the rates copied from it cannot
        ' be edited.
        Me.inm_Rate.Enabled = False
        Me.inm_Rate2.Enabled = False
    End Sub

    ''' <summary>
    ''' サンプルサービスにより設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSampleService(ByVal service As CareService)

        ' サービス区分Clear
        Me.icmb_Kubun.Items.Clear()

        ' 特定入所者Data設定
        Dim serviceData As New ServiceMasterDataController()
        ' The controller rebuilds the category list from this service, and the matching entry is
        ' then selected.
        serviceData.addItemForService(service, Me.icmb_Kubun)
        ' A result of -1 means the service has no matching category. In that case its unitage is
        ' treated as plain units and goes to inm_Tani; otherwise it is a rate and goes to
        ' inm_Rate.
        Me.icmb_Kubun.SelectedIndex = Me.GetSelectedSpecialSettingsComboIndex(Me.icmb_Kubun, service)

        '介護保険-一般(サービス区分なし)の場合
        If Me.icmb_Kubun.SelectedIndex = -1 Then
            Me.inm_Tani.Value = service.GetUnitage()

        Else
            Me.inm_Rate.Value = service.GetUnitage()

        End If
        ' Categories 15 and 16, which CheckSyoguKsnKbnDpl reports as Ⅲ and Ⅳ, also fill the second
        ' rate box from the service's separate processing-improvement unitage.
        If Me.icmb_Kubun.SelectedIndex <> -1 AndAlso _
            (Me.icmb_Kubun.SelectedItem.SubItems(1).Value().ToString().Equals("15") _
            OrElse Me.icmb_Kubun.SelectedItem.SubItems(1).Value().ToString().Equals("16")) Then
            '給付率２を選択した場合、給付率２要素に単位数<SERVICE>.<UNITAGE_SYOGU_KSN>を設定
            Me.inm_Rate2.Value = service.GetUnitageSyoguksn()

        End If

        ' The category is locked whether or not a match was found, matching setKubunDisable.
        Me.icmb_Kubun.Enabled = False

    End Sub
    Private Sub SetSampleServiceModel(ByVal service As CareService)

        ' Only kinds A1, A5, A2 and A6 lock the category here; other kinds leave its enabled state
        ' as it was.
        Select Case service.GetServiceKindCode()
            Case "A1", "A5", "A2", "A6"
                Me.icmb_Kubun.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' 2―4―1.設定期間開始年月ボックスLeaveイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub idt_KikanStart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles idt_KikanStart.Leave
        ' Reuses the code-field handler so that changing the start date also refreshes the sample
        ' service.
        Call Me.ied_Code_Leave(sender, e)
    End Sub

    ''' <summary>
    ''' ほかのレベルの同じサービスコードより加算チェック
    ''' </summary>
    ''' <param name="serviceKindItemCode">種類コードサービス表示</param>
    ''' <param name="selectedServiceKind">種類Entity</param>
    ''' <param name="dataModel">Sheet</param>
    ''' <param name="i">Spread模型の行番号</param>
    ''' <returns>排他か</returns>
    ''' <remarks></remarks>
    Private Function checkDitto(ByVal serviceKindItemCode As String, ByVal selectedServiceKind As ServiceKind, _
                                ByVal dataModel As FarPoint.Win.Spread.Model.ISheetDataModel, ByVal i As Integer) As Boolean
        ' Row i is read from columns 1 (start), 4 (end) and 7 (insurance number); each cell needs
        ' a value, because ToString is called on it directly.
        Dim startV As String = DateUtil.ToDominicalDate(dataModel.GetValue(i, 1).ToString(), True)
        Dim endV As String = DateUtil.ToDominicalDate(dataModel.GetValue(i, 4).ToString(), False)
        Dim rowInsuranceNo As String = dataModel.GetValue(i, 7).ToString()
        ' The row key must equal the selected kind code, a hyphen and the code text, for example
        ' kind A1 with code 1234 gives "A1-1234". The row period is then tested for overlap with
        ' the form's period using the same rule as CheckSyoguKsnKbnDpl.
        If serviceKindItemCode.Equals(selectedServiceKind.GetServiceKindCode() & "-" & Me.ied_Code.Text) Then
            'EndDateがIedDateよりBig And  EndDateがIedDateのEnd日付より小さい
            'EndDateがIdtDateのEnd日付よりBig And  EndDateがStartDateより小さい
            If (endV.CompareTo(DateUtil.ToDominicalDate(Me.idt_KikanStart.Text(), True)) > 0 And _
                endV.CompareTo(DateUtil.ToDominicalDate(Me.idt_KikanEnd.Text(), False)) <= 0) OrElse _
               (DateUtil.ToDominicalDate(Me.idt_KikanEnd.Text(), False).CompareTo(startV) > 0 And _
                DateUtil.ToDominicalDate(Me.idt_KikanEnd.Text(), False).CompareTo(endV) <= 0) Then
                ' Returns True only when the key matches, the periods overlap and the row belongs
                ' to the same insurance number held in insuranceNo; any other row gives False.
                If rowInsuranceNo.Equals(insuranceNo) Then
                    Return True
                End If

            End If
        End If
        Return False

    End Function
#End Region

    ''' <summary>
    ''' 給付率、利用者負担割合、支給限度額入力設定
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub setRateEnable()
        ' Only the general enterprise tab switches between these two fields; on other tabs their
        ' state is left unchanged.
        If Me.sogojigyoTab = EnterpriseServiceType.JigyoSyoReportService Then
            ' Type "1" enables the benefit rate and any other type enables the user-charge amount.
            ' The field that is switched off is set to 0, so only one of the two ever carries a
            ' value.
            If Me.GetSelectedServiceKind.GetSogoRateGakuType.Equals("1") Then
                'LmtGaku
                Me.inm_Kyufuritsu.Enabled = True
                Me.inm_RiyosyaFtnGaku.Enabled = False
                Me.inm_RiyosyaFtnGaku.Value = 0
            Else
                'Rate
                Me.inm_Kyufuritsu.Enabled = False
                Me.inm_Kyufuritsu.Value = 0
                Me.inm_RiyosyaFtnGaku.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The category combo is never user-editable in this control, so setEnable calls this after
    ''' enabling everything else.
    ''' </summary>
    Private Sub setKubunDisable()
        Me.icmb_Kubun.Enabled = False

    End Sub

    ''' <summary>
    ''' サンプルサービス検索Entityを設定します。
    ''' </summary>
    ''' <returns>サンプルサービス検索Entity</returns>
    ''' <remarks></remarks>
    Private Function getSampleServiceEntity() As CareService
        ' Builds the search key for the sample lookup: the selected kind, the typed code and both
        ' period ends in the same converted form used by the overlap checks.
        Dim entity As New CareService
        entity.SetServiceKindCode(GetSelectedServiceKind().GetServiceKindCode())
        entity.SetServiceItemCode(Me.ied_Code.Text)
        entity.SetStartDate(DateUtil.ToDominicalDate(Me.idt_KikanStart.Text, True))
        entity.SetEndDate(DateUtil.ToDominicalDate(Me.idt_KikanEnd.Text, False))
        Return entity
    End Function

    ''' <summary>
    ''' 2―5―1　漢字エラーチェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ied_ServiceRyakusyo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_ServiceRyakusyo.Leave
        ' Checks the abbreviation for disallowed characters as soon as the field loses focus.
        Call UIDataValidator.CheckUnicodeCharacterInclude(sender)

    End Sub
    ''' <summary>
    ''' 給付率、利用者負担割合、支給限度額必須項目
    ''' </summary>
    ''' <param name="control">入力欄</param>
    ''' <remarks></remarks>
    Private Sub checkRequire(ByVal control As GrapeCity.Win.Editors.EditBase)

        ' Disabled fields are skipped, so fields switched off by setRateEnable or
        ' setTaisyoTaisyogai2Enable are never required. A control of a type not listed here is not
        ' checked.
        If control.Enabled Then
            If TypeOf control Is GrapeCity.Win.Editors.GcComboBox Then
                Call UIDataValidator.CheckRequire(CType(control, GrapeCity.Win.Editors.GcComboBox))
            End If
            If TypeOf control Is GrapeCity.Win.Editors.GcTextBox Then
                Call UIDataValidator.CheckRequire(CType(control, GrapeCity.Win.Editors.GcTextBox))
            End If
            If TypeOf control Is GrapeCity.Win.Editors.GcDateTime Then
                Call UIDataValidator.CheckRequire(CType(control, GrapeCity.Win.Editors.GcDateTime))
            End If
            If TypeOf control Is GrapeCity.Win.Editors.GcNumber Then
                Call UIDataValidator.CheckRequire(CType(control, GrapeCity.Win.Editors.GcNumber))
            End If
        End If
    End Sub

    ''' <summary>
    ''' 2―4―9:対象・対象外２をabledする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setTaisyoTaisyogai2Enable()

        ' Reads the ServiceKind stored in sub-item 1, so a kind must already be selected.
        Dim selectedServiceKindCode As String = CType(icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind).GetServiceKindCode
        Dim masterController As New ServiceMasterController()

        ' For preventive support, kinds A9 to AE force the "not covered" option and lock the
        ' group, while all other kinds unlock it and select "covered".
        If Me.sogojigyoTab = EnterpriseServiceType.KaigoYobouShien Then
            '介護予防支援(地域包括支援センター)
            Select Case selectedServiceKindCode
                Case "A9", "AA", "AB", "AC", "AD", "AE"
                    Me.lbl_Shikyugendogaku.Enabled = False
                    Me.grp_TaisyoTaisyogai2.Enabled = False
                    Me.rdo_Taisyogai2.Checked = True
                Case Else
                    Me.lbl_Shikyugendogaku.Enabled = True
                    Me.grp_TaisyoTaisyogai2.Enabled = True
                    Me.rdo_Taisyo2.Checked = True
            End Select
        ElseIf Me.sogojigyoTab = EnterpriseServiceType.KaigoKanrehiRyutuHosyo Then
            ' On the training-course tab the group changes only when IsImported(False) is false;
            ' otherwise the current state is kept. AF forces "not covered", and other kinds only
            ' unlock the group without changing the choice.
            If selectedServiceKindCode.Equals("AF") Then
                If Not masterController.IsImported(False) Then
                    Me.lbl_Shikyugendogaku.Enabled = False
                    Me.grp_TaisyoTaisyogai2.Enabled = False
                    Me.rdo_Taisyogai2.Checked = True
                End If
            Else
                If Not masterController.IsImported(False) Then
                    Me.lbl_Shikyugendogaku.Enabled = True
                    Me.grp_TaisyoTaisyogai2.Enabled = True
                End If
            End If
        End If

    End Sub
End Class
End Namespace
