' Holds the helpers of the 総合事業 service control that set up and refresh the entry screen for the
' current sogojigyoTab. init, kindDataFilter and setEnable adjust the layout, the service kinds on
' offer and which inputs are enabled for that tab. When the service code or the start month loses
' focus, findSampleService looks up sample services and SetSampleService copies the match into the
' division combo and the unit fields. CheckSyoguKsnKbnDpl and checkDitto test whether the entered
' period overlaps another registered period, for duplicate-entry checks. Combo loaders fill a list
' only while it is empty, so later calls keep what is already loaded.
Imports ServiceKind = Business.Master.TO.ServiceKind
Imports CareService = Business.Master.TO.CareService
Imports CodeName = Business.ControlMaster.TO.CodeName
Imports DateUtil = Util.DateUtil


Namespace UI.SCR
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' 給付制限期間のチェック
    ''' </summary>
    ''' <param name="startDateBox"></param>
    ''' <param name="endDateBox"></param>
    ''' <param name="startDate2"></param>
    ''' <param name="endDate2"></param>
    ''' <param name="cmbKubun"></param>
    ''' <param name="syoguKsnKbn"></param>
    ''' <remarks></remarks>
    Private Sub CheckSyoguKsnKbnDpl(ByVal startDateBox As CustomControl.CustomDateTime, ByVal endDateBox As CustomControl.CustomDateTime, _
                                    ByVal startDate2 As String, ByVal endDate2 As String, ByVal cmbKubun As CustomControl.CustomComboBox, _
                                    ByVal syoguKsnKbn As String)


        Dim startDate1 As String = DateUtil.ToDominicalDate(startDateBox.JapaneseDate, True)
        Dim endDate1 As String = DateUtil.ToDominicalDate(endDateBox.JapaneseDate, False)
        ' Overlap test between the entered range (1) and the other range (2). For example, with
        ' range 1 from 20240101 to 20240331 and range 2 ending 20240228, the first clause holds.
        ' If range 2 encloses range 1, the second clause catches it instead. Ranges that only
        ' touch, where end2 equals start1, do not count as overlapping.
        If (endDate2.CompareTo(startDate1) > 0 And endDate2.CompareTo(endDate1) <= 0) _
                OrElse (endDate1.CompareTo(startDate2) > 0 And endDate1.CompareTo(endDate2) <= 0) Then
            ' The duplicate check compares the code stored as the subitem of the form's own
            ' icmb_Kubun selection, not of cmbKubun. The cmbKubun parameter is only recolored and
            ' attached to the exception.
            If icmb_Kubun.SubItems(icmb_Kubun.SelectedIndex).Equals(syoguKsnKbn) Then
                startDateBox.ComboColor = Color.Pink
                endDateBox.ComboColor = Color.Pink

                cmbKubun.BackColor = Color.Pink

                Dim messageParams(0) As String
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

                ' The exception carries the Roman numeral as the message parameter. A code other
                ' than 14 to 18 leaves messageParams(0) as Nothing.
                Throw New InvalidDataException("WKN155", messageParams, cmbKubun)
            Else
                ' Same division code outside the clash, so any earlier pink highlight is cleared.
                startDateBox.ComboColor = Color.White
                endDateBox.ComboColor = Color.White

                cmbKubun.BackColor = Color.White
            End If

        Else
            startDateBox.ComboColor = Color.White
            endDateBox.ComboColor = Color.White

            cmbKubun.BackColor = Color.White

        End If

        ' Reached only when no exception was thrown, so the highlight on icmb_Kubun stays pink
        ' whenever WKN155 is raised.
        SetComboBoxBackColor(Color.White, Me.icmb_Kubun)

    End Sub

    ''' <summary>
    ''' 初期状態を決定する
    ''' </summary>
    ''' <remarks>よく使うので関数にしてます</remarks>
    Private Sub init()
        ' These six inputs are re-enabled on every call, whichever tab is active.
        Me.ied_Code.Enabled = True
        Me.ied_ServiceRyakusyo.Enabled = True
        Me.inm_Tani.Enabled = True
        Me.inm_Kaisu.Enabled = True
        Me.inm_Kyufuritsu.Enabled = True
        Me.inm_RiyosyaFtnGaku.Enabled = True

        ' A tab value that matches none of these cases leaves the layout and the care-level boxes
        ' as they were.
        Select Case sogojigyoTab
            Case Business.Master.TO.EnterpriseServiceType.みなし
                Me.btn_DispMaster.Visible = False

                ' For the みなし tab the three groups move up by 22 pixels and grp_Hihokensya
                ' shrinks from 101 to 82 pixels high, closing the gap left by the hidden
                ' care-level boxes.
                Me.grp_Kyufuritsu.Location = New System.Drawing.Point(7, 381)
                Me.grp_Option.Location = New System.Drawing.Point(7, 300)
                Me.grp_Santei.Location = New System.Drawing.Point(7, 219)
                Me.grp_Hihokensya.Size = New System.Drawing.Size(580, 82)
                Me.chk_Kaigo1.visible = False
                Me.chk_Kaigo2.visible = False
                Me.chk_Kaigo3.visible = False
                Me.chk_Kaigo4.visible = False
                Me.chk_Kaigo5.visible = False
            Case Business.Master.TO.EnterpriseServiceType.独自
                Me.btn_DispMaster.Visible = True

                ' The 独自 and 定率定額 branches restore the same full-height layout, with the five
                ' care-level boxes shown. They differ only in whether btn_DispMaster is visible.
                Me.grp_Kyufuritsu.Location = New System.Drawing.Point(7, 403)
                Me.grp_Option.Location = New System.Drawing.Point(7, 322)
                Me.grp_Santei.Location = New System.Drawing.Point(7, 241)
                Me.grp_Hihokensya.Size = New System.Drawing.Size(580, 101)
                Me.chk_Kaigo1.visible = True
                Me.chk_Kaigo2.visible = True
                Me.chk_Kaigo3.visible = True
                Me.chk_Kaigo4.visible = True
                Me.chk_Kaigo5.visible = True
            Case Business.Master.TO.EnterpriseServiceType.定率定額
                Me.btn_DispMaster.Visible = False

                Me.grp_Kyufuritsu.Location = New System.Drawing.Point(7, 403)
                Me.grp_Option.Location = New System.Drawing.Point(7, 322)
                Me.grp_Santei.Location = New System.Drawing.Point(7, 241)
                Me.grp_Hihokensya.Size = New System.Drawing.Size(580, 101)
                Me.chk_Kaigo1.visible = True
                Me.chk_Kaigo2.visible = True
                Me.chk_Kaigo3.visible = True
                Me.chk_Kaigo4.visible = True
                Me.chk_Kaigo5.visible = True
        End Select

    End Sub

    ''' <summary>
    ''' 総合事業のタイプから表示するサービス種類を制限する（一緒に実施する可能性もあるので上のメソッドに入れるのはやめた）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub kindDataFilter(ByRef serviceKinds As Collections.IList)

        ' If sogojigyoTab matches no case, this empty list is what the caller receives.
        Dim list As Collections.IList = New Collections.ArrayList
        Select Case sogojigyoTab
            Case Business.Master.TO.EnterpriseServiceType.みなし
                ' Each item is cast to ServiceKind, so an element of any other type raises
                ' InvalidCastException. The みなし tab keeps only kinds A1 and A5.
                list = serviceKinds.Cast(Of Object) _
                    .Where(Function(kind) CType(kind, ServiceKind).GetServiceKindCode() = "A1" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "A5").ToList()
            ' The 独自 tab keeps kinds A2, A6 and AF.
            Case Business.Master.TO.EnterpriseServiceType.独自
                list = serviceKinds.Cast(Of Object) _
                .Where(Function(kind) CType(kind, ServiceKind).GetServiceKindCode() = "A2" Or _
                                      CType(kind, ServiceKind).GetServiceKindCode() = "A6" Or _
                                      CType(kind, ServiceKind).GetServiceKindCode() = "AF").ToList()
            ' The 定率定額 tab keeps A3, A4 and A7 through AE.
            Case Business.Master.TO.EnterpriseServiceType.定率定額
                list = serviceKinds.Cast(Of Object) _
                    .Where(Function(kind) CType(kind, ServiceKind).GetServiceKindCode() = "A3" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "A4" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "A7" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "A8" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "A9" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "AA" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "AB" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "AC" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "AD" Or _
                                          CType(kind, ServiceKind).GetServiceKindCode() = "AE").ToList()
        End Select
        ' Because the parameter is ByRef, the caller's reference now points to the filtered
        ' List(Of Object), and the original list itself is not modified.
        serviceKinds = list

    End Sub

    ''' <summary>
    ''' 入力の可不可をセット
    ''' </summary>
    ''' <param name="flag">可にしたい場合にtrue</param>
    ''' <remarks></remarks>
    Private Sub setEnable(ByVal flag As Boolean)
        'スーパークラスでグループボックスがコントロールとして設置されていないため、全コントロールに適用する
        Me.grp_Touroku.Enabled = flag
        ' The remaining inputs follow flag, except the five care-level boxes, whose enabled state
        ' is decided below.
        Me.icmb_Code.Enabled = flag
        Me.ied_Code.Enabled = flag
        Me.ied_ServiceRyakusyo.Enabled = flag
        Me.inm_Tani.Enabled = flag
        Me.idt_KikanStart.Enabled = flag
        Me.idt_KikanEnd.Enabled = flag
        Me.chk_Jigyotaisyousya.Enabled = flag
        Me.chk_Shien1.Enabled = flag
        Me.chk_Shien2.Enabled = flag
        ' On the みなし tab these boxes are left untouched, because init hides them there.
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then
            ' With no service code chosen, the care-level boxes are disabled even when flag is
            ' True.
            If String.IsNullOrEmpty(Me.icmb_Code.Text) Then
                Me.chk_Kaigo1.Enabled = False
                Me.chk_Kaigo2.Enabled = False
                Me.chk_Kaigo3.Enabled = False
                Me.chk_Kaigo4.Enabled = False
                Me.chk_Kaigo5.Enabled = False
            Else
                ' Decided by the first two characters of the code text, so the text needs at least
                ' two characters here. For example, a code starting "AF" enables all five boxes
                ' and one starting "A2" disables them. Any other prefix leaves them unchanged.
                Select Case Me.icmb_Code.Text.Substring(0, 2)
                    Case "AF"
                        Me.chk_Kaigo1.Enabled = True
                        Me.chk_Kaigo2.Enabled = True
                        Me.chk_Kaigo3.Enabled = True
                        Me.chk_Kaigo4.Enabled = True
                        Me.chk_Kaigo5.Enabled = True
                    Case "A2", "A6"
                        Me.chk_Kaigo1.Enabled = False
                        Me.chk_Kaigo2.Enabled = False
                        Me.chk_Kaigo3.Enabled = False
                        Me.chk_Kaigo4.Enabled = False
                        Me.chk_Kaigo5.Enabled = False
                End Select
            End If
        End If
        ' On the 定率定額 tab the prefixes A3, A4, A7 and A8 enable the care-level boxes, and A9
        ' through AE disable them.
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.定率定額 Then
            If String.IsNullOrEmpty(Me.icmb_Code.Text) Then
                Me.chk_Kaigo1.Enabled = False
                Me.chk_Kaigo2.Enabled = False
                Me.chk_Kaigo3.Enabled = False
                Me.chk_Kaigo4.Enabled = False
                Me.chk_Kaigo5.Enabled = False
            Else
                Select Case Me.icmb_Code.Text.Substring(0, 2)
                    Case "A3", "A4", "A7", "A8"
                        Me.chk_Kaigo1.Enabled = True
                        Me.chk_Kaigo2.Enabled = True
                        Me.chk_Kaigo3.Enabled = True
                        Me.chk_Kaigo4.Enabled = True
                        Me.chk_Kaigo5.Enabled = True
                    Case "A9", "AA", "AB", "AC", "AD", "AE"
                        Me.chk_Kaigo1.Enabled = False
                        Me.chk_Kaigo2.Enabled = False
                        Me.chk_Kaigo3.Enabled = False
                        Me.chk_Kaigo4.Enabled = False
                        Me.chk_Kaigo5.Enabled = False
                End Select
            End If
        End If
        Me.icmb_Tani.Enabled = flag
        Me.inm_Kaisu.Enabled = flag
        Me.icmb_KaisuuLmtTrm.Enabled = flag
        Me.inm_Rate.Enabled = flag
        Me.rdo_Taisyo2.Enabled = flag
        Me.rdo_Taisyogai2.Enabled = flag
        Me.inm_Rate2.Enabled = flag
        Me.inm_Kyufuritsu.Enabled = flag
        Me.inm_RiyosyaFtnGaku.Enabled = flag


        ' Called after every other input has been set.
        Me.setKubunDisable()

    End Sub
    ''' <summary>
    ''' Sets only the master-display button's visibility, to the value init uses for the みなし tab.
    ''' The next two methods do the same for the 独自 and 定率定額 tabs.
    ''' </summary>
    Private Sub setEnableMinashi()
        Me.btn_DispMaster.Visible = False
    End Sub
    Private Sub setEnableAlone()
        Me.btn_DispMaster.Visible = True
    End Sub
    Private Sub setEnableFixed()
        Me.btn_DispMaster.Visible = False
    End Sub

    ''' <summary>
    ''' boolをintに変換します
    ''' </summary>
    ''' <param name="flag">変換したいbool</param>
    ''' <remarks></remarks>
    Private Function boolToInt(ByVal flag As Boolean) As Integer
        ' Maps True to 1 and False to 0.
        If flag Then
            Return 1
        Else
            Return 0
        End If
    End Function

