' Drives the preservation-type service entry panel of a registration screen through the
' IServiceRegister contract. The default, insert and copy mode methods set up the registration
' group: they clear it, switch it on or off, and mark the required labels by colour and font. Once
' the panel is live, a service-kind selection starts a fixed chain of setup steps. Then the unit
' and special-setting-type combos rewrite dependent fields: the count, the unit number, the radio
' buttons and the rate controls. Delete and minus key handlers let the user clear selections but
' block negative counts.
Imports Business
Imports Business.Master
Imports Business.Master.TO
Imports Common
Imports Common.Util
Imports Controller
Imports Controller.Master
Imports UI.Common
Imports UI.Framework
Namespace UI.SCR
    Partial Public Class PreservationServiceControl
        Inherits UserControl
        Implements IServiceRegister
#Region "ServiceRegister実装"

        ''' <summary>
        ''' 登録用のサービス種類を返します。
        ''' </summary>
        ''' <returns>登録用のサービス種類</returns>
        ''' <remarks></remarks>
        Friend Function GetServiceType() As ServiceType Implements IServiceRegister.GetServiceType
            ' Always the same constant, so the caller can tell this panel's registrations apart
            ' from other IServiceRegister panels.
            Return ServiceType.Preservation
        End Function

        ''' <summary>
        ''' 登録が可能かどうかを返します
        ''' </summary>
        ''' <returns>登録可能であればTrueそうでなければFalse</returns>
        ''' <remarks></remarks>
        Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist
            ' Returns the regist field as CheckData last left it; this call does not check again.
            Return regist
        End Function
        ''' <summary>
        ''' サービスのデフォルト時の画面に設定します。
        ''' </summary>
        ''' <remarks></remarks>
        Friend Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode
            ' Resets to a read-only look: the group is cleared and disabled, and every label gets
            ' the FromArgb(192, 255, 255) background with a regular font, so no field is shown as
            ' required.
            ClearGrpTouroku()
            grp_Touroku.Enabled = False
            SetAllControlBackColor(Color.White)
            ' Radio buttons get a different background from the other controls here, while both
            ' insert and copy modes give them white.
            SetRadioButtonBackgroundColor(Color.FromArgb(192, 255, 192))
            'ラベル背景色とフォント色
            lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!)
            lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!)
            lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!)
            lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
            lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!)
            lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
            lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!)
            lbl_ShisetuRukei.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!)
            lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!)
            lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!)
            ' Hidden here and shown again by the insert and copy modes.
            lbl_Taisyousya.Visible = False
        End Sub
        ''' <summary>
        ''' グループ登録を設定します。
        ''' </summary>
        Friend Sub SetInsertMode() Implements IServiceRegister.SetInsertMode
            ' Clears the group before enabling it so no values from a previous record carry into
            ' the new entry.
            ClearGrpTouroku()
            grp_Touroku.Enabled = True
            grp_Hihokensya.Enabled = True
            grp_Santei.Enabled = True
            grp_Option.Enabled = True
            grp_KijunTeiinChokaKetsujo.Enabled = True
            inm_Kaisu.Enabled = True
            grp_GaibuService.Enabled = False
            lbl_ShuruiCode.Enabled = True
            lbl_KomokuCode.Enabled = True
            lbl_Ryakusyo.Enabled = True
            lbl_NengetsuKikan.Enabled = True
            lbl_Teiin.Enabled = True
            lbl_TokusyuKubun.Enabled = True
            ied_ServiceRyakusyo.Enabled = True
            idt_KikanEnd.Enabled = True
            icmb_Code.Enabled = True
            ied_Code.Enabled = True
            idt_KikanStart.Enabled = True
            ' Abbreviation input starts disabled; the service-kind selection handler turns it back
            ' on only when the chosen kind allows it.
            SetEnabledAbbreviate(False)
            icmb_Jyoken.Enabled = False
            icmb_Kubun.Enabled = False
            lbl_Shikyugendogaku.Enabled = True
            grp_TaisyoTaisyogai2.Enabled = True
            ' rdo_Taisyo2 and then rdo_Taisyo1 are checked, so both choices start on the
            ' rdo_Taisyo side until a special setting type moves them to the rdo_Taisyogai side.
            rdo_Taisyo2.Checked = True
            rdo_Taisyo1.Checked = True
            lbl_ShisetuRukei.Enabled = True
            icmb_ShisetuRukei.Enabled = False
            SetAllControlBackColor(Color.White)
            SetRadioButtonBackgroundColor(Color.White)
            ' Focus goes to the service-kind combo because its selection drives the setup of most
            ' other inputs.
            Me.ActiveControl = icmb_Code
            ' Required labels are shown in Lime with a bold font: type code, item code,
            ' abbreviation, period, calculation unit and unit count.
            lbl_ShuruiCode.BackColor = Color.Lime
            lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_KomokuCode.BackColor = Color.Lime
            lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_Ryakusyo.BackColor = Color.Lime
            lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_NengetsuKikan.BackColor = Color.Lime
            lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_SanteiTani.BackColor = Color.Lime
            lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            ' Tekiyou is reset to the plain style here because the special-setting-type handler
            ' can turn it Lime and bold for kind 67; without this reset, that mark would survive
            ' into a new entry.
            lbl_ShisetuRukei.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!)
            lbl_Taisyousya.Visible = True
            lbl_Tanisu.BackColor = Color.Lime
            lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!)
        End Sub
        ''' <summary>
        ''' コピーモードを設定します。
        ''' </summary>
        Friend Sub SetCopyMode() Implements IServiceRegister.SetCopyMode
            ' Performs the same steps in the same order as SetInsertMode, so any change to one
            ' must be copied to the other or the two modes will drift apart.
            ClearGrpTouroku()
            grp_Touroku.Enabled = True
            grp_Hihokensya.Enabled = True
            grp_Santei.Enabled = True
            grp_Option.Enabled = True
            grp_KijunTeiinChokaKetsujo.Enabled = True
            inm_Kaisu.Enabled = True
            grp_GaibuService.Enabled = False
            lbl_ShuruiCode.Enabled = True
            lbl_KomokuCode.Enabled = True
            lbl_Ryakusyo.Enabled = True
            lbl_NengetsuKikan.Enabled = True
            lbl_Teiin.Enabled = True
            lbl_TokusyuKubun.Enabled = True
            ied_ServiceRyakusyo.Enabled = True
            idt_KikanEnd.Enabled = True
            icmb_Code.Enabled = True
            ied_Code.Enabled = True
            idt_KikanStart.Enabled = True
            SetEnabledAbbreviate(False)
            icmb_Jyoken.Enabled = False
            icmb_Kubun.Enabled = False
            lbl_Shikyugendogaku.Enabled = True
            grp_TaisyoTaisyogai2.Enabled = True
            rdo_Taisyo2.Checked = True
            rdo_Taisyo1.Checked = True
            lbl_ShisetuRukei.Enabled = True
            icmb_ShisetuRukei.Enabled = False
            SetAllControlBackColor(Color.White)
            SetRadioButtonBackgroundColor(Color.White)
            Me.ActiveControl = icmb_Code
            lbl_ShuruiCode.BackColor = Color.Lime
            lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_KomokuCode.BackColor = Color.Lime
            lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_Ryakusyo.BackColor = Color.Lime
            lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_NengetsuKikan.BackColor = Color.Lime
            lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_SanteiTani.BackColor = Color.Lime
            lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_ShisetuRukei.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ShisetuRukei.Font = New Font("ＭＳ ゴシック", 9.75!)
            lbl_Taisyousya.Visible = True
            lbl_Tanisu.BackColor = Color.Lime
            lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!)
        End Sub
