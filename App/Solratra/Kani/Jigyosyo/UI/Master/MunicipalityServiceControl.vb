' Edits one municipality benefit service record. Two combo boxes are filled from
' ServiceMasterDataController: service kinds whose IsMunicipalityBenefit is true, and calculation
' units. SetService loads an existing CareService into the fields, CheckData validates the fields
' and checks their date range against list rows with the same key, and AssembleCareService builds
' a new CareService from the fields. The default, insert and update mode methods decide which
' groups and fields are enabled and reset background colours. The regist flag behind CanRegist is
' cleared by ClearGrpTouroku and set true only when CheckData reaches its end.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.Controller.Master

Namespace Solratra.Kani.Jigyosyo.UI.Master
Public Class MunicipalityServiceControl
    Implements IServiceRegister


#Region "属性"
    ''' <summary>
    ''' Backs CanRegist. ClearGrpTouroku sets it False and it becomes True only on the last line of
    ''' CheckData, so any check that throws leaves it False.
    ''' </summary>
    Private regist As Boolean = False
#End Region

#Region "コンストラクタ"
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
#End Region

#Region "メソッド"
#Region "イベントハンドラ"
    '----
    '機能：フォームロードイベント

    Private Sub CommunityServiceControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' When the control is hosted in the designer, the controller call that loads units is
        ' skipped.
        If Me.DesignMode Then Exit Sub

        Try

            ' SetCalcUnitData returns at once if the unit combo already has items, so a repeated
            ' Load does not add duplicate entries.
            Call SetCalcUnitData()

        Catch ex As Business.BusinessException
            ' Only BusinessException is caught and shown in a dialog; any other exception goes on
            ' to the caller.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub 'CommunityServiceControl_Load

    '----
    '機能：サービス項目変更イベント

    Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged

        ' Clearing the combo (ClearGrpTouroku, the Delete key, or a kind code that SetService
        ' cannot find) raises this event with no item selected; exiting here keeps the field
        ' states set by the mode methods.
        If icmb_Code.SelectedItem Is Nothing Then

            Exit Sub

        End If

        Try

            ' Only enables fields; values already entered are kept.
            Call SetServiceMode()

        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub 'icmb_Code_SelectedIndexChanged


    '----
    '機能：算定単位選択イベント

    Private Sub icmb_Tani_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Tani.SelectedIndexChanged

        ' With no unit selected, the count field is made editable. Selecting a unit leaves its
        ' enabled state as it was.
        If icmb_Tani.SelectedItem Is Nothing Then
            inm_Kaisu.Enabled = True
            Exit Sub
        End If

    End Sub 'icmb_Tani_SelectedIndexChanged

    '----
    '機能：サービス項目KeyDownイベント(DELでクリア)

    Private Sub icmb_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Code.KeyDown
        'DELキーが押された場合
        If e.KeyCode = Keys.Delete Then
            ' Setting -1 raises SelectedIndexChanged, which exits on the Nothing check.
            ' SetInsertMode then clears the whole entry group, so Delete here discards all input,
            ' not just the service item.
            icmb_Code.SelectedIndex = -1
            '追加モードに設定
            SetInsertMode()
        End If
    End Sub

    '----
    '機能：算定単位KeyDownイベント(DELでクリア)

    Private Sub icmb_Tani_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Tani.KeyDown
        'DELキーが押された場合
        If e.KeyCode = Keys.Delete Then
            ' Only the unit selection is cleared; other fields keep their values.
            icmb_Tani.SelectedIndex = -1
            '算定単位数を入力可
            inm_Kaisu.Enabled = True
        End If
    End Sub
    '----
    '機能:数量にマイナスが入力されないようにする
    Private Sub inm_Kaisu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Kaisu.KeyPress

        ' Only a typed '-' character is swallowed. Values that are pasted or set in code are not
        ' filtered here.
        Select Case e.KeyChar.ToString '押されたキーの取得
            Case "-"
                e.Handled = True
        End Select
    End Sub
