' Drives the community-service registration panel by reacting to combo, key and load events and by
' implementing the IServiceRegister mode switches. Choosing a service code sets up the mode,
' abbreviation, remarks and special-setting lists. Choosing a special-setting code then decides
' which rate controls and target radio buttons apply. Choosing a calculation unit fixes or frees
' the count field. SetDefaultMode locks the registration group, and SetInsertMode unlocks it, with
' fewer controls editable once ServiceMasterController reports imported data. Both use label
' colour and bold font to show which fields are editable: lime and bold when editable, pale cyan
' and regular otherwise.
#Region " Imports "

Imports Business.Master.TO

#End Region

Namespace UI.SCR

    Partial Public Class CommunityServiceControl
        Inherits System.Windows.Forms.UserControl
        Implements IServiceRegister
#Region " Controls(Friend) "
#End Region

#Region " Event Handler "

        ''' <summary>
        ''' Runs once when the control loads and prepares the combo data and tooltips, but only at
        ''' run time.
        ''' </summary>
        Private Sub CommunityServiceControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' Done before the DesignMode exit, so the registration group shows disabled in the
            ' designer too; it stays disabled until SetInsertMode enables it.
            Me.grp_Touroku.Enabled = False

            If Me.DesignMode Then Exit Sub
            ' Only BusinessException is caught and shown in a dialog; any other exception from the
            ' setup calls propagates to the caller of Load.
            Try

                Me.SetCalcUnitData()
                Me.SetKikanType()

                ' The tooltips on the remarks and special-setting combos say when each may be left
                ' blank; the period label's tooltip names the addition that needs the
                ' per-discharge option.
                Me.icmb_Jyoken_Tip.SetToolTip(Me.icmb_Jyoken, _
                                         "摘要欄の記載が不要なサービスコードでは、空白とします。" & Microsoft.VisualBasic.Constants.vbCrLf & _
                                         "摘要欄への記載が必要となるサービスコードについては、マニュアルを参照してください。")

                Me.icmb_Kubun_Tip.SetToolTip(Me.icmb_Kubun, _
                                         "特殊設定区分の設定が不要となるサービスでは、空白とします。" & Microsoft.VisualBasic.Constants.vbCrLf & _
                                         "特殊設定区分の設定が必要となるサービスについては、マニュアルを参照してください。")

                Me.lbl_Kikan_Tip.SetToolTip(Me.lbl_Kikan,
                   "以下の加算を登録する場合は、「退所(院)につき」を選択します。" & Microsoft.VisualBasic.Constants.vbCrLf &
                                                "・退院時共同指導加算")

            Catch be As Business.BusinessException

                MessageBoxViewer.ShowErrorDialog(be)

            End Try

        End Sub

        ''' <summary>
        ''' Clearing the selection (index -1, as the Delete key does) reaches the Nothing branch, so
        ''' nothing below runs for an empty code.
        ''' </summary>
        Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged

            If Me.icmb_Code.SelectedItem Is Nothing Then
                ' NOP
            Else
                Try

                    ' The selected kind is read once and reused for the abbreviation flag and both
                    ' kind-code lookups below.
                    Dim serviceKind As ServiceKind
                    serviceKind = Me.GetSelectedServiceKind()

                    Me.SetServiceMode()
                    Me.SetEnabledAbbreviate(serviceKind.CanAbbreviation())
                    Me.chk_Kyushochinyusyosya.Checked = False
                    ' The mode is set and the calculation group cleared before the kind-specific
                    ' lists are loaded, so values from the previous code do not carry over.
                    Me.ClearGrpCalc()

                    ' The remarks and special-setting choices depend on the kind code, so they are
                    ' reloaded on every code change.
                    Me.SetRemarksCondition(serviceKind.GetServiceKindCode())
                    Me.SetSpecialSettingType(serviceKind.GetServiceKindCode())
                    Me.findSampleService()

                    ' Both combos go back to white, clearing any highlight left from an earlier
                    ' selection.
                    Me.SetComboBoxBackColor(Color.White, Me.icmb_Jyoken)
                    Me.SetComboBoxBackColor(Color.White, Me.icmb_Kubun)

                Catch be As Business.BusinessException

                    MessageBoxViewer.ShowErrorDialog(be)

                End Try
            End If
        End Sub

        ''' <summary>
        ''' Links the count field to the calculation unit: with no unit the count stays editable and
        ''' its text is left as it was.
        ''' </summary>
        Private Sub icmb_Tani_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Tani.SelectedIndexChanged

            If Me.icmb_Tani.SelectedItem Is Nothing Then
                Me.inm_Kaisu.Enabled = True
                Exit Sub
            End If

            ' SubItems holds a code for each entry, indexed like the visible items. For example,
            ' picking the entry whose code is "03" sets the count to 1 and locks it. Any other
            ' code resets the count to 0 and unlocks it.
            If CType(Me.icmb_Tani.SubItems(Me.icmb_Tani.SelectedIndex), String).Equals("03") Then
                Me.inm_Kaisu.Text = "1"
                Me.inm_Kaisu.Enabled = False
            Else
                Me.inm_Kaisu.Text = "0"
                Me.inm_Kaisu.Enabled = True
            End If

        End Sub

        ''' <summary>
        ''' Sets up the rate controls, the service-days controls and the target radio buttons for
        ''' the chosen special-setting code, then applies an override by service kind.
        ''' </summary>
        Private Sub icmb_Kubun_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Kubun.SelectedIndexChanged
            If Me.icmb_Kubun.SelectedItem Is Nothing Then
                Me.SetRateControl(False, RateControlID.MD)
            Else
                ' The special-setting code picks the SetRateControl argument: Shogu for 14, 17,
                ' 18, 30, 31, 46, 49–63 and 65–69; Syogu for 15 and 16; Sybsgsn for 20, 25, 47 and
                ' 48; MD for 01, 10, 11, 41 and 42. Unlisted codes and "08", "09", "12" leave the rate
                ' controls disabled.
                Select Case CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String)

                    ' Codes 01, 10 and 11 fall through the nested checks below to the final Else
                    ' and get MD.
                    Case "01", "10", "11", "14", "15", "16", "17", "18", "25", "30", "31", _
                         "46"

                        Me.lbl_ServiceNissu.Enabled = True
                        Me.grp_TaisyoTaisyogai1.Enabled = True
                        ' Each enabling branch resets the unit count to 0 and picks a default
                        ' radio in each target group. This branch picks rdo_Taisyogai1 and
                        ' rdo_Taisyogai2, while codes 20, 41, 47 and 48 pick rdo_Taisyo2 in the
                        ' second group instead.
                        Me.inm_Tani.Text = "0"
                        Me.rdo_Taisyogai1.Checked = True
                        Me.rdo_Taisyogai2.Checked = True
                        If CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String).Equals("14") OrElse _
                           CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String).Equals("17") OrElse _
                           CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String).Equals("18") OrElse _
                           CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String).Equals("30") OrElse _
                           CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String).Equals("31") OrElse _
                           CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String).Equals("46") Then
                            Me.SetRateControl(True, RateControlID.Shogu)
                        ElseIf CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String).Equals("15") OrElse _
                           CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String).Equals("16") Then
                            Me.SetRateControl(True, RateControlID.Syogu)
                        ElseIf CType(Me.icmb_Kubun.SubItems(Me.icmb_Kubun.SelectedIndex), String).Equals("25") Then
                            Me.SetRateControl(True, RateControlID.Sybsgsn)
                        Else
                            Me.SetRateControl(True, RateControlID.MD)
                        End If

                    ' Codes 49–63 and 65–69 run the same steps in two separate Case arms.
                    Case "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63"

                        Me.lbl_ServiceNissu.Enabled = True
                        Me.grp_TaisyoTaisyogai1.Enabled = True
                        Me.inm_Tani.Text = "0"
                        Me.rdo_Taisyogai1.Checked = True
                        Me.rdo_Taisyogai2.Checked = True
                        Me.SetRateControl(True, RateControlID.Shogu)

                    Case "65", "66", "67", "68", "69"

                        Me.lbl_ServiceNissu.Enabled = True
                        Me.grp_TaisyoTaisyogai1.Enabled = True
                        Me.inm_Tani.Text = "0"
                        Me.rdo_Taisyogai1.Checked = True
                        Me.rdo_Taisyogai2.Checked = True
                        Me.SetRateControl(True, RateControlID.Shogu)

                    Case "20"

                        Me.lbl_ServiceNissu.Enabled = True
                        Me.grp_TaisyoTaisyogai1.Enabled = True
                        Me.inm_Tani.Text = "0"
                        Me.rdo_Taisyogai1.Checked = True
                        Me.rdo_Taisyo2.Checked = True
                        Me.SetRateControl(True, RateControlID.Sybsgsn)

                    ' Codes 08 and 09 leave inm_Tani and the second target group as they were;
                    ' only the first group is set.
                    Case "08", "09"

                        Me.rdo_Taisyogai1.Checked = True
                        Me.lbl_ServiceNissu.Enabled = True
                        Me.grp_TaisyoTaisyogai1.Enabled = True
                        Me.SetRateControl(False, RateControlID.MD)

                    ' Code 12 is the only arm that disables the service-days label and the first
                    ' target group.
                    Case "12"

                        Me.rdo_Taisyogai1.Checked = True
                        Me.lbl_ServiceNissu.Enabled = False
                        Me.grp_TaisyoTaisyogai1.Enabled = False
                        Me.SetRateControl(False, RateControlID.MD)

                    Case "41"

                        Me.lbl_ServiceNissu.Enabled = True
                        Me.grp_TaisyoTaisyogai1.Enabled = True
                        Me.inm_Tani.Text = "0"
                        Me.rdo_Taisyogai1.Checked = True
                        Me.rdo_Taisyo2.Checked = True
                        Me.SetRateControl(True, RateControlID.MD)
                        ' SetRateControl enables the rate controls first, then this
                        ' disables inm_Rate alone. Swapping the two lines would leave inm_Rate
                        ' enabled.
                        Me.inm_Rate.Enabled = False

                    Case "42"

                        Me.lbl_ServiceNissu.Enabled = True
                        Me.grp_TaisyoTaisyogai1.Enabled = True
                        Me.inm_Tani.Text = "0"
                        Me.rdo_Taisyogai1.Checked = True
                        Me.rdo_Taisyogai2.Checked = True
                        Me.SetRateControl(True, RateControlID.MD)


                    Case "47", "48"

                        Me.lbl_ServiceNissu.Enabled = True
                        Me.grp_TaisyoTaisyogai1.Enabled = True
                        Me.inm_Tani.Text = "0"
                        Me.rdo_Taisyogai1.Checked = True
                        Me.rdo_Taisyo2.Checked = True
                        Me.SetRateControl(True, RateControlID.Sybsgsn)

                    ' Any code not listed re-enables the service-days controls but leaves the rate
                    ' controls off, as the Nothing branch does.
                    Case Else
                        Me.lbl_ServiceNissu.Enabled = True
                        Me.grp_TaisyoTaisyogai1.Enabled = True
                        Me.SetRateControl(False, RateControlID.MD)
                End Select
                ' Runs after every non-empty code. For service kinds 32, 36, 37 and 54 it
                ' overrides the radio set above. For example, code "20" checks rdo_Taisyo2, but
                ' with kind 32 rdo_Taisyogai2 ends up checked.
                Dim servicekind As String = Me.GetSelectedServiceKind().GetServiceKindCode()
                Select Case servicekind
                    Case "32", "36", "37", "54"
                        Me.rdo_Taisyogai2.Checked = True
                End Select

            End If
        End Sub

        ''' <summary>
        ''' Delete clears the service code and returns the panel to insert mode, which clears the
        ''' registration group again.
        ''' </summary>
        Private Sub icmb_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Code.KeyDown
            If e.KeyCode = Keys.Delete Then
                Me.icmb_Code.SelectedIndex = -1
                SetInsertMode()
            End If
        End Sub

        ''' <summary>
        ''' Delete clears the period choice; no other control is touched.
        ''' </summary>
        Private Sub icmb_Kikan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Kikan.KeyDown
            If e.KeyCode = Keys.Delete Then
                Me.icmb_Kikan.SelectedIndex = -1
            End If
        End Sub

        ''' <summary>
        ''' Delete clears the remarks condition so it can be left blank.
        ''' </summary>
        Private Sub icmb_Jyoken_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Jyoken.KeyDown
            If e.KeyCode = Keys.Delete Then
                Me.icmb_Jyoken.SelectedIndex = -1
            End If
        End Sub

        ''' <summary>
        ''' Delete clears the special setting and applies the same state as an unlisted code: rate
        ''' controls off, service-days controls enabled.
        ''' </summary>
        Private Sub icmb_Kubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Kubun.KeyDown
            If e.KeyCode = Keys.Delete Then
                Me.icmb_Kubun.SelectedIndex = -1
                Me.SetRateControl(False, RateControlID.MD)
                Me.lbl_ServiceNissu.Enabled = True
                Me.grp_TaisyoTaisyogai1.Enabled = True
            End If
        End Sub

        ''' <summary>
        ''' Typed minus signs are swallowed so the count cannot be keyed in as negative; other
        ''' characters are left to the numeric control.
        ''' </summary>
        Private Sub inm_Kaisu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Kaisu.KeyPress
            Dim keyChar As String = e.KeyChar.ToString
            If keyChar = "-" Then
                e.Handled = True
            End If
        End Sub