#End Region

#Region "スーパークラスのメソッドのオーバーライド"
        ''' <summary>
        ''' コントロール初期化
        ''' </summary>
        ''' <param name="sender">[in]送信元</param>
        ''' <param name="e">[in]イベント</param>
        ''' <remarks></remarks>
        Private Sub PreservationServiceControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Disabled before the DesignMode check, so the group also appears disabled in the
            ' designer while the data loading below is skipped there.
            grp_Touroku.Enabled = False
            If Me.DesignMode Then Exit Sub
            ' Only BusinessException is caught and shown as a dialog; any other exception from the
            ' loaders leaves this handler unhandled.
            Try
                '算定単位のコンボボックスを設定する
                SetCalcUnitData()
                'サービスの期間制限をセットする
                SetKikanType()

                icmb_Jyoken_Tip.SetToolTip(icmb_Jyoken, "摘要欄の記載が不要なサービスコードでは、空白とします。" + vbCrLf + _
                    "摘要欄への記載が必要となるサービスコードについては、マニュアルを参照してください。")

                icmb_Kubun_Tip.SetToolTip(icmb_Kubun, "特殊設定区分の設定が不要となるサービスでは、空白とします。" + vbCrLf + _
                    "特殊設定区分の設定が必要となるサービスについては、マニュアルを参照してください。")

                lbl_Kikan_Tip.SetToolTip(lbl_Kikan, "以下の加算を登録する場合は、「退所(院)につき」を選択します。" + vbCrLf + _
                    "・退院時共同指導加算")

            Catch be As BusinessException
                MessageBoxViewer.ShowErrorDialog(be)
            End Try
        End Sub