#End Region
#Region "IServiceRegister実装"
    '----
    '機能：サービス提供種別　市町村特別給付を返却する。
    '引数：なし

    Friend Function GetServiceType() As Business.Master.TO.ServiceType Implements IServiceRegister.GetServiceType

        ' Fixed type that identifies this control to the IServiceRegister caller.
        Return Business.Master.TO.ServiceType.Municipality

    End Function 'GetServiceType

    Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist

        ' True only after CheckData has finished with no throw, and no ClearGrpTouroku has run
        ' since then.
        Return Me.regist

    End Function 'CanRegist


    '----
    '機能：規定モードに設定する
    '文法：Public Sub SetDefaultMode()
    '戻値：なし

    Friend Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode

        '登録欄クリア
        Me.ClearGrpTouroku()

        '表示さなくする
        Me.grp_Touroku.Enabled = False

        'テキストボックスの背景色をデフォルトに
        Call Me.SetAllControlBackColor(Color.White)

        'ラジオボタンのみ別色
        Call Me.SetRadioButtonBackgroundColor(Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)))

    End Sub 'SetDefaultMode

    '----
    '機能：変更モードに設定する
    '引数：なし

    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode

        'グループへの入力を可能にする
        Me.grp_Touroku.Enabled = True

        'サービス種類・項目を入力不可にする
        Me.icmb_Code.Enabled = False
        ' Kind, item code and start date are locked in update mode. CheckData's editing branch
        ' relies on this: it skips the list row whose start date equals the form's start date, and
        ' treats that row as the record being edited.
        Me.ied_Code.Enabled = False

        'サービス名称を入力可能にする
        Me.ied_ServiceRyakusyo.Enabled = True


        ' Keeping the start date fixed lets CheckData recognise the edited row by its start date.
        Me.idt_KikanStart.Enabled = False

        '各コントロールをデフォルト色にする
        Call Me.SetAllControlBackColor(Color.White)
        ' Update and insert modes paint the radio buttons white. Default mode uses the light green
        ' RGB(192,255,192).
        Call Me.SetRadioButtonBackgroundColor(Color.White)

    End Sub 'SetUpdateMode


    '----
    '機能：追加モードに設定する
    '引数：なし

    Friend Sub SetInsertMode() Implements IServiceRegister.SetInsertMode

        '登録欄クリア
        Me.ClearGrpTouroku()

        '表示する
        Me.grp_Touroku.Enabled = True
        ' These groups are enabled here as well as in SetServiceMode, so insert mode is usable
        ' before a service item is chosen.
        Me.grp_Hihokensya.Enabled = True
        Me.grp_Santei.Enabled = True
        Me.grp_Option.Enabled = True
        Me.inm_Kaisu.Enabled = True

        'ラベルの表示を決定する
        Me.lbl_ShuruiCode.Enabled = True
        Me.lbl_KomokuCode.Enabled = True
        Me.lbl_Ryakusyo.Enabled = True
        Me.lbl_NengetsuKikan.Enabled = True


        'コントロールを入力可能にする
        '(摘要欄記載条件を除く)
        Me.ied_ServiceRyakusyo.Enabled = True
        Me.idt_KikanEnd.Enabled = True
        Me.icmb_Code.Enabled = True
        Me.ied_Code.Enabled = True
        Me.idt_KikanStart.Enabled = True
        ' The remarks-condition combo stays disabled. AssembleCareService always writes an empty
        ' remarks condition whatever it holds.
        Me.icmb_Jyoken.Enabled = False


        '各コントロールをデフォルト色にする
        Call Me.SetAllControlBackColor(Color.White)
        Call Me.SetRadioButtonBackgroundColor(Color.White)


        'フォーカスを移動
        Me.ActiveControl = Me.icmb_Code

    End Sub 'SetInsertMode

    '----
    '機能：サービス種類選択時の入力状態を設定する
    '引数：なし

    Private Sub SetServiceMode()

        '入力項目を入力可能にする

        Me.grp_Hihokensya.Enabled = True
        ' Same enabling as SetInsertMode without the clear, because this runs after the user picks
        ' a service item.
        Me.grp_Santei.Enabled = True
        Me.grp_Option.Enabled = True


        Me.lbl_ShuruiCode.Enabled = True
        Me.lbl_KomokuCode.Enabled = True
        Me.lbl_Ryakusyo.Enabled = True
        Me.lbl_NengetsuKikan.Enabled = True

        'コントロールを入力可能にする
        Me.ied_ServiceRyakusyo.Enabled = True
        Me.idt_KikanEnd.Enabled = True


    End Sub 'SetServiceMode


    '----
    '機能：サービス項目名称コンボボックスにデータを設定する
    '引数：なし

    Friend Sub SetServiceKindData() Implements IServiceRegister.SetServiceKindData

        ' A new controller is created for each call; this method does not check whether the combo
        ' is already filled.
        Dim controller As New ServiceMasterDataController
        Dim serviceKinds As IList

        'データを取得する
        serviceKinds = controller.GetServiceKinds(ServiceType.Municipality)

        'データをコンボボックスに設定する
        Me.icmb_Code.Items.Clear()
        ' Any earlier selection is dropped with the old items. The resulting SelectedIndexChanged
        ' exits because no item is selected.
        Me.icmb_Code.SelectedIndex = -1

        Dim cnt As Integer
        For cnt = 0 To serviceKinds.Count - 1

            Dim serviceKind As ServiceKind = CType(serviceKinds.Item(cnt), ServiceKind)

            ' Only kinds flagged as municipality benefits are listed, even though the fetch is
            ' already limited by ServiceType.Municipality.
            If serviceKind.IsMunicipalityBenefit = True Then
                ' Displayed as "code：name". The ServiceKind object is stored as SubItems(1), which
                ' SetService and GetSelectedServiceKind read back.
                Dim addIndex As Integer = Me.icmb_Code.Items.Add(serviceKind.GetServiceKindCode & "：" & serviceKind.GetServiceKindName)
                Me.icmb_Code.Items(addIndex).SubItems.Add(serviceKind)
            End If

        Next cnt

    End Sub 'SetServiceKindData


    '----
    '機能：登録欄のクリアを行う
    '引数：なし

    Friend Overridable Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku

        'サービス項目
        Me.icmb_Code.SelectedIndex = -1

        'サービス項目コード
        Me.ied_Code.Text = String.Empty

        '略称
        Me.ied_ServiceRyakusyo.Text = String.Empty

        '単位数
        Me.inm_Tani.Value = 0

        '適用年月期間

        '開始・終了
        Me.idt_KikanStart.Number = 20051001000000
        ' Start and end dates are reset in the same 14-digit Number form that SetService writes.
        Me.idt_KikanEnd.Number = 20871231000000

        '対象者
        '要支援１、要支援２、要介護１、要介護２、要介護３、
        '要介護4、要介護5、非該当

        'チェックをOFFにする
        Me.chk_Shien1.Checked = False
        Me.chk_Shien2.Checked = False
        Me.chk_Kaigo1.Checked = False
        Me.chk_Kaigo2.Checked = False
        Me.chk_Kaigo3.Checked = False
        Me.chk_Kaigo4.Checked = False
        Me.chk_Kaigo5.Checked = False
        Me.chk_Higaito.Checked = False

        '算定
        '算定単位
        Me.icmb_Tani.SelectedIndex = -1
        '限度単位
        Me.inm_Kaisu.Value = 0

        'その他
        Me.rdo_Taisyogai1.Checked = True


        ' Clearing the fields cancels any earlier successful CheckData, so CanRegist reports False
        ' until the next check passes.
        Me.regist = False

    End Sub 'ClearGrpTouroku

    '----
    '機能：各テキストボックスの背景色を設定する
    '引数：なし

    Friend Sub SetAllControlBackColor(ByVal color As Color) Implements IServiceRegister.SetAllControlBackColor

        ' Covers text, number, date and combo fields only. Checkboxes are not coloured, and radio
        ' buttons are coloured by SetRadioButtonBackgroundColor.
        Me.icmb_Code.BackColor = color
        Me.ied_Code.BackColor = color
        Me.ied_ServiceRyakusyo.BackColor = color
        Me.inm_Tani.BackColor = color
        Me.idt_KikanStart.BackColor = color
        Me.idt_KikanEnd.BackColor = color
        Me.icmb_Tani.BackColor = color
        Me.inm_Kaisu.BackColor = color

    End Sub 'SetAllControlBackColor

    '----
    '機能：サービスパラメータをもとに、コントロールの初期設定を行う
    '文法：Sub SetService( ByVal service As Business.Master.TO.CareService )
    '引数：service    CareService
    '戻値：なし

    Friend Overridable Sub SetService(ByVal service As CareService) Implements IServiceRegister.SetService

        'サービス項目名称のindexを設定する
        Me.icmb_Code.SelectedIndex = -1

        Dim cnt As Integer
        Dim controlConfiguration As ServiceControlConfiguration

        ' Linear search by kind code. If no item matches, the combo stays at -1.
        ' SetServiceKindData must have filled the combo first, or nothing can match.
        For cnt = 0 To Me.icmb_Code.Items.Count - 1

            Dim serviceKind As ServiceKind = CType(Me.icmb_Code.Items(cnt).SubItems(1).Value, ServiceKind)

            If serviceKind.GetServiceKindCode.Equals(service.GetServiceKindCode) Then

                Me.icmb_Code.SelectedIndex = cnt

                Exit For

            End If

        Next cnt

        'サービス項目コード
        Me.ied_Code.Text = service.GetServiceItemCode()

        '略称
        Me.ied_ServiceRyakusyo.Text = service.GetServiceName()

        '単位数
        '種類が、数量の場合は設定しない
        If service.GetUnitageType.Equals("03") = False Then
            ' When the unitage type is "03", inm_Tani is not written and keeps whatever value it
            ' held before this call.
            Me.inm_Tani.Value = CDec(service.GetUnitage())
        End If


        '適用年月期間

        'サービス期間開始
        Me.idt_KikanStart.Number = DateUtil.ToNumberDate(service.GetStartDate)
        'サービス期間終了
        Me.idt_KikanEnd.Number = DateUtil.ToNumberDate(service.GetEndDate)


        '対象者
        Me.chk_Shien1.Checked = service.GetNeedOfSupport1.Equals("1")
        ' Only the exact string "1" checks a box; any other value, including an empty one, leaves
        ' it unchecked.
        Me.chk_Shien2.Checked = service.GetNeedOfSupport2.Equals("1")
        Me.chk_Kaigo1.Checked = service.GetNeedOfCare1.Equals("1")
        Me.chk_Kaigo2.Checked = service.GetNeedOfCare2.Equals("1")
        Me.chk_Kaigo3.Checked = service.GetNeedOfCare3.Equals("1")
        Me.chk_Kaigo4.Checked = service.GetNeedOfCare4.Equals("1")
        Me.chk_Kaigo5.Checked = service.GetNeedOfCare5.Equals("1")
        Me.chk_Higaito.Checked = service.GetNonSupport.Equals("1")


        '算定
        '算定単位
        '限度単位
        Me.icmb_Tani.SelectedIndex = GetSelectedComboIndex(Me.icmb_Tani, service.GetCalcUnit)
        ' GetSelectedComboIndex returns -1 when no unit code matches, so an unknown unit leaves
        ' the unit combo with no selection.
        Me.inm_Kaisu.Value = CDec(service.GetLimitCount())

        'その他

        'コントロールパラメータ取得
        controlConfiguration = service.GetControlConfiguration
        '摘要欄記載条件
        '対象・対象外
        Me.rdo_Taisyo1.Checked = controlConfiguration.GetServiceDayType.Equals("2")
        ' "2" selects the target button and "1" selects the excluded one. For any other value
        ' neither is set to True here.
        Me.rdo_Taisyogai1.Checked = controlConfiguration.GetServiceDayType.Equals("1")


        'フォーカスを移動
        Me.ActiveControl = Me.ied_ServiceRyakusyo


    End Sub 'SetService


    '----
    '機能：必須・数字・範囲チェック
    '文法：Sub CheckData(
    '   ByVal isNew As Boolean, ByVal editting As Boolean, ByVal dataModel As FarPoint.Win.Spread.Model.ISheetDataModel )
    '引数：dataModel    一覧モデル
    '戻値：なし

    Friend Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal dataModel As FarPoint.Win.Spread.Model.ISheetDataModel) Implements IServiceRegister.CheckData

        '項目をすべてデフォルト色に戻す
        Call Me.SetAllControlBackColor(System.Drawing.Color.White)

        'サービス種類
        UIDataValidator.CheckRequire(Me.icmb_Code)

        'サービス項目コード
        UIDataValidator.CheckRequire(Me.ied_Code)
        ' Besides being required, the item code must pass a 4-digit numeric check.
        UIDataValidator.CheckDigitNumber(Me.ied_Code, 4)

        'サービス名称
        UIDataValidator.CheckRequire(Me.ied_ServiceRyakusyo)

        '適用年月期間
        UIDataValidator.CheckRequire(Me.idt_KikanStart)
        UIDataValidator.CheckRequire(Me.idt_KikanEnd)
        ' Both ends of the period are checked against the same lower bound, and then start is
        ' checked against end.
        UIDataValidator.CheckStartRange(Me.idt_KikanStart, "20051001")
        UIDataValidator.CheckStartRange(Me.idt_KikanEnd, "20051001")
        UIDataValidator.CheckRange(Me.idt_KikanStart, Me.idt_KikanEnd)

        ' Read once before the loop. The earlier CheckRequire on icmb_Code is the check that sets
        ' this up.
        Dim selectedServiceKind As ServiceKind = GetSelectedServiceKind()
        Dim cnt As Integer
        For cnt = 0 To dataModel.RowCount - 1
            ' Column 0 holds a composite key. For kind "12" and item code "3456" the form builds
            ' "12-3456", and only rows with that exact key are compared for overlap.
            Dim serviceKindCode As String = dataModel.GetValue(cnt, 0).ToString()
            ' Columns 1 and 4 hold the row's start and end. They are converted with the same
            ' True/False flags that AssembleCareService uses for the form's dates.
            Dim sDay As String = DateUtil.ToDominicalDate(dataModel.GetValue(cnt, 1).ToString(), True)
            Dim eDay As String = DateUtil.ToDominicalDate(dataModel.GetValue(cnt, 4).ToString(), False)
            ' New record: every list row with the same key is checked for overlap with the entered
            ' period.
            If isNew Then
                If serviceKindCode.Equals(selectedServiceKind.GetServiceKindCode & "-" & Me.ied_Code.Text) Then
                    Call UIDataValidator.CheckOverlapping(Me.idt_KikanStart, Me.idt_KikanEnd, sDay, eDay)
                End If
            Else
                ' Existing record: overlap is checked only while editing, and the row whose start
                ' equals the form's start is skipped as the record itself. If neither isNew nor
                ' editting is set, no overlap check runs.
                If editting Then
                    If serviceKindCode.Equals(selectedServiceKind.GetServiceKindCode & "-" & Me.ied_Code.Text) _
                        AndAlso Not sDay.Equals(DateUtil.ToDominicalDate(Me.idt_KikanStart.Text, True)) Then
                        Call UIDataValidator.CheckOverlapping(Me.idt_KikanStart, Me.idt_KikanEnd, sDay, eDay)
                    End If
                End If
            End If
        Next

        '算定単位数
        Call UIDataValidator.CheckGreaterThan(Me.inm_Kaisu, Me.inm_Tani, "N005")

        '要件を満たしていない場合、エラーを通知する
        '対象外・非該当
        If UIDataValidator.isChecked(New CheckBox() _
                {Me.chk_Higaito, Me.chk_Shien1, Me.chk_Shien2, _
                Me.chk_Kaigo1, Me.chk_Kaigo2, Me.chk_Kaigo3, Me.chk_Kaigo4, Me.chk_Kaigo5}) = False Then

            ' At least one of the eight target-person boxes must be checked, or validation stops
            ' with message code N007 and regist stays False.
            Throw New InvalidDataException("N007")
        End If

        '単位種類
        UIDataValidator.CheckRequire(Me.icmb_Tani)

        ' Reached only if every validator above returned without throwing.
        regist = True

    End Sub 'CheckData


    '----
    '機能：サービスパラメータ返却
    '文法：Function AssembleCareService() As Business.Master.TO.CareService
    '引数：なし
    '戻値：CareService

    Friend Overridable Function AssembleCareService() As CareService Implements IServiceRegister.AssembleCareService

        '準備
        Dim service As New CareService
        ' Both configuration objects are taken from the new service itself and then receive the
        ' fixed flags set at the end of this method.
        Dim controlConfiguration As ServiceControlConfiguration = service.GetControlConfiguration
        Dim searchConfiguration As ServiceSearchConfiguration = service.GetSearchConfiguration

        '値設定
        service.SetServiceKindCode(GetSelectedServiceKind.GetServiceKindCode)                      'サービス種類コード
        service.SetServiceItemCode(Me.ied_Code.Text)                                  'サービスコード
        service.SetStartDate(DateUtil.ToDominicalDate(Me.idt_KikanStart.Text, True))            '適用期間開始
        service.SetEndDate(DateUtil.ToDominicalDate(Me.idt_KikanEnd.Text, False))                '適用期間終了
        service.SetServiceName(Me.ied_ServiceRyakusyo.Text)                     '略称
        ' CType from Decimal to Integer uses VB's round-half-to-even, so 2.5 becomes 2 and 3.5
        ' becomes 4.
        service.SetUnitage(CType(Me.inm_Tani.Value, Integer))                                '単位数
        service.SetServiceType(ServiceType.Municipality)                 'サービス提供種別
        ' With no unit selected, an empty code is stored instead of reading SubItems(1) from a
        ' missing item.
        If Me.icmb_Tani.SelectedIndex > -1 Then                                    '算定単位
            service.SetCalcUnit(CStr(Me.icmb_Tani.SelectedItem.SubItems(1).Value))
        Else
            service.SetCalcUnit(String.Empty)
        End If
        service.SetLimitCount(CType(Me.inm_Kaisu.Value, Integer))                           '限度回数
        ' Each checkbox becomes "1" or "0", the reverse of SetService, which checks a box only for
        ' "1".
        If Me.chk_Higaito.Checked Then                                             '非該当
            service.SetNonSupport("1")
        Else
            service.SetNonSupport("0")
        End If
        If Me.chk_Shien1.Checked Then                                              '要支援１
            service.SetNeedOfSupport1("1")
        Else
            service.SetNeedOfSupport1("0")
        End If
        If Me.chk_Shien2.Checked Then                                              '要支援２
            service.SetNeedOfSupport2("1")
        Else
            service.SetNeedOfSupport2("0")
        End If
        If Me.chk_Kaigo1.Checked Then                                              '要介護１
            service.SetNeedOfCare1("1")
        Else
            service.SetNeedOfCare1("0")
        End If
        If Me.chk_Kaigo2.Checked Then                                              '要介護２
            service.SetNeedOfCare2("1")
        Else
            service.SetNeedOfCare2("0")
        End If
        If Me.chk_Kaigo3.Checked Then                                              '要介護３
            service.SetNeedOfCare3("1")
        Else
            service.SetNeedOfCare3("0")
        End If
        If Me.chk_Kaigo4.Checked Then                                              '要介護４
            service.SetNeedOfCare4("1")
        Else
            service.SetNeedOfCare4("0")
        End If
        If Me.chk_Kaigo5.Checked Then                                              '要介護５
            service.SetNeedOfCare5("1")
        Else
            service.SetNeedOfCare5("0")
        End If

        ' Fixed values written for every record, whatever the form holds.
        service.SetOldMeasure("1")                                      '旧措置対象区分
        service.SetRemarksCondition(String.Empty)                   '摘要欄記載条件

        ' The target button maps to "2" and any other state to "1", matching how SetService reads
        ' the value back.
        If Me.rdo_Taisyo1.Checked Then                                              'サービス実日数区分
            controlConfiguration.SetServiceDayType("2")
        Else
            controlConfiguration.SetServiceDayType("1")
        End If

        ' The remaining supply, search and calculation flags are constants for this service type.
        controlConfiguration.SetSupplyLimitType("1")
        searchConfiguration.SetOverLossType("")
        searchConfiguration.SetSpecialAreaAdder("0")
        controlConfiguration.SetEmergencyCalcType("0")
        controlConfiguration.SetOvernightType("0")
        controlConfiguration.SetConsultationType("0")

        Return service

    End Function 'AssembleCareService
