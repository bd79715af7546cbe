' Provides the entry panel for municipality-benefit services in the service master register/search
' window, implementing IServiceRegister so the window can switch it between default, insert, copy
' and update modes, load a CareService into it, validate it and read it back. The service-kind
' combo keeps a ServiceKind object in SubItems, and the unit combo keeps a code string there, each
' at the same index as its display text. SetService, CheckData and AssembleCareService all read
' these values back through that index. CheckData clears the regist flag, runs field checks and
' period checks against the window's grid, and sets the flag only if every step passes; CanRegist
' then reports that flag. AssembleCareService turns the fields into a CareService and writes
' checkbox and radio states as the same "1"/"0" and "1"/"2" codes that SetService reads.
Imports Business.Master.TO
Imports Business.Master
Imports Business.Master.HLP
Imports Business.Master.TO.ServiceFramework
Imports Business.ControlMaster.TO
Imports Business
Imports Controller.Master

Namespace UI.SCR
Public Class MunicipalityServiceControl
    Implements IServiceRegister

    ''' <summary>
    ''' Registration flag reported by CanRegist. ClearGrpTouroku and the start of CheckData set it
    ''' to False, and only the final step of a fully passed CheckData sets it to True.
    ''' </summary>
    Private regist As Boolean = False
    ''' <summary>
    ''' A single warning form is created with the control and shown again on each CheckData run that
    ''' needs the warning.
    ''' </summary>
    Private ServiceDaysWarningForm As ServiceDaysWarningForm = New ServiceDaysWarningForm()

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#Region " ボタンイベント等の実体部分 "
    ''' <summary>
    ''' The entry group starts disabled until the window picks a mode. The unit combo is filled only
    ''' at run time, because the designer has no data controller to call.
    ''' </summary>
    Private Sub MunicipalityServiceControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grp_Touroku.Enabled = False

        If Not DesignMode Then
            Try
                SetCalcUnitData()
            Catch ex As Business.BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The handler does nothing when the selection is cleared to -1, which ClearGrpTouroku,
    ''' SetServiceKindData and SetService all do, so clearing never re-enables the detail groups.
    ''' </summary>
    Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged
        If icmb_Code.SelectedItem IsNot Nothing Then
            Try
                SetServiceMode()
            Catch ex As Business.BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' When the unit selection is cleared, inm_Kaisu is enabled again. Picking a unit changes
    ''' nothing here.
    ''' </summary>
    Private Sub icmb_Tani_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Tani.SelectedIndexChanged

        If icmb_Tani.SelectedItem Is Nothing Then
            inm_Kaisu.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The Delete key both clears the service kind and resets the whole panel into insert mode,
    ''' because SetInsertMode calls ClearGrpTouroku.
    ''' </summary>
    Private Sub icmb_Code_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Code.KeyDown
        If e.KeyCode = Keys.Delete Then
            icmb_Code.SelectedIndex = -1
            SetInsertMode()
        End If
    End Sub
    ''' <summary>
    ''' The minus key is swallowed so a negative value cannot be typed into inm_Kaisu by hand.
    ''' </summary>
    Private Sub inm_Kaisu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles inm_Kaisu.KeyPress
        Dim KeyCharStr As String = e.KeyChar.ToString()
        If KeyCharStr = "-" Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region " インターフェイス実装 "
    ''' <summary>
    ''' 介護サービスタイプを取得します。
    ''' </summary>
    ''' <remarks>介護サービスマスタ登録・検索ウィンドウで使用します。</remarks>
    Friend Function GetServiceType() As Business.Master.TO.ServiceType Implements IServiceRegister.GetServiceType
        Return Business.Master.TO.ServiceType.MUNICIPALITY
    End Function
    ''' <summary>
    ''' 登録可能フラグを取得します。
    ''' </summary>
    ''' <remarks>介護サービスマスタ登録・検索ウィンドウで使用します。</remarks>
    Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist
        Return regist
    End Function
    ''' <summary>
    ''' 新規登録ボタンクリックに使用します。
    ''' </summary>
    ''' <remarks>介護サービスマスタ登録・検索ウィンドウで使用します。</remarks>
    Friend Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode
        ' Clearing also drops the regist flag, so a result from an earlier CheckData cannot carry
        ' over to the default state.
        ClearGrpTouroku()
        grp_Touroku.Enabled = False

        ' The radio buttons get their own color here, unlike in the update and insert modes where
        ' they turn white like everything else.
        SetAllControlBackColor(Color.White)
        SetRadioButtonBackgroundColor(Color.FromArgb(192, 255, 192))

        lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
        lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
        lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
        lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
        lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
        lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
        lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
        lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
        lbl_Taisyousya.Visible = False
        lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
        lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)

    End Sub
    ''' <summary>
    ''' 内容詳細ボタンクリックに使用します。
    ''' </summary>
    ''' <remarks>介護サービスマスタ登録・検索ウィンドウで使用します。</remarks>
    Friend Sub SetUpdateMode() Implements IServiceRegister.SetUpdateMode
        ' The key fields (service kind, item code and start month) are disabled, so only the name,
        ' end month and details can change on an existing record.
        grp_Touroku.Enabled = True
        icmb_Code.Enabled = False
        ied_Code.Enabled = False
        ied_ServiceRyakusyo.Enabled = True
        idt_KikanStart.Enabled = False

        ' This runs after icmb_Code is disabled, so SetComboBoxBackColor gives that combo the
        ' system control color instead of white.
        SetAllControlBackColor(Color.White)
        SetRadioButtonBackgroundColor(Color.White)

        lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
        lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
        lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
        lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
        lbl_Ryakusyo.BackColor = Color.Lime
        lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_NengetsuKikan.BackColor = Color.Lime
        lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_Taisyousya.Visible = True
        lbl_SanteiTani.BackColor = Color.Lime
        lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

    End Sub
    ''' <summary>
    ''' 新規追加ボタンクリックに使用します。
    ''' </summary>
    ''' <remarks>介護サービスマスタ登録・検索ウィンドウで使用します。</remarks>
    Friend Sub SetInsertMode() Implements IServiceRegister.SetInsertMode
        ' Clearing the fields comes first, because ClearGrpTouroku resets values and the regist
        ' flag but leaves the enabled states that are set below.
        ClearGrpTouroku()
        grp_Touroku.Enabled = True
        grp_Hihokensya.Enabled = True
        grp_Santei.Enabled = True
        grp_Option.Enabled = True

        inm_Kaisu.Enabled = True

        lbl_ShuruiCode.Enabled = True
        lbl_KomokuCode.Enabled = True
        lbl_Ryakusyo.Enabled = True
        lbl_NengetsuKikan.Enabled = True

        ied_ServiceRyakusyo.Enabled = True
        idt_KikanEnd.Enabled = True
        icmb_Code.Enabled = True
        ied_Code.Enabled = True
        idt_KikanStart.Enabled = True
        ' icmb_Jyoken is disabled before the colors are applied, so it gets the system control
        ' color rather than white.
        icmb_Jyoken.Enabled = False

        SetAllControlBackColor(Color.White)
        SetRadioButtonBackgroundColor(Color.White)

        Me.ActiveControl = icmb_Code

        lbl_ShuruiCode.BackColor = Color.Lime
        lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_KomokuCode.BackColor = Color.Lime
        lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_Ryakusyo.BackColor = Color.Lime
        lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_NengetsuKikan.BackColor = Color.Lime
        lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_Taisyousya.Visible = True
        lbl_SanteiTani.BackColor = Color.Lime
        lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Copy mode puts the panel into the same enabled, colored and focused state as insert mode.
    ''' The copied values arrive afterwards through SetService with isCopyFlag set.
    ''' </summary>
    Friend Sub SetCopyMode() Implements IServiceRegister.SetCopyMode
        ClearGrpTouroku()

        grp_Touroku.Enabled = True
        grp_Hihokensya.Enabled = True
        grp_Santei.Enabled = True
        grp_Option.Enabled = True

        inm_Kaisu.Enabled = True

        lbl_ShuruiCode.Enabled = True
        lbl_KomokuCode.Enabled = True
        lbl_Ryakusyo.Enabled = True
        lbl_NengetsuKikan.Enabled = True

        ied_ServiceRyakusyo.Enabled = True
        idt_KikanEnd.Enabled = True
        icmb_Code.Enabled = True
        ied_Code.Enabled = True
        idt_KikanStart.Enabled = True
        icmb_Jyoken.Enabled = False

        SetAllControlBackColor(Color.White)
        SetRadioButtonBackgroundColor(Color.White)

        Me.ActiveControl = icmb_Code

        lbl_ShuruiCode.BackColor = Color.Lime
        lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_KomokuCode.BackColor = Color.Lime
        lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_Ryakusyo.BackColor = Color.Lime
        lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_NengetsuKikan.BackColor = Color.Lime
        lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        lbl_Taisyousya.Visible = True
        lbl_SanteiTani.BackColor = Color.Lime
        lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' サービス選択時に詳細の使用可否を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetServiceMode()

        ' Selecting a service kind unlocks the detail groups and fields. Which fields stay locked
        ' is still decided by the active mode method.
        grp_Hihokensya.Enabled = True
        grp_Santei.Enabled = True
        grp_Option.Enabled = True

        lbl_ShuruiCode.Enabled = True
        lbl_KomokuCode.Enabled = True
        lbl_Ryakusyo.Enabled = True
        lbl_NengetsuKikan.Enabled = True

        ied_ServiceRyakusyo.Enabled = True
        idt_KikanEnd.Enabled = True

    End Sub

    ''' <summary>
    ''' サービスコンボを設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetServiceKindData() Implements IServiceRegister.SetServiceKindData

        ' Kinds are requested for ServiceType.CARE, and the loop below keeps only those flagged
        ' IsMunicipalityBenefit.
        Dim controller As ServiceMasterDataController = New ServiceMasterDataController()

        '介護サービス種類一覧を取得
        Dim serviceKinds As IList = controller.GetServiceKinds(ServiceType.CARE)

        'コンボクリアー
        Me.icmb_Code.Clear()

        ' After Clear, the selection is reset explicitly, so no stale index points past the
        ' rebuilt list.
        icmb_Code.SelectedIndex = -1

        Dim subIdx As Integer
        For intIndex As Integer = 0 To serviceKinds.Count - 1 Step 1
            Dim kind As ServiceKind = serviceKinds(intIndex)

            ' Each shown row is text such as "A1：name", with a full-width colon. The ServiceKind
            ' object is stored in SubItems under the index that Items.Add returned, which is where
            ' GetSelectedServiceKind and SetService look it up.
            If kind.IsMunicipalityBenefit Then
                '行追加
                subIdx = Me.icmb_Code.Items.Add(kind.GetServiceKindCode + "：" + kind.GetServiceKindName)
                Me.icmb_Code.SubItems.Add(subIdx, kind)
            End If
        Next

    End Sub
    ''' <summary>
    ''' 得サービスマスタ登録・検索ウィンドウを初期化します。
    ''' </summary>
    ''' <remarks>介護サービスマスタ登録・検索ウィンドウで使用します。</remarks>
    Friend Sub ClearGrpTouroku() Implements IServiceRegister.ClearGrpTouroku
        ' Resets every entry field to its blank or default value. The end month is set to
        ' DateUtil's maximum month, so a new record runs open-ended unless the user changes it.
        icmb_Code.SelectedIndex = -1
        ied_Code.Text = String.Empty
        ied_ServiceRyakusyo.Text = String.Empty
        inm_Tani.Text = "0"
        idt_KikanStart.DominicalDate = String.Empty
        idt_KikanStart.Gengou.SelectedIndex = 1
        idt_KikanEnd.DominicalDate = Util.DateUtil.GetMaxDominicalMonth()
        chk_Shien1.Checked = False
        chk_Shien2.Checked = False
        chk_Kaigo1.Checked = False
        chk_Kaigo2.Checked = False
        chk_Kaigo3.Checked = False
        chk_Kaigo4.Checked = False
        chk_Kaigo5.Checked = False
        icmb_Tani.SelectedIndex = -1
        inm_Kaisu.Text = "0"
        rdo_Taisyogai1.Checked = True
        ' The flag is dropped because the cleared fields have not been checked.
        regist = False
    End Sub

    Friend Sub SetAllControlBackColor(ByVal color As Color) Implements IServiceRegister.SetAllControlBackColor
        ' Combos go through SetComboBoxBackColor, so a disabled combo gets the system control
        ' color whatever color is passed in. The other controls take the color directly.
        SetComboBoxBackColor(color, icmb_Code)

        ied_Code.BackColor = color
        ied_ServiceRyakusyo.BackColor = color
        inm_Tani.BackColor = color
        idt_KikanStart.ComboColor = color
        idt_KikanEnd.ComboColor = color
        SetComboBoxBackColor(color, icmb_Tani)
        SetComboBoxBackColor(color, icmb_Jyoken)
        inm_Kaisu.BackColor = color

    End Sub

    ''' <summary>
    ''' The kind combo is searched by comparing kind codes. If no municipality kind matches, the
    ''' selection stays at -1 and the detail groups are not enabled by the selection handler.
    ''' </summary>
    Friend Sub SetService(ByVal service As CareService, ByVal strIsRef As Boolean, ByVal isCopyFlag As Boolean) Implements IServiceRegister.SetService

        icmb_Code.SelectedIndex = -1
        For i = 0 To icmb_Code.Items.Count - 1
            Dim kind As ServiceKind = icmb_Code.SubItems(i)
            If kind.GetServiceKindCode().Equals(service.GetServiceKindCode()) Then
                icmb_Code.SelectedIndex = i
                Exit For
            End If

        Next

        ied_Code.Text = service.GetServiceItemCode()
        ied_ServiceRyakusyo.Text = service.GetServiceName()
        ' For unitage type "03" the unit count is not written, so inm_Tani keeps whatever value it
        ' had before.
        If service.GetUnitageType.Equals("03") = False Then
            inm_Tani.Text = service.GetUnitage().ToString()
        End If
        ' Only the first six characters of the number date's text are kept; for example, a value
        ' whose text is 20150401 becomes "201504".
        idt_KikanStart.DominicalDate = Util.DateUtil.ToNumberDate(service.GetStartDate()).ToString().Substring(0, 6)
        idt_KikanEnd.DominicalDate = Util.DateUtil.ToNumberDate(service.GetEndDate()).ToString().Substring(0, 6)
        chk_Shien1.Checked = service.GetNeedOfSupport1().Equals("1")
        chk_Shien2.Checked = service.GetNeedOfSupport2().Equals("1")
        chk_Kaigo1.Checked = service.GetNeedOfCare1().Equals("1")
        chk_Kaigo2.Checked = service.GetNeedOfCare2().Equals("1")
        chk_Kaigo3.Checked = service.GetNeedOfCare3().Equals("1")
        chk_Kaigo4.Checked = service.GetNeedOfCare4().Equals("1")
        chk_Kaigo5.Checked = service.GetNeedOfCare5().Equals("1")
        ' GetSelectedComboIndex returns -1 when no unit code matches, which leaves the unit combo
        ' with no selection.
        icmb_Tani.SelectedIndex = GetSelectedComboIndex(icmb_Tani, service.GetCalcUnit())
        inm_Kaisu.Text = service.GetLimitCount().ToString()


        Dim carecfg As ServiceControlConfiguration = service.GetControlConfiguration()
        ' Day type "2" checks rdo_Taisyo1 and "1" checks rdo_Taisyogai1. Any other value sets both
        ' to False, so neither stays checked.
        rdo_Taisyo1.Checked = carecfg.GetServiceDayType().Equals("2")
        rdo_Taisyogai1.Checked = carecfg.GetServiceDayType().Equals("1")

        '複写モードの場合
        If isCopyFlag Then

            ' In copy mode, focus goes to the service kind so a new key can be entered. Otherwise
            ' it goes to the name, the first field update mode leaves editable.
            Me.ActiveControl = icmb_Code

        Else

            Me.ActiveControl = ied_ServiceRyakusyo

        End If

        '削除モードと同じ
        If strIsRef Then

            ' In reference mode the whole group is locked. The highlighted labels go back to the
            ' regular style, and the target label is hidden, as in default mode.
            grp_Touroku.Enabled = False

            lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
            lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
            lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
            lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
            lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
            lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
            lbl_Taisyousya.Visible = False

        End If

    End Sub

    Friend Sub CheckData(ByVal isNew As Boolean _
                         , ByVal editting As Boolean _
                         , ByVal isCopy As Boolean _
                         , ByVal dataModel As DataGridView) Implements IServiceRegister.CheckData

        ' The flag is dropped first, so a throw from any later step, or an early exit, leaves
        ' CanRegist returning False.
        regist = False

        'サービス期間の期間を計算するため、初期化が必要です。
        Me.SetAllControlBackColor(Color.White)

        'サービス種類
        UIDataValidator.CheckRequire(icmb_Code)
        ' The kind combo's color is set again right after its required check, apart from the
        ' general reset above.
        SetComboBoxBackColor(Color.White, icmb_Code)

        'サービス項目
        UIDataValidator.CheckRequire(ied_Code)
        'サービス項目
        UIDataValidator.CheckDigitNumber(ied_Code, 4)

        'サービス名称
        UIDataValidator.CheckRequire(ied_ServiceRyakusyo)

        '開始年月
        UIDataValidator.CheckRequire(idt_KikanStart)
        '終了年月
        UIDataValidator.CheckRequire(idt_KikanEnd)
        '開始年月 WKB001
        UIDataValidator.CheckStartRange(idt_KikanStart, "20051001")

        '終了年月 WKB002
        UIDataValidator.CheckEndRange201504(idt_KikanEnd, "201504")

        '開始年月 > 終了年月
        UIDataValidator.CheckRange(idt_KikanStart, idt_KikanEnd, "終了年月", "開始年月")


        '重複チェック
        Dim kind As ServiceKind = GetSelectedServiceKind()

        ' Each grid row is read as service code in column 0, start in column 1 and end in column
        ' 4. A row counts only when its code equals the kind code, a hyphen and the item code, for
        ' example "A1" and "0001" giving "A1-0001".
        For intcount As Integer = 0 To dataModel.RowCount - 1
            Dim serviceCode As String = dataModel.Rows(intcount).Cells(0).Value.ToString()
            Dim startDate As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(intcount).Cells(1).Value.ToString, True)
            Dim endDate As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(intcount).Cells(4).Value.ToString, False)

            ' For a new record, any grid row with the same code has its period checked with
            ' CheckCopyServiceDate.
            If isNew AndAlso serviceCode.Equals(kind.GetServiceKindCode + "-" + ied_Code.Text) Then
                UIDataValidator.CheckCopyServiceDate(idt_KikanStart, idt_KikanEnd, startDate, endDate)
            Else

                ' A copy gets the same check as a new record, because it also becomes a separate
                ' row.
                If isCopy AndAlso serviceCode.Equals(kind.GetServiceKindCode + "-" + ied_Code.Text) Then
                    UIDataValidator.CheckCopyServiceDate(idt_KikanStart, idt_KikanEnd, startDate, endDate)
                Else

                    ' When editing, the row whose start equals the form's start is the record
                    ' itself and is skipped. Only other periods of the same code are checked for
                    ' overlap.
                    If editting AndAlso serviceCode.Equals(kind.GetServiceKindCode + "-" + ied_Code.Text) AndAlso startDate.Equals(Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True)) = False Then
                        UIDataValidator.CheckOverlapping(idt_KikanStart, idt_KikanEnd, startDate, endDate)
                    End If
                End If
            End If
        Next

        '限度単位数チェック
        UIDataValidator.CheckGreaterThan(inm_Kaisu, inm_Tani, "WKN005")
        '対象者(3種類)
        If UIDataValidator.isChecked(chk_Shien1, chk_Shien2, chk_Kaigo1, chk_Kaigo2, chk_Kaigo3, chk_Kaigo4 _
                                     , chk_Kaigo5) = False Then
            ' At least one of the seven care-level checkboxes must be ticked, or WKN007 is thrown.
            Throw New InvalidDataException("WKN007")
        End If

        '算定単位
        UIDataValidator.CheckRequire(icmb_Tani)

        '日数計算区分
        Dim calcUnitCode As String = CType(icmb_Tani.SubItems.Item(icmb_Tani.SelectedIndex), String)
        ' The unit code is read from SubItems at the selected index, which relies on the required
        ' check just above for a selection. rdo_Taisyo1 is rejected with WK0049 unless the code is
        ' "02".
        If calcUnitCode.Equals("02") = False Then
            If rdo_Taisyo1.Checked = True Then
                Throw New InvalidDataException("WK0049", rdo_Taisyo1)
            End If
        End If

        '対象月数の警告メッセージ
        If (ied_ServiceRyakusyo.Text.Contains("加算") OrElse ied_ServiceRyakusyo.Text.Contains("減算")) AndAlso _
            rdo_Taisyo1.Checked = True AndAlso _
            ServiceDaysWarningForm.ShowDialog(Me) = DialogResult.Cancel Then
            ' Because the operators short-circuit, the warning dialog opens only for names
            ' containing 加算 or 減算 while rdo_Taisyo1 is checked. Cancelling it leaves without
            ' setting the flag.
            Exit Sub
        End If

        ' The repeat check runs before the flag is set, so the user sees its messages before
        ' registration goes ahead.
        CheckAndUpdateRepeatService(isNew, isCopy, dataModel)

        regist = True
    End Sub

    Private Sub CheckAndUpdateRepeatService(ByVal isNew As Boolean _
                                    , ByVal isCopy As Boolean _
                                    , ByVal dataModel As DataGridView)
        ' The message step needs a kind to be selected, and CheckData has already run the required
        ' check on the kind combo before this is called.
        Dim kind As ServiceKind = GetSelectedServiceKind()

        Dim serviceItemCode As String = ied_Code.Text

        Dim serviceCode As String = kind.GetServiceKindCode + "-" + serviceItemCode

        ' Only new and copied records are compared, since an edited record keeps its code and
        ' start.
        If isNew OrElse isCopy Then

            For intcount As Integer = 0 To dataModel.RowCount - 1
                Dim serCode As String = dataModel.Rows(intcount).Cells(0).Value.ToString()
                Dim startDate As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(intcount).Cells(1).Value.ToString, True)
                Dim endDate As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(intcount).Cells(4).Value.ToString, False)
                If serCode.Equals(serviceCode) AndAlso _
                    UIDataValidator.CheckServiceDateToMsg(idt_KikanStart, idt_KikanEnd, startDate, endDate) Then

                    ' The form's start month is turned into a DateTime and moved back one month.
                    ' For example, a start of 2015-04-01 gives 2015-03-01, formatted as 20150301
                    ' before conversion to a Japanese month.
                    Dim previousMonth As DateTime = Util.DateUtil.ToDate(Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True))

                    previousMonth = previousMonth.AddMonths(-1)

                    Dim previousMonthText As String = Util.DateUtil.ToJapaneseMonth(previousMonth.ToString("yyyyMMdd"))

                    ' The messages are informational dialogs, one for each matching row. They do
                    ' not throw, so CheckData still goes on to set the flag.
                    MessageBoxViewer.ShowDialog("IK0007", previousMonthText, serviceCode, Util.DateUtil.ToJapaneseMonth(startDate))
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' 画面に入力の介護サービスを集めます。
    ''' </summary>
    ''' <returns>CareServiceオブジェクト</returns>
    ''' <remarks></remarks>
    Friend Function AssembleCareService() As CareService Implements IServiceRegister.AssembleCareService
        ' The control and search configurations are taken from the new CareService and filled in
        ' place, not built separately.
        Dim ret As CareService = New CareService()
        Dim controlConfig As ServiceControlConfiguration = ret.GetControlConfiguration()
        Dim searchConfig As ServiceSearchConfiguration = ret.GetSearchConfiguration()

        ' A kind must be selected here, because GetSelectedServiceKind indexes SubItems with the
        ' current selection.
        ret.SetServiceKindCode(GetSelectedServiceKind.GetServiceKindCode())

        ret.SetServiceItemCode(ied_Code.Text)

        ret.SetStartDate(Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True))

        ret.SetEndDate(Util.DateUtil.ToDominicalDate(idt_KikanEnd.JapaneseDate, False))

        ret.SetServiceName(ied_ServiceRyakusyo.Text)

        ret.SetUnitage(Convert.ToInt32(inm_Tani.Value))

        ret.SetServiceType(ServiceType.MUNICIPALITY)

        ' With no unit selected, an empty calc unit is stored instead of indexing SubItems with
        ' -1.
        If icmb_Tani.SelectedIndex > -1 Then
            ret.SetCalcUnit(CType(icmb_Tani.SubItems.Item(icmb_Tani.SelectedIndex), String))
        Else
            ret.SetCalcUnit(String.Empty)

        End If

        ret.SetLimitCount(Convert.ToInt32(inm_Kaisu.Value))

        ' The care-level flags come from the checkboxes and the service day type from the radio
        ' buttons. The other flags set from here on are fixed for every record built here.
        ret.SetNonSupport("0")

        ' Each checkbox maps to "1" when ticked and "0" otherwise, the same codes SetService
        ' compares against when it loads a record.
        If chk_Shien1.Checked Then
            ret.SetNeedOfSupport1("1")
        Else
            ret.SetNeedOfSupport1("0")
        End If
        If chk_Shien2.Checked Then
            ret.SetNeedOfSupport2("1")
        Else
            ret.SetNeedOfSupport2("0")
        End If
        If chk_Kaigo1.Checked Then
            ret.SetNeedOfCare1("1")
        Else
            ret.SetNeedOfCare1("0")
        End If
        If chk_Kaigo2.Checked Then
            ret.SetNeedOfCare2("1")
        Else
            ret.SetNeedOfCare2("0")
        End If
        If chk_Kaigo3.Checked Then
            ret.SetNeedOfCare3("1")
        Else
            ret.SetNeedOfCare3("0")
        End If
        If chk_Kaigo4.Checked Then
            ret.SetNeedOfCare4("1")
        Else
            ret.SetNeedOfCare4("0")
        End If
        If chk_Kaigo5.Checked Then
            ret.SetNeedOfCare5("1")
        Else
            ret.SetNeedOfCare5("0")
        End If
        ret.SetOldMeasure("1")

        ret.SetRemarksCondition(String.Empty)

        ' rdo_Taisyo1 maps to day type "2" and anything else to "1", mirroring how SetService
        ' reads the value back.
        If rdo_Taisyo1.Checked Then
            controlConfig.SetServiceDayType("2")
        Else
            controlConfig.SetServiceDayType("1")
        End If
        controlConfig.SetSupplyLimitType("1")

        searchConfig.SetOverLossType("")

        searchConfig.SetSpecialAreaAdder("0")

        controlConfig.SetEmergencyCalcType("0")

        controlConfig.SetOvernightType("0")

        controlConfig.SetConsultationType("0")

        Return ret
    End Function