#End Region

#Region "サービス種類選択時のセットされる内容"
        Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged

            'ロード中は除く
            If Me.icmb_Code.SelectedItem Is Nothing Then
                ' Also reached when the Delete key handler sets the index to -1, so clearing the
                ' combo leaves every dependent control as it was.
                Exit Sub
            End If

            Try
                'サービス種類
                Dim serviceKind As ServiceKind
                ' Read once and reused, so every step below works from the same selected kind and
                ' its code.
                serviceKind = GetSelectedServiceKind()

                'モード設定
                SetServiceMode()

                '略称Enable設定
                SetEnabledAbbreviate(serviceKind.CanAbbreviation())

                'グループ集計のクリア
                ClearGrpCalc()

                '摘要欄の設定
                SetRemarksCondition(serviceKind.GetServiceKindCode)

                '特殊設定区分の設定有無チェック
                SetSpecialSettingType(serviceKind.GetServiceKindCode)

                '期間開始の表示
                SetKikanStart(serviceKind.GetServiceKindCode)

                '期間終了の表示
                SetKikanEnd(serviceKind.GetServiceKindCode)

                '施設入所区分の設定
                SetShisetuRukeiType()

                '外部サービス種類。
                If serviceKind.CanUseExternalService() Then
                    '外部サービス種類コードおよび自事業所コード欄・他事業所コード欄の活性設定
                    SetExternalServiceKindData(serviceKind.GetServiceKindCode)
                End If

                'サンプルサービスの表示
                findSampleService()

                'サービス期間開始日の表示
                setIdtKikanStart()

                '背景色・文字色を戻す
                SetComboBoxBackColor(Color.White, icmb_Jyoken)
                SetComboBoxBackColor(Color.White, icmb_Kubun)
                SetComboBoxBackColor(Color.White, icmb_ShisetuRukei)
                SetComboBoxBackColor(Color.White, icmb_Tani)
                SetComboBoxBackColor(Color.White, icmb_Kikan)

            Catch be As BusinessException
                ' If a step throws, the steps after it, including the white background reset, do
                ' not run, and the form keeps a partly set-up state.
                MessageBoxViewer.ShowErrorDialog(be)
            End Try
        End Sub

        ''' <summary>
        ''' 選択されたサービス種類に応じて施設入所区分をセットする
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetShisetuRukeiType()
            ' Rebuilds the facility-entry combo from the master list on every service-kind change,
            ' so any earlier choice in it is dropped.
            Dim mdc As New ServiceMasterDataController

            Dim shisetuRukeis As IList = mdc.GetShisetuRukeis
            ' Clearing and then setting the index to -1 leaves the combo with no item selected
            ' until the user picks one.
            icmb_ShisetuRukei.Clear()
            icmb_ShisetuRukei.SelectedIndex = -1

            For Each codeName As Business.ControlMaster.TO.CodeName In shisetuRukeis
                ' The index returned by Items.Add is the key for SubItems, so display name and
                ' code stay paired by position; later lookups read the code with
                ' SubItems.Item(SelectedIndex).
                Dim intIndex As Integer = icmb_ShisetuRukei.Items.Add(codeName.GetName)
                icmb_ShisetuRukei.SubItems.Add(intIndex, codeName.GetCode)
            Next

        End Sub