#Region "チェックボックスチェンジ"
    Private Sub chk_Abbreviate_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Abbreviate.CheckedChanged
        ' Checking the box selects the unit item whose code subitem is "03". Unchecking it leaves
        ' no unit selected.
        If Me.chk_Abbreviate.Checked Then
            Me.icmb_Tani.SelectedIndex = Me.GetSelectedComboIndex(Me.icmb_Tani, "03")
        Else
            Me.icmb_Tani.SelectedIndex = -1
        End If
    End Sub
#End Region


#Region " 回数・限度期間コンポ設定 "

    ''' <summary>
    ''' Loads the count/limit-period list once, and returns early if any item is already present.
    ''' </summary>
    Private Sub SetKaisuuLmtTrmData()

        'すでに設定されている場合は飛ばす
        If Me.icmb_KaisuuLmtTrm.Items.Count > 0 Then Exit Sub

        Dim dataController As New Controller.Master.ServiceMasterDataController
        Dim kaisuuLmtTrmList As Collections.IList

        kaisuuLmtTrmList = dataController.GetKaisuuLmtTrms

        icmb_KaisuuLmtTrm.Clear()
        Me.icmb_KaisuuLmtTrm.SelectedIndex = -1

        '空白追加
        Me.icmb_KaisuuLmtTrm.Items.Add(String.Empty)
        ' The blank entry sits at index 0 with an empty code, so each SubItems key matches its
        ' position in Items. Selecting index 0 therefore means no limit period.
        icmb_KaisuuLmtTrm.SubItems.Add(0, String.Empty)

        ' Each CodeName contributes its name as the visible text and its code as the subitem under
        ' the same index.
        For Each kaisuuLmtTrm As CodeName In kaisuuLmtTrmList
            Dim index As Integer = Me.icmb_KaisuuLmtTrm.Items.Add(kaisuuLmtTrm.GetName)
            icmb_KaisuuLmtTrm.SubItems.Add(index, kaisuuLmtTrm.GetCode)
        Next
    End Sub


#End Region

    ''' <summary>
    ''' Loads the division list only while the combo is empty. Unlike the limit-period combo, it
    ''' gets no blank entry.
    ''' </summary>
    Private Sub SetKubunData()
        Dim kubunlist As Collections.IList
        If Me.icmb_Kubun.Items.Count <= 0 Then

            Dim dataController As New Controller.Master.ServiceMasterDataController

            Try
                ' Any exception while reading the selected service kind, for example when no kind
                ' is selected, falls back to the list for kind A1.
                kubunlist = dataController.GetSpecialSettings(GetSelectedServiceKind.GetServiceKindCode)
            Catch
                kubunlist = dataController.GetSpecialSettings("A1")
            End Try

            icmb_Kubun.Clear()
            Me.icmb_Kubun.SelectedIndex = -1

            For Each code As CodeName In kubunlist
                Dim index As Integer = Me.icmb_Kubun.Items.Add(code.GetName)
                Me.icmb_Kubun.SubItems.Add(index, code.GetCode)
            Next
        End If
    End Sub

#Region " サービスコンボからコードが選ばれ、かつサービスコード項目がフォーカスを失った時 "
    Private Sub ied_Code_Leave(sender As Object, e As EventArgs) Handles ied_Code.Leave

        ' The 定率定額 tab never prefills from sample services.
        If Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.みなし OrElse _
           Me.sogojigyoTab = Business.Master.TO.EnterpriseServiceType.独自 Then
            Me.findSampleService()
        End If
    End Sub
#End Region

#Region " 回数・期間コンポでデリートされた場合 "

    ''' <summary>
    ''' The Delete key clears the limit-period selection, the only way offered here to return it to
    ''' empty.
    ''' </summary>
    Private Sub icmb_KaisuuLmtTrm_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_KaisuuLmtTrm.KeyDown

        If e.KeyCode = Keys.Delete Then
            Me.icmb_KaisuuLmtTrm.SelectedIndex = -1
        End If
    End Sub
#End Region

    ''' <summary>
    ''' サービスが選ばれたときに検索を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub findSampleService()

        Dim masterController As New Controller.Master.ServiceMasterController

        ' A lookup needs a selected service kind, a non-empty service code and a start month.
        ' Without all three, the sample data in the division combo is cleared.
        If Me.icmb_Code.SelectedIndex < 0 OrElse
           Me.ied_Code.Text.Equals(String.Empty) OrElse
           Me.idt_KikanStart.DominicalDate Is String.Empty Then

            Call masterController.clearSample(Me.icmb_Kubun)

            ' The kind-specific default clearing of the period boxes and the abbreviate box runs
            ' only when a kind is still selected.
            If Me.icmb_Code.SelectedItem IsNot Nothing Then
                Call masterController.ClearDefaultService(CType(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex), ServiceKind).GetServiceKindCode(), _
                Me.idt_KikanStart, Me.idt_KikanEnd, Me.chk_Abbreviate)
            End If
        Else
            ' This entity, built from the current inputs, is the search key for both the code-only
            ' lookup and the code-and-start lookup below.
            Dim service As CareService = Me.getSampleServiceEntity()

            Dim servicelist As Collections.IList = masterController.getSampleServicesByCode(service)

            ' No hit clears the sample and unchecks the abbreviate box, which in turn clears the
            ' unit selection through its CheckedChanged handler.
            If servicelist.Count = 0 Then
                'サンプルサービスがなかった場合はクリア
                Call masterController.clearSample(Me.icmb_Kubun)
                '空白も設定
                Me.chk_Abbreviate.Checked = False
            ElseIf servicelist.Count = 1 Then
                '但し書きもセット
                Call SetSampleService(CType(servicelist.Item(0), CareService))

                '終了も1レコードだけヒットした場合はセット
                Me.idt_KikanEnd.DominicalDate = DateUtil.ToNumberDate(CType(servicelist.Item(0), CareService).GetEndDate).ToString.Substring(0, 6)

                '開始はサンプルサービスの日付よりも後の場合、変更
                If CType(servicelist.Item(0), CareService).GetStartDate > Me.idt_KikanStart.DominicalDate.Substring(0, 6) & "01" Then
                    ' The start box is compared as the first day of its month. For example, a box
                    ' value beginning 202404 becomes 20240401, and a sample that starts later
                    ' moves the box forward to the sample's year and month. A sample that starts
                    ' earlier leaves the box unchanged.
                    Me.idt_KikanStart.DominicalDate = DateUtil.ToNumberDate(CType(servicelist.Item(0), CareService).GetStartDate).ToString.Substring(0, 6)
                End If

                '基本単位数はref時にはdisable
                Me.inm_Rate.Enabled = False
                Me.inm_Rate2.Enabled = False
            Else
                '複数件ヒットしている場合、開始日付でサンプルサービスを探す
                Dim specificServicelist As Collections.IList = masterController.getSampleServicesByCodeAndStart(service)
                ' With several code matches, the search is narrowed by start date and the first
                ' match is used. Unlike the single-hit case, the start box is not moved here.
                If specificServicelist.Count = 0 Then
                    'サンプルサービスがなかった場合はクリア
                    Call masterController.clearSample(Me.icmb_Kubun)
                    '空白も設定
                    Me.chk_Abbreviate.Checked = False
                Else
                    '但し書きもセット
                    Call SetSampleService(CType(specificServicelist.Item(0), CareService))

                    '終了も1レコードだけヒットした場合はセット
                    Me.idt_KikanEnd.DominicalDate = DateUtil.ToNumberDate(CType(specificServicelist.Item(0), CareService).GetEndDate).ToString.Substring(0, 6)

                    '基本単位数はref時にはdisable
                    Me.inm_Rate.Enabled = False
                    Me.inm_Rate2.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 流用サービスを取得し、コントロールにセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSampleService(ByVal service As CareService)
        '上で全クリアされた場所→クリア
        Me.icmb_Kubun.Clear()

        '引数で渡されたいくつかの情報を元に取得してもおうと思ったけど、効率が悪くなりそうなので全部渡す

        Call (New Controller.Master.ServiceMasterDataController).addItemForService(service, Me.icmb_Kubun)

        ' The division combo is refilled for this service before the matching item is selected. -1
        ' means none of its items fit the service.
        Me.icmb_Kubun.SelectedIndex = Me.GetSelectedSpecialSettingsComboIndex(icmb_Kubun, service)

        'サービス区分がない場合
        If Me.icmb_Kubun.SelectedIndex = -1 Then
            ' 選択項目なし
            Me.inm_Tani.Text = service.GetUnitage.ToString
        ElseIf (service.GetSearchConfiguration.GetSyoguksn.Equals("2") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("5") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("6") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("3") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("4") OrElse
                service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("2") OrElse
                service.GetSearchConfiguration.GetTokuteiSyoguksn.Equals("3") OrElse
                service.GetSearchConfiguration.GetBaseupSienKsn.Equals("2") OrElse
                service.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2")) Then
            ' The listed flag values make the unit amount a rate. It is shown as a percent of a
            ' tenth of the stored value, so 137 is shown as 13.7.
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Percent
            Me.inm_Rate.Text = (service.GetUnitage / 10).ToString
        ElseIf (service.GetSearchConfiguration.GetSyoguksn.Equals("7") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("8") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("9") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("A") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("B") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("C") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("D") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("E") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("F") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("G") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("H") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("J") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("K") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("L") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("M") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("N") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("P") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("R") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("S") OrElse
                service.GetSearchConfiguration.GetSyoguksn.Equals("T")) Then

            ' This second group of 処遇改善 codes uses the same tenth-as-percent display.
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Percent
            Me.inm_Rate.Text = (service.GetUnitage / 10).ToString
        ElseIf service.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") OrElse _
               service.GetSearchConfiguration.GetOfficedivision.Equals("2") OrElse _
               service.GetSearchConfiguration.GetAreaivision.Equals("2") OrElse _
               service.GetSearchConfiguration.GetSmbldgsn.Equals("2") Then
            ' Area, office and building adders show the absolute unit amount as a plain number, so
            ' -50 is shown as 50. If a division is selected but no flag group matches, inm_Rate
            ' keeps its earlier text and format.
            Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.Number
            Me.inm_Rate.Text = Math.Abs(service.GetUnitage).ToString
        End If

        ' Only divisions with code 15 or 16 carry a second rate, taken from the service's 処遇改善
        ' unit amount.
        If Me.icmb_Kubun.SelectedIndex <> -1 AndAlso _
           (Me.icmb_Kubun.SubItems.Item(Me.icmb_Kubun.SelectedIndex).ToString.Equals("15") OrElse _
            Me.icmb_Kubun.SubItems.Item(Me.icmb_Kubun.SelectedIndex).ToString.Equals("16")) Then
            Me.inm_Rate2.Text = service.GetUnitageSyoguksn.ToString
        End If
        ' The division combo is locked after any sample is applied, whether or not an item was
        ' matched.
        Me.icmb_Kubun.Enabled = False

    End Sub

    ''' <summary>
    ''' サービスモデルを流用する場合は、区分を選択不可にする
    ''' </summary>
    ''' <param name="service"></param>
    ''' <remarks></remarks>
    Private Sub SetSampleServiceModel(ByVal service As CareService)
        ' Only kinds A1, A5, A2 and A6 lock the division combo. Other kinds leave its enabled
        ' state unchanged.
        Select Case service.GetServiceKindCode
            Case "A1", "A5", "A2", "A6"
                'サービスコード変更可能
                '種類も変更不可にする
                Me.icmb_Kubun.Enabled = False
        End Select
    End Sub