#End Region

#Region " ローカルメソッド "
    ''' <summary>
    ''' 単位コンボを設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCalcUnitData()
        ' If the unit combo is already filled, the method leaves at once, so reloading the control
        ' does not add the units twice.
        If Me.icmb_Tani.Items.Count > 0 Then
            Return
        End If

        Dim controller As ServiceMasterDataController = _
                        New ServiceMasterDataController()

        Dim cdName As CodeName
        Dim cdnList As IList

        'サービス区分支給限度基準適用コードマスタの名称マスタカナ名を取得
        cdnList = controller.GetCalcUnits()
        'コンボクリアー
        Me.icmb_Tani.Clear()

        Me.icmb_Tani.SelectedIndex = -1

        Dim subIdx As Integer
        For Each cdName In cdnList
            ' The name is shown, and the code is stored in SubItems at the returned index.
            ' GetSelectedComboIndex, CheckData and AssembleCareService read the code from there.
            subIdx = Me.icmb_Tani.Items.Add(cdName.GetName())
            Me.icmb_Tani.SubItems.Add(subIdx, cdName.GetCode())
        Next

    End Sub
    ''' <summary>
    ''' Both radio buttons always get the same color.
    ''' </summary>
    Private Sub SetRadioButtonBackgroundColor(ByVal backColor As Color)
        Me.rdo_Taisyo1.BackColor = backColor
        Me.rdo_Taisyogai1.BackColor = backColor
    End Sub
    ''' <summary>
    ''' サブアイテムが指定値と一致する項目のインデックスを返します。
    ''' </summary>
    ''' <returns>項目のインデックス（該当なしは-1）</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedComboIndex(ByVal combo As CustomControl.CustomComboBox, ByVal value As String) As Integer
        ' The search is linear and returns the first match, or -1 when nothing matches or the
        ' combo is empty.
        For i As Integer = 0 To combo.Items.Count - 1
            If CType(combo.SubItems(i), String).Equals(value) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' 選択されているサービス種類を返します。
    ''' </summary>
    ''' <returns>サービス種類（ServiceKind）</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedServiceKind() As ServiceKind
        ' The caller must make sure a kind is selected, because the current SelectedIndex is used
        ' directly as the SubItems key.
        Return CType(Me.icmb_Code.SubItems.Item(Me.icmb_Code.SelectedIndex), ServiceKind)
    End Function

    ''' <summary>
    ''' The check runs each time focus leaves the name field, on the sender control.
    ''' </summary>
    Private Sub ied_Leave(sender As Object, e As EventArgs) Handles ied_ServiceRyakusyo.Leave
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

    ''' <summary>
    ''' ComboBoxに背景色を設定します
    ''' </summary>
    ''' <param name="backColor">設定する背景色</param>
    ''' <param name="ComboBox">対象のコンボボックス</param>
    ''' <remarks></remarks>
    Private Sub SetComboBoxBackColor(ByVal backColor As Color, ByVal ComboBox As CustomControl.CustomComboBox)

        ' A disabled combo gets the system control color whatever color is requested, so calling
        ' the mode methods in order keeps locked combos grey.
        If ComboBox.Enabled Then
            ComboBox.BackColor = backColor
        Else
            ComboBox.BackColor = SystemColors.Control
        End If

    End Sub

#End Region
End Class
End Namespace