#End Region

#Region "日数回数、単位数"

        ''' <summary>
        ''' 単位と日数回数は排他であるため，単位がNullでないときは，日数回数は入力できないようにする
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub icmb_Tani_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Tani.SelectedIndexChanged
            ' When no unit is selected, the count is re-enabled and its text is left unchanged.
            If icmb_Tani.SelectedItem Is Nothing Then
                inm_Kaisu.Enabled = True
                Exit Sub
            End If

            ' For unit code "03" the count depends on the service kind; any other unit code resets
            ' the count to "0" and makes it editable.
            If CStr(icmb_Tani.SubItems.Item(icmb_Tani.SelectedIndex)).Equals("03") Then
                ' With no service kind selected, unit "03" changes nothing, so the count keeps its
                ' current value and enabled state.
                If icmb_Code.SelectedItem IsNot Nothing Then
                    Dim SelectedService As ServiceKind = CType(icmb_Code.SubItems.Item(icmb_Code.SelectedIndex), ServiceKind)
                    If SelectedService.GetServiceKindCode.Equals("67") OrElse SelectedService.GetServiceKindCode.Equals("35") Then
                        inm_Kaisu.Text = "0"
                        inm_Kaisu.Enabled = True
                    Else
                        ' For example, kind "46" with unit "03" ends with the count fixed at "1"
                        ' and locked; kinds "67" and "35" instead get "0" and stay editable.
                        inm_Kaisu.Text = "1"
                        inm_Kaisu.Enabled = False
                    End If
                End If
            Else
                inm_Kaisu.Text = "0"
                inm_Kaisu.Enabled = True
            End If

        End Sub

#End Region