#End Region
#Region "ローカルメソッド"
    '----
    '機能：単位コンボボックスにデータを設定する
    '引数：なし

    Private Sub SetCalcUnitData()

        ' Loads only once. Later calls keep the existing items and selection.
        If Me.icmb_Tani.Items.Count > 0 Then
            Exit Sub
        End If

        Dim controller As New ServiceMasterDataController
        Dim calcUnits As IList

        'データを取得する
        calcUnits = controller.GetCalcUnits()

        'データをComboBoxに設定する
        Me.icmb_Tani.Clear()
        Me.icmb_Tani.SelectedIndex = -1
        Dim calcUnit As CodeName
        For Each calcUnit In calcUnits

            ' The unit name is the display text and the code goes in SubItems(1), where
            ' AssembleCareService and GetSelectedComboIndex look for it.
            Dim addIndex As Integer = Me.icmb_Tani.Items.Add(calcUnit.GetName())
            Me.icmb_Tani.Items(addIndex).SubItems.Add(calcUnit.GetCode())

        Next calcUnit

    End Sub 'SetCalcUnitData

    '----
    '機能：ラジオボタンの背景色を設定する
    '文法：Private Sub SetRadioButtonBackgroundColor(ByVal color As Color)
    '引数：color      設定する色
    '戻値：なし

    Private Sub SetRadioButtonBackgroundColor(ByVal color As Color)

        Me.rdo_Taisyo1.BackColor = color
        Me.rdo_Taisyogai1.BackColor = color

    End Sub 'SetRadioButtonBackgroundColor

    '----
    '機能：combo選択index返却
    '文法：Private Function GetSelectedComboIndex(
    '   ByVal combo As GrapeCity.Win.Editors.GcComboBox, ByVal value As String) As Integer
    '引数：GcComboBox
    '　　　value
    '戻値：Integer

    Private Function GetSelectedComboIndex(ByVal combo As GrapeCity.Win.Editors.GcComboBox, ByVal value As String) As Integer

        Dim cnt As Integer

        For cnt = 0 To combo.Items.Count - 1

            ' Exact, case-sensitive string comparison of the stored code. The first match wins.
            If CType(combo.Items(cnt).SubItems(1).Value, String).Equals(value) Then Return cnt

        Next cnt

        ' -1 means no selection when it is assigned to SelectedIndex.
        Return -1

    End Function 'GetSelectedComboIndex

    '----
    '機能：選択されているサービス種類を返却
    '文法：Private Function GetSelectedServiceKind() As ServiceKind
    '引数：なし
    '戻値：ServiceKind

    Private Function GetSelectedServiceKind() As ServiceKind

        ' Throws if no service item is selected, since SelectedItem is then Nothing.
        Return CType(Me.icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind)

    End Function 'GetSelectedServiceKind

    '----
    '機能：サービス名称Leaveイベント
    '文法：Private Sub ied_Leave(sender As Object, ByVal e As System.EventArgs)
    '戻値：なし

    Private Sub ied_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ied_ServiceRyakusyo.Leave
        ' Runs when focus leaves the service name field, so a bad name is reported then rather
        ' than only in CheckData.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub 'ied_Leave
#End Region
#End Region
End Class
End Namespace