#End Region

#Region " Interface "

        ''' <summary>
        ''' Always reports the community service type to callers that hold only the IServiceRegister
        ''' interface.
        ''' </summary>
        Friend Function GetServiceType() As ServiceType Implements IServiceRegister.GetServiceType
            Return (ServiceType.COMMUNITY)
        End Function

        ''' <summary>
        ''' Returns the regist field as it stands; this file never sets it.
        ''' </summary>
        Friend Function CanRegist() As Boolean Implements IServiceRegister.CanRegist
            Return Me.regist
        End Function

        ''' <summary>
        ''' Resets to the read-only look: the group is cleared and disabled, all required-field
        ''' labels go pale cyan with regular font, and the target marker label is hidden.
        ''' </summary>
        Friend Overloads Sub SetDefaultMode() Implements IServiceRegister.SetDefaultMode

            Me.ClearGrpTouroku()
            Me.grp_Touroku.Enabled = False
            Me.SetAllControlBackColor(Color.White)
            Me.SetRadioButtonBackgroundColor(Color.FromArgb(192, 255, 192))

            Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!)

            Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!)

            Me.lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!)

            Me.lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!)

            Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!)

            Me.lbl_Taisyousya.Visible = False

            Me.lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!)

        End Sub

        ''' <summary>
        ''' Clears the group, then branches on whether imported master data exists. If it does not,
        ''' every entry field is enabled and the required labels are shown lime and bold. If it
        ''' does, only the service code combo stays editable and the other inputs are disabled.
        ''' </summary>
        Friend Overloads Sub SetInsertMode() Implements IServiceRegister.SetInsertMode

            Me.ClearGrpTouroku()

            ' IsImported is asked again on each call, so switching modes always reflects the
            ' current import state.
            Dim serviceController As New Controller.Master.ServiceMasterController
            If serviceController.IsImported(False) = False Then

                Me.grp_Touroku.Enabled = True
                Me.grp_Hihokensya.Enabled = True
                Me.grp_Santei.Enabled = True
                Me.grp_Option.Enabled = True
                Me.grp_KijunTeiinChokaKetsujo.Enabled = True
                Me.inm_Kaisu.Enabled = True
                Me.lbl_ShuruiCode.Enabled = True
                Me.lbl_KomokuCode.Enabled = True
                Me.lbl_Ryakusyo.Enabled = True
                Me.lbl_NengetsuKikan.Enabled = True
                Me.lbl_Teiin.Enabled = True
                Me.lbl_TokusyuKubun.Enabled = True
                Me.ied_ServiceRyakusyo.Enabled = True
                Me.idt_KikanEnd.Enabled = True
                Me.icmb_Code.Enabled = True
                Me.ied_Code.Enabled = True
                Me.idt_KikanStart.Enabled = True

                ' The abbreviation, checkbox, remarks and special-setting controls start disabled
                ' in both branches. The icmb_Code handler enables abbreviation per service kind
                ' once a code is chosen.
                Me.SetEnabledAbbreviate(False)
                Me.chk_Kyushochinyusyosya.Enabled = False
                Me.icmb_Jyoken.Enabled = False
                Me.icmb_Kubun.Enabled = False

                Me.lbl_ServiceNissu.Enabled = True
                Me.grp_TaisyoTaisyogai1.Enabled = True
                Me.lbl_Shikyugendogaku.Enabled = True
                Me.grp_TaisyoTaisyogai2.Enabled = True
                ' Checking rdo_Taisyo2 and then rdo_Taisyo1 selects the target option in both
                ' groups as the starting state.
                Me.rdo_Taisyo2.Checked = True
                Me.rdo_Taisyo1.Checked = True

                Me.SetAllControlBackColor(Color.White)
                Me.SetRadioButtonBackgroundColor(Color.White)

                ' Focus goes to the service code combo, the first field to fill.
                Me.ActiveControl = Me.icmb_Code

                Me.lbl_ShuruiCode.BackColor = Color.Lime
                Me.lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

                Me.lbl_KomokuCode.BackColor = Color.Lime
                Me.lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

                Me.lbl_Ryakusyo.BackColor = Color.Lime
                Me.lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

                Me.lbl_NengetsuKikan.BackColor = Color.Lime
                Me.lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

                Me.lbl_SanteiTani.BackColor = Color.Lime
                Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

                ' The target marker label is shown only in this branch; the imported branch and
                ' SetDefaultMode hide it.
                Me.lbl_Taisyousya.Visible = True
                Me.lbl_Tanisu.BackColor = Color.Lime
                Me.lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)


            Else
                Me.grp_Touroku.Enabled = True
                Me.grp_Hihokensya.Enabled = False
                Me.grp_Santei.Enabled = False
                Me.grp_Option.Enabled = False
                Me.grp_KijunTeiinChokaKetsujo.Enabled = False
                Me.inm_Kaisu.Enabled = False
                ' inm_Tani is disabled only in this branch; the branch for data not yet imported
                ' does not enable it either.
                Me.inm_Tani.Enabled = False
                Me.lbl_ShuruiCode.Enabled = True
                Me.lbl_KomokuCode.Enabled = True
                Me.lbl_Ryakusyo.Enabled = True
                Me.lbl_NengetsuKikan.Enabled = True
                Me.lbl_Teiin.Enabled = True
                Me.lbl_TokusyuKubun.Enabled = True
                Me.ied_ServiceRyakusyo.Enabled = False
                Me.idt_KikanEnd.Enabled = False
                Me.icmb_Code.Enabled = True
                Me.ied_Code.Enabled = False
                Me.idt_KikanStart.Enabled = False

                Me.SetEnabledAbbreviate(False)
                Me.chk_Kyushochinyusyosya.Enabled = False
                Me.icmb_Jyoken.Enabled = False
                Me.icmb_Kubun.Enabled = False

                Me.lbl_Shikyugendogaku.Enabled = False
                Me.grp_TaisyoTaisyogai2.Enabled = False
                Me.rdo_Taisyo2.Checked = True
                Me.rdo_Taisyo1.Checked = True

                Me.SetAllControlBackColor(Color.White)
                Me.SetRadioButtonBackgroundColor(Color.White)

                Me.ActiveControl = Me.icmb_Code

                ' Each test reads an Enabled value set a few lines above. icmb_Code was just
                ' enabled, so its label always turns lime here. idt_KikanStart and inm_Tani were
                ' just disabled, so their labels always stay pale cyan.
                If Me.icmb_Code.Enabled Then
                    Me.lbl_ShuruiCode.BackColor = Color.Lime
                    Me.lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                Else
                    Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_ShuruiCode.Font = New Font("ＭＳ ゴシック", 9.75!)
                End If

                Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KomokuCode.Font = New Font("ＭＳ ゴシック", 9.75!)

                Me.lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Ryakusyo.Font = New Font("ＭＳ ゴシック", 9.75!)

                If Me.idt_KikanStart.Enabled Then
                    Me.lbl_NengetsuKikan.BackColor = Color.Lime
                    Me.lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                Else
                    Me.lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_NengetsuKikan.Font = New Font("ＭＳ ゴシック", 9.75!)
                End If

                Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SanteiTani.Font = New Font("ＭＳ ゴシック", 9.75!)

                Me.lbl_Taisyousya.Visible = False

                If Me.inm_Tani.Enabled Then
                    Me.lbl_Tanisu.BackColor = Color.Lime
                    Me.lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                Else
                    Me.lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_Tanisu.Font = New Font("ＭＳ ゴシック", 9.75!)
                End If


            End If
        End Sub

#End Region

    End Class

End Namespace