#Region " 特殊設定区分 "

        ''' <summary>
        ''' 特殊設定区分選択時に単位・給付率を設定する
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub icmb_Kubun_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Kubun.SelectedIndexChanged

            ' A cleared special setting type disables the rate inputs, the same call the Delete
            ' key handler makes.
            If icmb_Kubun.SelectedItem Is Nothing Then
                SetRateControl(False, RateControlID.MD)
                Exit Sub
            End If

            Dim strCode As String

            ' The codes listed here share one treatment: unit number set to "0" and both
            ' rdo_Taisyogai buttons checked. The nested tests below only decide which rate control
            ' is enabled and whether Tekiyou is highlighted.
            If icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("01") OrElse _
               icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("10") OrElse _
               icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("11") OrElse _
               icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("14") OrElse _
               icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("15") OrElse _
               icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("16") OrElse _
               icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("17") OrElse _
               icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("18") OrElse _
               icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("25") OrElse _
               icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("30") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("31") OrElse _
                 icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("46") Then
                inm_Tani.Text = "0"
                rdo_Taisyogai1.Checked = True
                rdo_Taisyogai2.Checked = True

                ' Rate control choice within this group: 14, 17, 18, 30, 31 and 46 give Shogu; 15
                ' and 16 give Syogu; 25 gives Sybsgsn; the rest (01, 10, 11) fall to MD.
                If CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("14") OrElse
                   CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("17") OrElse
                   CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("18") OrElse
                   CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("30") OrElse
                   CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("31") OrElse
                   CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("46") Then
                    SetRateControl(True, RateControlID.Shogu)
                ElseIf CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("15") OrElse
                    CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("16") Then
                    SetRateControl(True, RateControlID.Syogu)
                ElseIf CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("25") Then
                    SetRateControl(True, RateControlID.Sybsgsn)
                Else
                    SetRateControl(True, RateControlID.MD)
                End If

                ' Only codes 01, 10 and 11 combined with service kind "67" mark Tekiyou as
                ' required; the 64 branch below resets it to plain.
                If CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("01") _
                    OrElse CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("10") _
                    OrElse CStr(icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex)).Equals("11") _
                    Then
                    strCode = GetSelectedServiceKind.GetServiceKindCode

                    If strCode = "67" Then
                        lbl_Tekiyou.BackColor = Color.Lime
                        lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                    End If
                End If
            ElseIf icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("49") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("50") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("51") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("52") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("53") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("54") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("55") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("56") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("57") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("58") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("59") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("60") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("61") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("62") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("63") Then
                ' Codes 49 to 63 and the 65 to 69 range below are handled the same way: unit
                ' number "0", both rdo_Taisyogai buttons checked, Shogu rate control.
                inm_Tani.Text = "0"
                rdo_Taisyogai1.Checked = True
                rdo_Taisyogai2.Checked = True
                SetRateControl(True, RateControlID.Shogu)
            ElseIf icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("65") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("66") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("67") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("68") OrElse _
                icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("69") Then
                inm_Tani.Text = "0"
                rdo_Taisyogai1.Checked = True
                rdo_Taisyogai2.Checked = True
                SetRateControl(True, RateControlID.Shogu)
            ElseIf icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("20") Then
                ' Codes 20, 44 and 64 check rdo_Taisyogai1 but rdo_Taisyo2, unlike the groups
                ' above, and enable the Sybsgsn rate control.
                inm_Tani.Text = "0"
                rdo_Taisyogai1.Checked = True
                rdo_Taisyo2.Checked = True
                SetRateControl(True, RateControlID.Sybsgsn)
            ElseIf icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("41") Then
                inm_Tani.Text = "0"
                ' For service kind "46" the radio buttons are left alone here because the kind-46
                ' step after this chain sets all of them itself.
                If GetSelectedServiceKind.GetServiceKindCode().Equals("46") = False Then
                    rdo_Taisyogai1.Checked = True
                    rdo_Taisyo2.Checked = True
                End If
                SetRateControl(True, RateControlID.MD)
                ' The MD rate control is switched on and then its rate field is disabled right
                ' away, so for code 41 only the other parts of the control can be edited.
                inm_Rate.Enabled = False
            ElseIf icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("44") Then
                inm_Tani.Text = "0"
                rdo_Taisyogai1.Checked = True
                rdo_Taisyo2.Checked = True
                SetRateControl(True, RateControlID.Sybsgsn)
            ElseIf icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("64") Then
                inm_Tani.Text = "0"
                rdo_Taisyogai1.Checked = True
                rdo_Taisyo2.Checked = True
                SetRateControl(True, RateControlID.Sybsgsn)

                ' Code 64 undoes the Tekiyou highlight that codes 01, 10 and 11 give under kind
                ' 67.
                lbl_Tekiyou.BackColor = Color.FromArgb(192, 255, 255)
                lbl_Tekiyou.Font = New Font("ＭＳ ゴシック", 9.75!)
            Else
                ' Any code not listed disables the rate inputs and leaves the unit number and
                ' radio buttons untouched.
                SetRateControl(False, RateControlID.MD)
            End If

            ' The service-kind rules run after the code branches and override what those branches
            ' set on the same controls.
            strCode = GetSelectedServiceKind.GetServiceKindCode
            If strCode = "46" Then
                chk_Shien1.Checked = True
                chk_Shien2.Checked = True
                ' Selecting unit "03" by index raises icmb_Tani_SelectedIndexChanged when the
                ' index changes; for kind 46 that handler then fixes the count at "1" and disables
                ' it.
                icmb_Tani.SelectedIndex = GetSelectedComboIndex(icmb_Tani, "03")
                rdo_Taisyo1.Checked = False
                rdo_Taisyogai1.Checked = True
                rdo_Taisyo2.Checked = False
                rdo_Taisyogai2.Checked = True
                rdo_Kijun.Checked = True
            ElseIf strCode = "34" Then
                ' Kind "34" only forces rdo_Taisyogai2, whatever the code branch chose for it.
                rdo_Taisyogai2.Checked = True
            End If

            ' Kind "67" disables the rate inputs for every code except 64. For example, code 14
            ' first enables Shogu and is then disabled here, while code 64 keeps Sybsgsn enabled.
            If GetSelectedServiceKind.GetServiceKindCode().Equals("67") Then
                If icmb_Kubun.SubItems.Item(icmb_Kubun.SelectedIndex).Equals("64") = False Then
                    SetRateControl(False, RateControlID.MD)
                End If
            End If

        End Sub
