' Decides which entry fields on the service control can be edited, which are cleared and which are
' styled as required. The decision depends on the selected tab (sogojigyoTab), the chosen service
' kind code and whether the service item master has been imported. The setters read the kind
' either from icmb_Code's SubItems at the selected index or from the first two characters of its
' text. They then switch the enabled and checked state of the rate, burden, care-level and target
' controls. Required labels get a Lime background and bold font; optional ones get the pale
' background and regular font. getSampleServiceEntity serves the date checks, but it also fills an
' empty end date, so calling it can change the form.
Namespace UI.SCR
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister


    ''' <summary>
    ''' 金額欄・給付率欄の操作設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setRateEnable()
        ' Does nothing on any tab other than 定率定額. A kind must already be selected, because
        ' SubItems is indexed by SelectedIndex.
        If sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then
            ' A rate-or-amount type of "1" makes the rate field editable and locks the user-burden
            ' amount. Any other type does the reverse. Each locked field is reset to "0" so it
            ' cannot keep a stale value.
            If (DirectCast(icmb_Code.SubItems(icmb_Code.SelectedIndex), _
                      Business.Master.TO.ServiceKind).GetSogoRateGakuType().Equals("1")) Then
                Me.inm_Kyufuritsu.Enabled = True
                Me.inm_RiyosyaFtnGaku.Enabled = False
                Me.inm_RiyosyaFtnGaku.Text = "0"
            Else
                Me.inm_Kyufuritsu.Enabled = False
                Me.inm_Kyufuritsu.Text = "0"
                Me.inm_RiyosyaFtnGaku.Enabled = True
            End If
            '給付率欄のバックカラー及び文字フォント設定
            If Me.inm_Kyufuritsu.Enabled = True Then
                Me.lbl_Kyufuritsu.BackColor = Color.Lime
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_Kyufuritsu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If

            Dim selectedEntity As Business.Master.TO.CareService

            ' Calling this can also fill idt_KikanEnd when it is empty, so the end date may change
            ' here.
            selectedEntity = getSampleServiceEntity()
            ' Start dates are eight-digit year-month-day strings, so the string comparison sorts
            ' them in date order. A non-copy entry that starts before the cut-off keeps all five
            ' care-level boxes disabled.
            If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 AndAlso
                Not isCopy AndAlso
                (selectedEntity.GetStartDate() < "20240401") Then
                Me.chk_Kaigo1.Enabled = False
                Me.chk_Kaigo2.Enabled = False
                Me.chk_Kaigo3.Enabled = False
                Me.chk_Kaigo4.Enabled = False
                Me.chk_Kaigo5.Enabled = False

            Else
                ' Takes the kind from the first two characters of the combo text, so that text
                ' needs at least two characters. Kinds not listed below leave the care-level boxes
                ' unchanged.
                Dim serviceKindCode As String = Me.icmb_Code.Text.Substring(0, 2)
                Select Case serviceKindCode
                    Case "A3", "A4", "A7", "A8"
                        Me.chk_Kaigo1.Enabled = True
                        Me.chk_Kaigo2.Enabled = True
                        Me.chk_Kaigo3.Enabled = True
                        Me.chk_Kaigo4.Enabled = True
                        Me.chk_Kaigo5.Enabled = True
                    ' For these kinds the boxes are disabled and also unchecked, so no hidden care
                    ' level stays selected.
                    Case "A9", "AA", "AB", "AC", "AD", "AE"
                        Me.chk_Kaigo1.Enabled = False
                        Me.chk_Kaigo2.Enabled = False
                        Me.chk_Kaigo3.Enabled = False
                        Me.chk_Kaigo4.Enabled = False
                        Me.chk_Kaigo5.Enabled = False
                        'クリア
                        Me.chk_Kaigo1.Checked = False
                        Me.chk_Kaigo2.Checked = False
                        Me.chk_Kaigo3.Checked = False
                        Me.chk_Kaigo4.Checked = False
                        Me.chk_Kaigo5.Checked = False
                End Select

            End If
        End If
    End Sub
    ''' <summary>
    ''' 選択した予防・総合事業のタブのため区分欄不要
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setKubunDisable()
        Me.icmb_Kubun.Enabled = False

    End Sub

    ''' <summary>
    ''' Builds a throwaway CareService from the current kind, item code and period inputs. It is
    ''' used only for comparing dates.
    ''' </summary>
    Private Function getSampleServiceEntity() As Business.Master.TO.CareService
        Dim sampleEntity As Business.Master.TO.CareService = New Business.Master.TO.CareService()
        sampleEntity.SetServiceKindCode(GetSelectedServiceKind().GetServiceKindCode())
        sampleEntity.SetServiceItemCode(Me.ied_Code.Text)
        ' The start is converted with True and the end with False. Callers compare the results as
        ' eight-digit strings.
        sampleEntity.SetStartDate(Util.DateUtil.ToDominicalDate(Me.idt_KikanStart.JapaneseDate, True))
        ' An empty end month is filled into the control itself before it is read. A1 and A5 get a
        ' fixed month; every other kind gets the maximum month from DateUtil.
        If Me.idt_KikanEnd.DominicalDate.Equals("") Then
            Dim serviceKindCode As String = Me.icmb_Code.Text.Substring(0, 2)
            If serviceKindCode = "A1" OrElse serviceKindCode = "A5" Then
                Me.idt_KikanEnd.DominicalDate = "202103"
            Else
                Me.idt_KikanEnd.DominicalDate = Util.DateUtil.GetMaxDominicalMonth()
            End If
        End If
        sampleEntity.SetEndDate(Util.DateUtil.ToDominicalDate(Me.idt_KikanEnd.JapaneseDate, False))
        Return sampleEntity
    End Function

    ''' <summary>
    ''' Runs the character validator on the abbreviation field each time focus leaves it.
    ''' </summary>
    Private Sub ied_ServiceRyakusyo_Leave(sender As Object, e As System.EventArgs) Handles ied_ServiceRyakusyo.Leave

        ' The sender is the abbreviation field itself, because this handler is wired only to its
        ' Leave event.
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)

    End Sub


    ''' <summary>
    ''' 対象外スケジュール情報の設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setTaisyoTaisyogai2Enable()
        ' Reads the kind from the selected combo entry, so a kind must be selected before this is
        ' called.
        Dim serviceKindCode As String = DirectCast(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode()
        'サービス項目マスタがインポート済みの場合
        Dim Servicebiz As Controller.Master.ServiceMasterController = New Controller.Master.ServiceMasterController
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then

            '「認知機能低下予防活動A9」「介護予防短期集中予防サービスAA」
            '「住民主体による支援AB」「生活機能向上短期集中プログラムAC」
            '「運動・口腔機能向上サービスAD:AE」を選択した場合
            If serviceKindCode = "A9" _
                OrElse serviceKindCode = "AA" _
                OrElse serviceKindCode = "AB" _
                OrElse serviceKindCode = "AC" _
                OrElse serviceKindCode = "AD" _
                OrElse serviceKindCode = "AE" Then

                ' On the 定率定額 tab, these kinds lock the group and force 対象外. All other kinds
                ' unlock it and reset the choice to 対象.
                Me.lbl_Shikyugendogaku.Enabled = False
                Me.grp_TaisyoTaisyogai2.Enabled = False
                Me.rdo_Taisyogai2.Checked = True
            Else
                '上記以外のサービス種類の場合
                Me.lbl_Shikyugendogaku.Enabled = True
                Me.grp_TaisyoTaisyogai2.Enabled = True
                Me.rdo_Taisyo2.Checked = True
            End If
        ElseIf Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then

            ' On the 独自 tab, AF always locks the group to 対象外.
            If serviceKindCode.Equals("AF") Then
                Me.lbl_Shikyugendogaku.Enabled = False
                Me.grp_TaisyoTaisyogai2.Enabled = False
                Me.rdo_Taisyogai2.Checked = True

            ElseIf Not Servicebiz.IsImported(False) Then
                Me.lbl_Shikyugendogaku.Enabled = True
                Me.grp_TaisyoTaisyogai2.Enabled = True
            Else
                ' If the master is imported, 対象 is selected but the group's Enabled state is not
                ' changed.
                Me.rdo_Taisyo2.Checked = True
                Me.rdo_Taisyogai2.Checked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' サービス種類選択値により［対象外］操作の設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setSogojigyoServiceAloneMode()

        Dim serviceKindCode As String = DirectCast(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode()
        'サービス項目マスタがインポート済みの場合
        '最小限のサービス項目マスタをインポートしておき、一緒に設定する項目を追加のみできる
        Dim Servicebiz As Controller.Master.ServiceMasterController = New Controller.Master.ServiceMasterController
        ' Has no effect on any tab other than 独自.
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then
            ' This only runs on the 独自 tab when the service item master is imported and
            ' the kind is not AF. It clears every entry field so that only the kind selection is
            ' carried over.
            If Not serviceKindCode.Equals("AF") AndAlso
               Servicebiz.IsImported(False) Then

                Me.ied_Code.Text = ""
                Me.ied_ServiceRyakusyo.Text = ""
                Me.inm_Tani.Text = "0"
                '開始年月
                Me.idt_KikanStart.DominicalDate = String.Empty
                ' Picks the second era entry of the start-date control after its date is cleared.
                Me.idt_KikanStart.Gengou.SelectedIndex = 1
                '終了年月
                Me.idt_KikanEnd.DominicalDate = Util.DateUtil.GetMaxDominicalMonth

                Me.chk_Jigyotaisyousya.Checked = False
                '支援1
                Me.chk_Shien1.Checked = False
                '支援　2
                Me.chk_Shien2.Checked = False

                Me.chk_Kaigo1.Checked = False
                Me.chk_Kaigo2.Checked = False
                Me.chk_Kaigo3.Checked = False
                Me.chk_Kaigo4.Checked = False
                Me.chk_Kaigo5.Checked = False

                '単位
                Me.icmb_Tani.SelectedIndex = -1
                '回数
                Me.inm_Kaisu.Text = "0"
                '回数/期間
                Me.icmb_KaisuuLmtTrm.SelectedIndex = -1
                '区分
                Me.icmb_Kubun.SelectedIndex = -1
                '利用者負担額
                Me.inm_RiyosyaFtnGaku.Text = "0"
                '総合事業において「対象外」がラジオボタン（表示上は「対象」に選択）で表示されるので「対象」にする

                Me.rdo_Taisyo2.Checked = True
                Me.rdo_Taisyogai2.Checked = False

                ' Clears the rate field along with the others, even though it is not in the reset
                ' list above.
                Me.inm_Kyufuritsu.Text = "0"
                Me.inm_RiyosyaFtnGaku.Text = "0"
            End If
        End If

    End Sub

    ''' <summary>
    ''' 上限管理欄の背景色・文字フォントの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub inm_Kaisu_TextChanged(sender As Object, e As System.EventArgs) Handles inm_Kaisu.TextChanged
        ' A new controller is created on every text change, so each keystroke queries the import
        ' state again.
        Dim servicebiz As Controller.Master.ServiceMasterController = New Controller.Master.ServiceMasterController
        ' Val reads the leading number of the text, and non-numeric text gives 0. For example, "3"
        ' highlights the label, while "" or "0" falls through to the plain style at the end.
        If Val(Me.inm_Kaisu.Text) <> 0 Then
            '総合事業以外の場合

            If Not Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then
                Me.lbl_KaisuuLmtTrm.BackColor = Color.Lime
                Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                '総合事業の場合
            Else
                Dim serviceKindCode1 As String
                If Me.icmb_Code.SelectedIndex <> -1 Then
                    ' A kind is selected here. If the master is imported and the kind is not AF,
                    ' the label keeps whatever style it had before.
                    serviceKindCode1 = DirectCast(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), _
                       Business.Master.TO.ServiceKind).GetServiceKindCode()

                    If Not servicebiz.IsImported(False) OrElse _
                       serviceKindCode1.Equals("AF") Then
                        Me.lbl_KaisuuLmtTrm.BackColor = Color.Lime
                        Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    End If
                Else
                    ' No kind is selected, so only the import state decides the style.
                    If Not servicebiz.IsImported(False) Then
                        Me.lbl_KaisuuLmtTrm.BackColor = Color.Lime
                        Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                    Else
                        Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
                        Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

                    End If
                End If
            End If
        Else
            Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If

    End Sub

    ''' <summary>
    ''' 回数の delete処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub inm_Kaisu_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles inm_Kaisu.KeyDown
        ' Setting the text to "0" also raises TextChanged, which applies the plain style as well.
        ' The style is still set directly here.
        If e.KeyCode = Keys.Delete Then
            Me.inm_Kaisu.Text = "0"
            Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If
    End Sub
    ''' <summary>
    ''' サービス項目マスタの項目取得によりサービスの使用及び入力操作を設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SogojigyoServiceAloneMode()
        ' Only the 独自 tab is handled; the labels on other tabs are left as they are.
        Dim servicebiz As Controller.Master.ServiceMasterController = New Controller.Master.ServiceMasterController
        Dim serviceKindCode As String

        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then

            serviceKindCode = DirectCast(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), _
                             Business.Master.TO.ServiceKind).GetServiceKindCode()
            ' If the master is not imported, or the kind is AF, every item field is entered by
            ' hand, so all their labels are shown as required.
            If Not servicebiz.IsImported(False) OrElse _
               serviceKindCode.Equals("AF") Then
                '●サービス項目必須項目であるため常に入力必須にする。

                Me.lbl_ShuruiCode.BackColor = Color.Lime
                Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

                Me.lbl_KomokuCode.BackColor = Color.Lime
                Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

                Me.lbl_Ryakusyo.BackColor = Color.Lime
                Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

                Me.lbl_NengetsuKikan.BackColor = Color.Lime
                Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

                Me.lbl_SanteiTani.BackColor = Color.Lime
                Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)


                ' Checking SelectedItem first ensures the SubItems lookup never uses index -1. The
                ' count limit becomes required when the unit code is "03" or a count has been
                ' entered.
                If Me.icmb_Tani.SelectedItem IsNot Nothing AndAlso
                    (CStr(Me.icmb_Tani.SubItems(Me.icmb_Tani.SelectedIndex)).Equals("03") OrElse
                    Me.inm_Kaisu.Value <> Decimal.Zero) Then

                    Me.lbl_KaisuuLmtTrm.BackColor = Color.Lime
                    Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If

                Me.lbl_Taisyousya.Visible = True

                Me.lbl_Tanisu.BackColor = Color.Lime
                Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

            ElseIf servicebiz.IsImported(False) AndAlso Not serviceKindCode.Equals("AF") Then
                If Me.icmb_Code.Enabled Then
                    Me.lbl_ShuruiCode.BackColor = Color.Lime
                    Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_ShuruiCode.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If

                Me.lbl_KomokuCode.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_Ryakusyo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                '■■年月期間■■■■■■■■
                If Me.idt_KikanStart.Enabled Then
                    Me.lbl_NengetsuKikan.BackColor = Color.Lime
                    Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_NengetsuKikan.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If

                Me.lbl_SanteiTani.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_KaisuuLmtTrm.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                Me.lbl_Taisyousya.Visible = False


                If Me.inm_Tani.Enabled Then
                    Me.lbl_Tanisu.BackColor = Color.Lime
                    Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    Me.lbl_Tanisu.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

                End If


            End If
        End If

    End Sub

    ''' <summary>
    ''' ComboBoxの背景色設定を行います。
    ''' </summary>
    ''' <param name="color">変更する色</param>
    ''' <param name="ComboBox">変更するコントロール</param>
    ''' <remarks>
    ''' 入力可能な場合は指定された色、入力不能な場合はコントロール背景色に設定します。
    ''' </remarks>
    Private Sub SetComboBoxBackColor(ByVal color As Color, ByVal ComboBox As CustomControl.CustomComboBox)
        ' The given color is used only while the combo box is enabled; a disabled one gets the
        ' system control color.
        If ComboBox.Enabled Then
            ComboBox.BackColor = color
        Else
            ComboBox.BackColor = SystemColors.Control
        End If
    End Sub

    Private Sub setIdtKikanStart()

        Dim serviceKindCode As String = ""
        Dim flag As Boolean = False
        ' In Visual Basic, comparing with Nothing also matches an empty string. Empty or
        ' one-character text therefore leaves the start date unchanged.
        If (Me.icmb_Code.Text <> Nothing AndAlso Me.icmb_Code.Text.Length >= 2) Then
            serviceKindCode = Me.icmb_Code.Text.Substring(0, 2)
        Else
            Exit Sub
        End If


        Select Case serviceKindCode
            Case "A3", "A4", "A7", "A8"
                flag = True
        End Select

        ' Or evaluates all five checkboxes; the result is the same as OrElse. The start date is
        ' moved forward only for A3, A4, A7 and A8, only when a care level is checked, and only if
        ' the start is before the cut-off. The sample call can also fill an empty end date.
        If (flag AndAlso (Me.chk_Kaigo1.Checked Or Me.chk_Kaigo2.Checked Or Me.chk_Kaigo3.Checked Or Me.chk_Kaigo4.Checked Or Me.chk_Kaigo5.Checked) AndAlso
            (Me.getSampleServiceEntity().GetStartDate() < "20240401")) Then
            '要介護(要支援)①～⑤のいずれかをチェックした時、
            '且つ、適用年月の開始が'20240401'未満であれば
            '開始年月に2024年4月を自動設定
            Me.idt_KikanStart.DominicalDate = Util.DateUtil.ToNumberDate("20240401").ToString().Substring(0, 6)

        End If
    End Sub
    ''' <summary>
    ''' 要介護状態ツールチップの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SettaisyousyaToolTip()
        '予防総合事業(区分支給限度基準額)
        If sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then
            ' The care-level hint label is shown only on the 定率定額 tab, where the care-level
            ' boxes can be enabled.
            Ibl_Youkaigo.Visible = True
            ' The tooltip states the same kinds and start rule that setRateEnable and
            ' setIdtKikanStart enforce, so the text must be updated whenever those rules change.
            lbl_YoukaigoHints.SetToolTip(Me.Ibl_Youkaigo,
            "「要介護1」～「要介護5」（継続利用要介護者）について、以下の条件を満たした場合、" &
            "対象にチェックを入れてください。" & vbCrLf &
            "　・適用年月の開始が令和6年4月以降であること。" & vbCrLf &
            "　・サービス種類がA3・A4・A7・A8のいずれかであること。")
        Else
            Ibl_Youkaigo.Visible = False
        End If
    End Sub
End Class
End Namespace
