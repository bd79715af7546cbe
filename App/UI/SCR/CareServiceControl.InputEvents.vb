' Handles the input events of the care service registration control: form load, selection changes
' in the service code, unit and special-setting combos, and the Delete key on five combos.
' Choosing a service code runs a fixed sequence of setup helpers driven by the selected
' ServiceKind. The unit and special-setting handlers then read the code stored in the combo's
' SubItems at the selected index and enable, disable or prefill the count, rate, service-days and
' target/non-target controls. Both of those handlers also read the ServiceKind of the selected
' service code, so their results depend on the code chosen first.
Imports Business
Imports Business.Master
Imports Business.Master.TO
Imports Business.Ledger.Insurance
Imports Business.Common
Imports Business.Other
Imports Business.Common.Resource
Imports UI.Option

Namespace UI.SCR
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' The registration group is disabled before the DesignMode check, so it is disabled in the
    ''' designer as well as at run time. Only the setup after the check is skipped in the designer.
    ''' </summary>
    Private Sub CareServiceControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期非表示
        Me.grp_Touroku.Enabled = False
        ' Returning here means the designer never runs the setup helpers or sets the tooltips.
        If DesignMode Then
            Return
        End If

        Try

            '単位数入力があるサービスを選択した場合に有効になる項目の設定
            Me.SetCalcUnitData()

            '期間型サービスが表示する期間のTypeの設定
            Me.SetKikanType()

            '説明を表示するためのToolTipの設定
            Me.icmb_Jyoken_Tip.SetToolTip(icmb_Jyoken, "摘要欄の記載が不要なサービスコードでは、空白とします。" & vbCrLf & "摘要欄への記載が必要となるサービスコードについては、マニュアルを参照してください。")
            Me.icmb_Kubun_Tip.SetToolTip(icmb_Kubun, "特殊設定区分の設定が不要となるサービスでは、空白とします。" & vbCrLf & _
                                         "特殊設定区分の設定が必要となるサービスについては、マニュアルを参照してください。")
            Me.lbl_Kikan_Tip.SetToolTip(lbl_Kikan, "以下の加算を登録する場合は、「退所(院)につき」を選択します。" & vbCrLf & _
                                         "・退院時共同指導加算" & vbCrLf & _
                                         "・訪問看護指示加算" & vbCrLf & _
                                        "・かかりつけ医連携調整加算")

        Catch ex As BusinessException
            ' Only BusinessException is caught and shown in a dialog. Any other exception type
            ' leaves the Load handler uncaught.
            MessageBoxViewer.ShowErrorDialog(ex)

        End Try

    End Sub

    ''' <summary>
    ''' サービスコード設定時に初期設定を行う
    ''' </summary>
    ''' <param name="sender">イベントを発生させたコントロール</param>
    ''' <param name="e">イベントデータを格納しているイベント クラスのオブジェクトを格納している</param>
    ''' <remarks>サービスコードを設定</remarks>
    Private Sub icmb_Code_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_Code.SelectedIndexChanged

        ' A cleared selection changes nothing here. On the Delete key, the KeyDown handler calls
        ' SetInsertMode to reset the form.
        If icmb_Code.SelectedItem Is Nothing Then
            Return
        End If

        ' The steps run top to bottom. If any helper throws a BusinessException, the remaining
        ' steps are skipped, the error dialog is shown, and the form is left partly configured.
        Try
            '選択されたサービス種類マスタレコードを取得
            Dim kind As ServiceKind = Me.GetSelectedServiceKind

            'モードの設定
            Me.SetServiceMode()

            '省略ボタンの設定
            Me.SetEnabledAbbreviate(kind.CanAbbreviation())

            'チェックボックスの初期化(未チェック)
            Me.chk_Kyushochinyusyosya.Checked = False

            '計算グループの部分クリア
            Me.ClearGrpCalc()

            '選択されたサービスに応じたRemarksへの設定
            SetRemarksCondition(kind.GetServiceKindCode())

            '選択されたサービスに応じた特殊設定区分の設定
            SetSpecialSettingType(kind.GetServiceKindCode())

            '選択されたサービスに応じた期間の開始を設定する
            SetKikanStart(kind.GetServiceKindCode())

            '施設入居区分の設定
            Me.SetShisetuRukeiType()


            '外部サービスフラグがTrue時にサービスコードから外部サービスコード設定、選択
            If kind.CanUseExternalService Then
                ' External service codes are set up only when the service kind allows them.
                ' Otherwise the external code combo keeps whatever it held before.
                SetExternalServiceKindData(kind.GetServiceKindCode())
            End If

            'サンプルサービスの検索
            Call FindSampleService()

            setIdtKikanStart()

            'コンボボックスの色の設定
            Call SetComboBoxBackColor(Color.White, icmb_Jyoken)
            ' After every code change, all five condition combos get a white background again,
            ' whatever colour earlier validation may have set.
            Call SetComboBoxBackColor(Color.White, icmb_Kubun)
            Call SetComboBoxBackColor(Color.White, icmb_ShisetuRukei)
            Call SetComboBoxBackColor(Color.White, icmb_Tani)
            Call SetComboBoxBackColor(Color.White, icmb_Kikan)

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The count field depends on the unit code. Unit "03" forces the count to "1" and locks it,
    ''' except for service kinds "17" and "33", which get "0" and stay editable. Any other unit
    ''' resets the count to "0" and enables it.
    ''' </summary>
    Private Sub icmb_Tani_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_Tani.SelectedIndexChanged

        '今の選択されている単位のコンボボックス
        Dim TaniVal As Object

        ' With no unit selected, the count field is enabled but its text is left as it was.
        If icmb_Tani.SelectedItem Is Nothing Then

            inm_Kaisu.Enabled = True

        Else

            ' SubItems runs parallel to the displayed items, so the same index yields the unit
            ' code, such as "03".
            TaniVal = icmb_Tani.SubItems.Item(icmb_Tani.SelectedIndex)

            If CStr(TaniVal).Equals("03") Then

                'サービスコードごとの設定
                Dim skbo As ServiceKind

                ' If unit "03" is chosen before any service code, the count field is neither
                ' changed nor locked.
                If Not Me.icmb_Code.SelectedItem Is Nothing Then

                    ' The code combo's SubItems hold ServiceKind objects. Any other object here
                    ' would make DirectCast throw, and this handler has no Catch.
                    skbo = DirectCast(Me.icmb_Code.SubItems.Item(Me.icmb_Code.SelectedIndex), ServiceKind)

                    If skbo.GetServiceKindCode().Equals("17") OrElse skbo.GetServiceKindCode().Equals("33") Then
                        inm_Kaisu.Text = "0"
                        inm_Kaisu.Enabled = True
                    Else
                        inm_Kaisu.Text = "1"
                        inm_Kaisu.Enabled = False
                    End If
                End If

            Else

                Me.inm_Kaisu.Text = "0"
                Me.inm_Kaisu.Enabled = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' サービスコード区分設定時に初期設定を行う
    ''' </summary>
    ''' <param name="sender">イベントを発生させたコントロール</param>
    ''' <param name="e">イベントデータを格納しているイベント クラスのオブジェクトを格納している</param>
    ''' <remarks>サービスコード区分を設定</remarks>
    Private Sub icmb_Kubun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_Kubun.SelectedIndexChanged

        ' With no special-setting code selected, the rate input is switched off.
        If icmb_Kubun.SelectedItem Is Nothing Then

            Call SetRateControl(False, RateControlID.MD)

        Else

            '選択されたコードの取得
            Dim SCode As String

            SCode = CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex))

            Select Case SCode
                ' The rate control type follows the code. For example, "14", "17", "18", "30",
                ' "31" and "46" use Shogu; "15" and "16" use Syogu; "25" uses Sybsgsn; "01", "10",
                ' "11" and "42" use MD.
                Case "01", "10", "11", "14", "15", "16", "17", "18", "25", "30", "31", "42", "46"

                    Me.lbl_ServiceNissu.Enabled = True
                    'サービス日数部の表示設定
                    Me.grp_TaisyoTaisyogai.Enabled = True

                    inm_Tani.Text = "0"

                    '対象と対象外の登録選択
                    rdo_Taisyogai1.Checked = True
                    ' Both non-target options are chosen, one in each of the two target/non-target
                    ' radio pairs.
                    rdo_Taisyogai2.Checked = True

                    '介護報酬
                    If SCode.Equals("14") OrElse _
                            SCode.Equals("17") OrElse SCode.Equals("18") OrElse _
                            SCode.Equals("30") OrElse SCode.Equals("31") OrElse SCode.Equals("46") Then
                        Call SetRateControl(True, RateControlID.Shogu)

                    ElseIf SCode.Equals("15") OrElse SCode.Equals("16") Then

                        Call SetRateControl(True, RateControlID.Syogu)

                    ElseIf SCode.Equals("25") Then

                        Call SetRateControl(True, RateControlID.Sybsgsn)

                    Else
                        Call SetRateControl(True, RateControlID.MD)

                    End If

                    ' The abstract label is highlighted in lime bold only for codes "01", "10" or
                    ' "11" together with service kind "17". Only the "64" branch below restores
                    ' its normal look.
                    If SCode.Equals("01") OrElse SCode.Equals("10") OrElse SCode.Equals("11") Then

                        Dim localSC As String

                        localSC = Me.GetSelectedServiceKind.GetServiceKindCode()

                        Select Case localSC

                            Case "17"
                                Me.lbl_Tekiyou.BackColor = System.Drawing.Color.Lime
                                Me.lbl_Tekiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

                        End Select

                    End If

                ' These codes get the same days/target setup as the first group and always use the
                ' Shogu rate control.
                Case "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63"

                    Me.lbl_ServiceNissu.Enabled = True
                    'サービス日数部の表示設定
                    Me.grp_TaisyoTaisyogai.Enabled = True

                    inm_Tani.Text = "0"

                    '対象と対象外の登録選択
                    rdo_Taisyogai1.Checked = True
                    rdo_Taisyogai2.Checked = True

                    Call SetRateControl(True, RateControlID.Shogu)

                Case "65", "66", "67", "68", "69"

                    Me.lbl_ServiceNissu.Enabled = True
                    'サービス日数部の表示設定
                    Me.grp_TaisyoTaisyogai.Enabled = True

                    inm_Tani.Text = "0"

                    '対象と対象外の登録選択
                    rdo_Taisyogai1.Checked = True
                    rdo_Taisyogai2.Checked = True

                    Call SetRateControl(True, RateControlID.Shogu)

                ' Unlike most groups, these codes select target (rdo_Taisyo2) in the second pair.
                ' The one exception is code "41" with service kind "43", which disables the
                ' service-days section.
                Case "20", "41", "43", "44", "45"

                    If SCode.Equals("41") AndAlso _
                       Me.GetSelectedServiceKind.GetServiceKindCode().Equals("43") Then
                        Me.lbl_ServiceNissu.Enabled = False
                        'サービス日数部の表示設定
                        Me.grp_TaisyoTaisyogai.Enabled = False
                    Else
                        Me.lbl_ServiceNissu.Enabled = True
                        'サービス日数部の表示設定
                        Me.grp_TaisyoTaisyogai.Enabled = True
                    End If

                    inm_Tani.Text = "0"

                    '対象と対象外の登録選択
                    rdo_Taisyogai1.Checked = True
                    rdo_Taisyo2.Checked = True

                    Call SetRateControl(True, RateControlID.Sybsgsn)

                    ' This runs after SetRateControl has enabled the Sybsgsn input, so for code
                    ' "41" the rate box ends up disabled.
                    If Me.icmb_Kubun.SelectedIndex > -1 AndAlso SCode.Equals("41") Then
                        Me.inm_Rate.Enabled = False
                    End If

                ' Codes "04" and "13" turn the rate input off and, unlike most groups, leave the
                ' unit value untouched.
                Case "04"

                    Me.lbl_ServiceNissu.Enabled = True
                    Me.grp_TaisyoTaisyogai.Enabled = True

                    '対象と対象外の登録選択
                    rdo_Taisyogai1.Checked = True
                    rdo_Taisyogai2.Checked = True

                    SetRateControl(False, RateControlID.MD)

                Case "13"

                    Me.lbl_ServiceNissu.Enabled = True
                    Me.grp_TaisyoTaisyogai.Enabled = True

                    '対象と対象外の登録選択
                    rdo_Taisyogai1.Checked = True
                    rdo_Taisyogai2.Checked = True

                    SetRateControl(False, RateControlID.MD)

                ' Codes "08" and "09" set only the first radio pair. The second pair keeps its
                ' previous choice.
                Case "08", "09"

                    'サービス日数部の表示設定
                    Me.lbl_ServiceNissu.Enabled = True
                    Me.grp_TaisyoTaisyogai.Enabled = True

                    '対象と対象外の登録選択
                    rdo_Taisyogai1.Checked = True

                    SetRateControl(False, RateControlID.MD)

                ' Code "12" disables the service-days section and the target/non-target group.
                Case "12"

                    '対象と対象外の登録選択
                    rdo_Taisyogai1.Checked = True

                    SetRateControl(False, RateControlID.MD)

                    'サービス日数部の表示設定
                    Me.lbl_ServiceNissu.Enabled = False
                    Me.grp_TaisyoTaisyogai.Enabled = False

                Case "64"

                    Me.lbl_ServiceNissu.Enabled = True
                    Me.grp_TaisyoTaisyogai.Enabled = True

                    inm_Tani.Text = "0"
                    '対象と対象外の登録選択
                    rdo_Taisyogai1.Checked = True
                    rdo_Taisyo2.Checked = True

                    Call SetRateControl(True, RateControlID.Sybsgsn)
                    ' Code "64" returns the abstract label to light cyan with a regular font,
                    ' undoing the lime bold highlight set above.
                    lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
                    lbl_Tekiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

                Case Else

                    ' For service kind "43", unlisted codes leave the service-days enablement
                    ' exactly as it was.
                    If Not GetSelectedServiceKind.GetServiceKindCode.Equals("43") Then

                        Me.lbl_ServiceNissu.Enabled = True
                        'サービス日数部の表示設定
                        Me.grp_TaisyoTaisyogai.Enabled = True

                    End If

                    Call SetRateControl(False, RateControlID.MD)

            End Select

            Select Case Me.GetSelectedServiceKind.GetServiceKindCode
                Case "43"
                    chk_Kaigo1.Checked = True
                    chk_Kaigo2.Checked = True
                    chk_Kaigo3.Checked = True
                    chk_Kaigo4.Checked = True
                    chk_Kaigo5.Checked = True
                    chk_Higaito.Checked = True
                    ' Selecting unit "03" here goes through the unit handler when the index change
                    ' raises its event. With service kind "43" that locks the count at "1".
                    icmb_Tani.SelectedIndex = GetSelectedComboIndex(icmb_Tani, "03")
                    rdo_DpcNasi.Checked = True
                    rdo_Taisyo1.Checked = False
                    rdo_Taisyogai1.Checked = True
                    rdo_Taisyo2.Checked = False
                    rdo_Taisyogai2.Checked = True
                    rdo_Kijun.Checked = True

                Case "31", "51", "52", "53", "55"
                    rdo_Taisyogai2.Checked = True

            End Select

            ' Service kind "17" always ends with the rate input off. For example, code "14" first
            ' enables Shogu, and this line then turns it off again.
            If Me.GetSelectedServiceKind.GetServiceKindCode.Equals("17") Then
                Call SetRateControl(False, RateControlID.MD)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Clearing the code makes its SelectedIndexChanged handler return early, so SetInsertMode is
    ''' what resets the form here.
    ''' </summary>
    Private Sub icmb_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_Code.KeyDown
        'サービスコードコンボボックス処理
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Code.SelectedIndex = -1
            Me.SetInsertMode()
        End If

    End Sub

    ''' <summary>
    ''' Delete only clears the condition selection; no dependent controls are reset.
    ''' </summary>
    Private Sub icmb_Jyoken_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_Jyoken.KeyDown
        '条件コンボボックス処理
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Jyoken.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Delete restores what the empty branch of the selection handler does not: it turns the rate
    ''' off and re-enables the service-days section and target group.
    ''' </summary>
    Private Sub icmb_Kubun_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_Kubun.KeyDown
        '区分コンボボックス処理
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Kubun.SelectedIndex = -1
            Call SetRateControl(False, RateControlID.MD)
            Me.lbl_ServiceNissu.Enabled = True
            Me.grp_TaisyoTaisyogai.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Delete clears only the period selection.
    ''' </summary>
    Private Sub icmb_Kikan_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_Kikan.KeyDown

        '期間コンボボックス処理
        If e.KeyCode = Keys.Delete Then
            Me.icmb_Kikan.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Delete clears only the external code selection.
    ''' </summary>
    Private Sub icmb_GaibuCode_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_GaibuCode.KeyDown
        '外部コンボボックス処理
        If e.KeyCode = Keys.Delete Then
            Me.icmb_GaibuCode.SelectedIndex = -1
        End If
    End Sub

End Class
End Namespace