#End Region

#Region " Key Press "

        ''' <summary>
        ''' サービスコード、施設入所区分。特殊設定区分、 外部サービスコード Deleteキー操作
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub icmb_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Code.KeyDown
            ' Delete clears the service kind; the selection handler returns early on no selection,
            ' so the reset is done by SetInsertMode below.
            If e.KeyCode = Keys.Delete Then
                icmb_Code.SelectedIndex = -1
                ' Clears and re-enables the whole entry group; the result is the same in copy mode
                ' because SetCopyMode performs identical steps.
                SetInsertMode()
            End If
        End Sub

        ''' <summary>
        ''' サービスコード、施設入所区分。特殊設定区分、 外部サービスコード Deleteキー操作
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub icmb_Kikan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Kikan.KeyDown
            ' Clears only this combo; no dependent control is reset.
            If e.KeyCode = Keys.Delete Then
                icmb_Kikan.SelectedIndex = -1
            End If
        End Sub
        ''' <summary>
        ''' サービスコード、施設入所区分。特殊設定区分、 外部サービスコード Deleteキー操作
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub icmb_Jyoken_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Jyoken.KeyDown
            If e.KeyCode = Keys.Delete Then
                icmb_Jyoken.SelectedIndex = -1
            End If
        End Sub

        ''' <summary>
        ''' サービスコード、施設入所区分。特殊設定区分、 外部サービスコード Deleteキー操作
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub icmb_Kubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Kubun.KeyDown
            If e.KeyCode = Keys.Delete Then
                icmb_Kubun.SelectedIndex = -1
                ' Matches the no-selection branch of the selection handler, so the rate inputs are
                ' off whether or not that handler runs on the index change.
                SetRateControl(False, RateControlID.MD)
            End If
        End Sub

        ''' <summary>
        ''' サービスコード、施設入所区分。特殊設定区分、 外部サービスコード Deleteキー操作
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub icmb_GaibuCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_GaibuCode.KeyDown
            If e.KeyCode = Keys.Delete Then
                icmb_GaibuCode.SelectedIndex = -1
            End If
        End Sub

        ''' <summary>
        ''' Blocks the minus key so a negative count cannot be typed; every other character goes on
        ''' to the control.
        ''' </summary>
        Private Sub inm_Kaisu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Kaisu.KeyPress

            Dim KeyChar As String = e.KeyChar.ToString
            If KeyChar = "-" Then
                e.Handled = True
                Exit Sub
            End If

        End Sub

#End Region

    End Class
End Namespace