#Region "期間のフォーカス制御"
    Private Sub idt_KikanStart_Leave(sender As Object, e As EventArgs) Handles idt_KikanStart.Leave
        ' Leaving the start box re-runs the code-leave lookup first, which may move the start
        ' month, and then setIdtKikanStart works on the result.
        Me.ied_Code_Leave(sender, e)
        Me.setIdtKikanStart()
        Return
    End Sub
#End Region

#Region "介護CB"
    ''' <summary>
    ''' One handler serves all five care-level boxes. Only checking a box triggers setIdtKikanStart,
    ''' and unchecking does nothing.
    ''' </summary>
    Private Sub chk_Kaigo_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Kaigo1.CheckedChanged, chk_Kaigo2.CheckedChanged, chk_Kaigo3.CheckedChanged, chk_Kaigo4.CheckedChanged, chk_Kaigo5.CheckedChanged
        Dim kaigoCheckBox As CheckBox = CType(sender, CheckBox)
        If kaigoCheckBox.Checked Then
            Me.setIdtKikanStart()
        End If
        Return
    End Sub
#End Region

    ''' <summary>
    ''' 重複チェックを行う
    ''' </summary>
    ''' <param name="serviceKindItemCode">手帳入力に登録されているサービス種類コードとサービスコードをつなげたもの</param>
    ''' <param name="selectedServiceKind">現在選択されているサービス種類</param>
    ''' <param name="dataModel">グリッドのデータモデル</param>
    ''' <param name="i">データのインデックス</param>
    ''' <returns>重複していればtrue</returns>
    ''' <remarks>保険者については確認せず、手帳入力に登録されている保険者が被保険者
    ''' に適応されている保険者と同じかどうかを調べて重複とする</remarks>
    Private Function checkDitto(ByVal serviceKindItemCode As String, ByVal selectedServiceKind As ServiceKind,
                                ByVal dataModel As DataGridView, ByVal i As Integer) As Boolean

        ' Fixed grid column positions for the start date, the end date and the insurer number. The
        ' three cells in row i must hold values, because each is converted with ToString.
        Const START_COLUMN As Integer = 1
        Const END_COLUMN As Integer = 4
        Const INSURANCE_NO As Integer = 7

        Dim dataStart As String = DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(START_COLUMN).Value.ToString, True)
        Dim dataEnd As String = DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(END_COLUMN).Value.ToString, False)
        Dim dataInsuranceNo As String = dataModel.Rows(i).Cells(INSURANCE_NO).Value.ToString

        ' The grid key joins the kind code and the service code with a hyphen, so kind A2 with
        ' code 1111 must read exactly "A2-1111".
        If serviceKindItemCode.Equals(selectedServiceKind.GetServiceKindCode + "-" + Me.ied_Code.Text) Then
            ' Same overlap rule as in CheckSyoguKsnKbnDpl, with the grid row as the other range
            ' and the form's period boxes as the entered range.
            If (dataEnd.CompareTo(DateUtil.ToDominicalDate(Me.idt_KikanStart.JapaneseDate, True)) > 0 _
                And dataEnd.CompareTo(DateUtil.ToDominicalDate(Me.idt_KikanEnd.JapaneseDate, False)) <= 0) _
            OrElse (DateUtil.ToDominicalDate(Me.idt_KikanEnd.JapaneseDate, False).CompareTo(dataStart) > 0 _
                    And DateUtil.ToDominicalDate(Me.idt_KikanEnd.JapaneseDate, False).CompareTo(dataEnd) <= 0) Then
                ' A row counts as a duplicate only when its key, its period and its insurer number
                ' all match. Any single mismatch returns False.
                If dataInsuranceNo.Equals(Me.insuranceNo) Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function

End Class
End Namespace
