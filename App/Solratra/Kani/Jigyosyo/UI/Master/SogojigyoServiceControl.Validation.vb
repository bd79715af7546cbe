' Validates the service entry form and turns its inputs into an EnterpriseService record.
' CheckData first resets every input to white, then runs its checks in order and stops at the
' first failure: it colours the offending control pink and throws InvalidDataException with a
' message code. If every check passes it sets regist. AssembleCareService then reads the same
' controls and fills the EnterpriseService and the search and control configurations it gets from
' it. The two index helpers go the other way, finding the combo row that matches a stored code or
' flag.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Exceptions
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.Util.Extension
Imports Solratra.Kani.Jigyosyo.Util.FarPoint
Imports Solratra.Kani.Jigyosyo.UI


Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "登録"

    ''' <summary>
    ''' 登録前入力チェック
    ''' </summary>
    ''' <param name="isNew">新規登録かどうか</param>
    ''' <param name="editting">編集状態かどうか</param>
    ''' <param name="dataModel">全期間の介護保険サービスデータ(新規登録時のみ渡される。既存情報が編集された場合はnothingが渡される)</param>
    ''' <remarks>サービスコードは重複レコードのチェック</remarks>
    ''' <exception cref="InvalidDataException">入力された番号に間違いがある場合</exception>
    Friend Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal dataModel As FarPoint.Win.Spread.Model.ISheetDataModel) Implements IServiceRegister.CheckData

        '色を決定
        SetAllControlBackColor(Color.White)

        '事業所コード
        checkRequire(icmb_Code)

        'サービスコード
        checkRequire(ied_Code)
        ' The service code must pass the validator's digit check, with 4 given as its argument,
        ' after the required check.
        UIDataValidator.CheckDigitNumber(ied_Code, 4)

        'サービス略称
        checkRequire(ied_ServiceRyakusyo)


        ' With no 区分 selected the unit field is required. With one selected, AssembleCareService
        ' takes the unit from inm_Rate instead of inm_Tani, so a nonzero inm_Tani is rejected for
        ' codes 01, 10, 11 and 14 to 17.
        If icmb_Kubun.SelectedIndex = -1 Then
            '区分

            UIDataValidator.CheckRequire(inm_Tani)
        Else
            '単位

            If inm_Tani.Value <> 0 AndAlso inm_Tani.Text.Equals("") = False Then

                ' Each rejected 区分 code has its own message code, and the unit field goes pink
                ' before the throw. Any other code falls through to the reset below.
                Select Case CStr(icmb_Kubun.SelectedItem.SubItems(1).Value)
                    Case "01"
                        '特別地域加算
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("N170", inm_Tani)
                    Case "10"
                        '事業所所在地加算
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("N171", inm_Tani)
                    Case "11"
                        '事業所所在地一定以上加算
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("N172", inm_Tani)
                    Case "14", "15", "16", "17"
                        '障害者支援区分加算での単位
                        inm_Tani.BackColor = Color.Pink
                        Throw New InvalidDataException("N173", inm_Tani)
                    Case Else

                End Select

                ' This line is reached only when no case threw, so the field's earlier error
                ' colour is cleared.
                inm_Tani.BackColor = Color.White
            End If
        End If

        '単位の範囲数値
        If inm_Tani.Value > 99999 Or inm_Tani.Value < -9999 Then
            ' The accepted range is -9999 to 99999 inclusive. For example, 100000 or -10000 throws
            ' N025, while 99999 passes.
            inm_Tani.BackColor = Color.Pink
            Throw New InvalidDataException("N025", inm_Tani)
        Else
            inm_Tani.BackColor = Color.White
        End If

        '基準期間 始
        checkRequire(idt_KikanStart)
        ' Dereferencing Value.Value relies on the required check just above having run first. Any
        ' start date earlier than 2015-04-01, such as 2015-03-31, throws W068.
        If idt_KikanStart.Value.Value.Date.CompareTo(DateUtil.ToDate("20150401")) < 0 Then
            idt_KikanStart.BackColor = Color.Pink
            Throw New InvalidDataException("W068", idt_KikanStart)
        End If
        ' White is restored only once the start date has passed both checks.
        idt_KikanStart.BackColor = Color.White

        '基準期間　終
        checkRequire(idt_KikanEnd)
        '★★★２つの日付が逆転していたらエラー
        UIDataValidator.CheckRange(idt_KikanStart, idt_KikanEnd)

        'ここからサービス値のチェック
        '種類コード
        Dim kind As ServiceKind = GetSelectedServiceKind()

        ' Counts the rows that matched the kind while both key controls are disabled, so that the
        ' first matching row is left out of the overlap check.
        Dim count = 0

        '既存情報は必須ではないので、全期間データを使用して確認。
        For i As Integer = 0 To dataModel.RowCount - 1
            ' The columns read are: 0 for the kind code, 1 for the start date, 4 for the end date
            ' and 7 for the service code. Each date is converted with a flag that marks it as a
            ' start or an end.
            Dim sKind As String = dataModel.GetValue(i, 0).ToString()
            Dim start As String = DateUtil.ToDominicalDate(dataModel.GetValue(i, 1).ToString(), True)
            Dim [end] As String = DateUtil.ToDominicalDate(dataModel.GetValue(i, 4).ToString(), False)
            Dim code As String = dataModel.GetValue(i, 7).ToString()
            '種類コードが一致する場合
            If checkDitto(sKind, kind, dataModel, i) Then

                ' While either key control is enabled, every row with a matching kind is checked
                ' for a date overlap.
                If icmb_Code.Enabled OrElse idt_KikanStart.Enabled Then
                    UIDataValidator.CheckOverlapping(idt_KikanStart, idt_KikanEnd, start, [end])
                Else
                    ' With both key controls disabled, the first matching row only moves count
                    ' from 0 to 1 and gets no check. From the second matching row on, count is
                    ' nonzero, so the row is checked, count is reset to 0 and then raised back to
                    ' 1. The result is that only the first matching row is skipped.
                    If count <> 0 Then
                        count = 0
                        UIDataValidator.CheckOverlapping(idt_KikanStart, idt_KikanEnd, start, [end])
                    End If
                End If

                count += 1
            End If
        Next


        '事業対象者
        If chk_Jigyotaisyousya.Enabled OrElse
           chk_Shien1.Enabled OrElse
           chk_Shien2.Enabled Then

            ' If any of the three target checkboxes can be used, at least one of them must be
            ' ticked. The error is attached to chk_Jigyotaisyousya whichever checkbox is missing.
            If Not (chk_Jigyotaisyousya.Checked Or
               chk_Shien1.Checked Or
               chk_Shien2.Checked) Then
                Throw New InvalidDataException("N174", chk_Jigyotaisyousya)
            End If
        End If

        '利用単位
        checkRequire(icmb_Tani)

        '回数

        If inm_Kaisu.Value > 0 Then
            ' The limit-period combo is required only when a count above zero is entered.
            checkRequire(icmb_KaisuuLmtTrm)
        Else
            icmb_KaisuuLmtTrm.BackColor = Color.White
        End If

        '区分支給限度
        If rdo_Taisyo2.Checked = True AndAlso
           icmb_Kubun.SelectedItem IsNot Nothing Then
            ' When the "subject to the limit" radio button (rdo_Taisyo2) is chosen, 区分 codes 01,
            ' 10 and 11 are rejected, while 14 to 17 and all other codes pass. AssembleCareService
            ' stores this choice as supply limit type "1".
            Select Case CStr(icmb_Kubun.SelectedItem.SubItems(1).Value)
                Case "01"
                    '特別地域加算
                    rdo_Taisyogai2.BackColor = Color.Pink
                    Throw New InvalidDataException("N170", chk_Jigyotaisyousya)
                Case "10"
                    '事業所所在地加算
                    rdo_Taisyogai2.BackColor = Color.Pink
                    Throw New InvalidDataException("N171", chk_Jigyotaisyousya)
                Case "11"
                    '事業所所在地一定以上加算
                    rdo_Taisyogai2.BackColor = Color.Pink
                    Throw New InvalidDataException("N172", chk_Jigyotaisyousya)
            End Select
            rdo_Taisyogai2.BackColor = Color.White
        Else
            ' SetAllControlBackColor does not cover rdo_Taisyogai2, so both branches clear its
            ' colour here.
            rdo_Taisyogai2.BackColor = Color.White
        End If

        '総合事業のタブの時のみの項目
        If sogojigyoTab = EnterpriseServiceType.GENKYAKU_HANI_TAISYO_SERVICE Then

            '給付率又は利用者負担額(給付率)
            If CType(icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind).GetSogoRateGakuType().Equals("1") Then
                '区分が「給付率」
                checkRequire(inm_Kyufuritsu)
            Else
                '区分が「利用者負担額」
                If inm_RiyosyaFtnGaku.Value <> 0 Then
                    checkRequire(inm_RiyosyaFtnGaku)
                End If
            End If

        End If

        ' The last check hands an entity built from the form to the controller. The controller
        ' returns a message code and also yields isKakko, which is then passed on in the
        ' exception.
        Dim scon As New Controller.Master.ServiceMasterController
        '名称が括弧の対象になったかを表す
        Dim isKakko As String = String.Empty

        Dim mode As String = scon.sampleServiceCheck(getSampleServiceEntity(), isKakko)

        ' Only the four codes below stop registration. Any other return value lets the method
        ' reach the regist flag.
        Select Case mode
            Case "N177"
                '基準期間［始］と基準期間［終］
                idt_KikanStart.BackColor = Color.Pink
                idt_KikanEnd.BackColor = Color.Pink
                ' N177 marks both period fields and is raised without a control or extra argument.
                Throw New InvalidDataException("N177")

            Case "N178"
                '基準期間［始］
                idt_KikanStart.BackColor = Color.Pink
                Throw New InvalidDataException("N178", isKakko)

            Case "N110"
                '基準期間［終］
                idt_KikanEnd.BackColor = Color.Pink
                Throw New InvalidDataException("N110", isKakko)

            Case "N179"
                '基準期間［終］
                idt_KikanEnd.BackColor = Color.Pink
                Throw New InvalidDataException("N179", isKakko)

        End Select

        ' Every failed check above throws before this line, so regist becomes True only when all
        ' checks pass.
        regist = True

    End Sub

    ''' <summary>
    ''' 登録処理
    ''' </summary>
    Friend Overridable Function AssembleCareService() As CareService Implements IServiceRegister.AssembleCareService

        ' The search and control configurations come from the new EnterpriseService itself. The
        ' settings made on sc and ss below go on those objects rather than on separate ones.
        Dim es As New EnterpriseService()
        Dim sc As ServiceControlConfiguration = es.GetControlConfiguration()
        Dim ss As ServiceSearchConfiguration = es.GetSearchConfiguration()

        '保険者番号
        es.SetInsuranceNo(insuranceNo)

        '種類コード
        es.SetServiceKindCode(GetSelectedServiceKind().GetServiceKindCode())
        'サービスコード
        es.SetServiceItemCode(ied_Code.Text)
        '基準期間始
        es.SetStartDate(DateUtil.ToDominicalDate(idt_KikanStart.Text, True))
        '基準期間終
        es.SetEndDate(DateUtil.ToDominicalDate(idt_KikanEnd.Text, False))
        'サービス略称名
        es.SetServiceName(ied_ServiceRyakusyo.Text)

        '単位
        If icmb_Kubun.SelectedIndex = -1 Then
            ' This choice of unit source matches CheckData: inm_Tani is used with no 区分 selected,
            ' and inm_Rate is used otherwise.
            es.SetUnitage(CInt(inm_Tani.Value))
        Else
            es.SetUnitage(CInt(inm_Rate.Value))
        End If

        '利用単位
        If icmb_Tani.SelectedIndex > -1 Then
            ' Each combo stores its code in SubItems(1). When nothing is selected, an empty string
            ' is stored.
            es.SetCalcUnit(CStr(icmb_Tani.SelectedItem.SubItems(1).Value))
        Else
            es.SetCalcUnit(String.Empty)
        End If

        '回数
        es.SetLimitCount(CInt(inm_Kaisu.Value))
        '区分支給限度
        If icmb_KaisuuLmtTrm.SelectedIndex > -1 Then
            es.SetCalcPriod(CStr(icmb_KaisuuLmtTrm.SelectedItem.SubItems(1).Value))
        Else
            es.SetCalcPriod(String.Empty)
        End If
        If rdo_Taisyo2.Checked = True Then
            ' "1" means the 区分支給限度 radio button rdo_Taisyo2 was chosen, and "0" means any other
            ' choice.
            sc.SetSupplyLimitType("1")
        Else
            sc.SetSupplyLimitType("0")
        End If

        '総合事業のタブの時のみの項目
        '給付率
        es.SetBenefitRate(CShort(inm_Kyufuritsu.Value))

        '利用者負担額(給付率)
        es.SetUserWeightedAmount(CInt(inm_RiyosyaFtnGaku.Value))


        '事業対象者
        es.SetJigyoTaisyo(Me.boolToInt(chk_Jigyotaisyousya.Checked).ToString())

        '要支援区分
        es.SetNeedOfSupport1(Me.boolToInt(chk_Shien1.Checked).ToString())

        '要支援区分
        es.SetNeedOfSupport2(Me.boolToInt(chk_Shien2.Checked).ToString())

        '作成年月日
        es.SetCreateYMD(Format(Now, "yyyyMMdd"))


        '文字連番区分
        '対象サービスコード
        es.SetRemarksCondition("99")

        ' Maps the 区分 code to search flags. 01 sets SpecialAreaAdder "2", 10 sets Officedivision
        ' "2", 11 sets Areadivision "2", and 14 to 17 set Syoguksn "2" to "5".
        ' GetSelectedSpecialSettingsComboIndex reads the same flags back to pick the combo row.
        If icmb_Kubun.SelectedIndex > -1 Then
            Select Case CStr(icmb_Kubun.SelectedItem.SubItems(1).Value)
                Case "01"
                    '特別地域加算
                    ss.SetSpecialAreaAdder("2")
                    ss.SetOfficedivision("0")
                    ss.SetAreadivision("0")
                Case "10"
                    '事業所所在地加算
                    ss.SetSpecialAreaAdder("0")
                    ss.SetOfficedivision("2")
                    ss.SetAreadivision("0")
                Case "11"
                    '事業所所在地一定以上加算
                    ss.SetSpecialAreaAdder("0")
                    ss.SetOfficedivision("0")
                    ss.SetAreadivision("2")
                Case "14"
                    '福祉専門職員配置等加算Ⅰ
                    ss.SetSpecialAreaAdder("0")
                    ss.SetOfficedivision("0")
                    ss.SetAreadivision("0")
                    ss.SetSyoguksn("2")
                Case "15"
                    '福祉専門職員配置等加算Ⅱ
                    ss.SetSpecialAreaAdder("0")
                    ss.SetOfficedivision("0")
                    ss.SetAreadivision("0")
                    ss.SetSyoguksn("3")
                    ' Codes 15 and 16 also store the second rate field as the Syoguksn unit.
                    es.SetUnitageSyoguksn(CInt(inm_Rate2.Value))
                Case "16"
                    '福祉専門職員配置等加算Ⅲ
                    ss.SetSpecialAreaAdder("0")
                    ss.SetOfficedivision("0")
                    ss.SetAreadivision("0")
                    ss.SetSyoguksn("4")
                    es.SetUnitageSyoguksn(CInt(inm_Rate2.Value))
                Case "17"
                    '福祉専門職員配置等加算Ⅳ
                    ss.SetSpecialAreaAdder("0")
                    ss.SetOfficedivision("0")
                    ss.SetAreadivision("0")
                    ss.SetSyoguksn("5")
            End Select

            ' The unit type depends on both the 区分 group and the abbreviate checkbox. For 01, 10
            ' and 11 it is "07" if ticked and "03" if not. For 14 to 17 it is "09" or "08". Any
            ' other code leaves the unit type unset.
            Select Case CStr(icmb_Kubun.SelectedItem.SubItems(1).Value)
                Case "01", "10", "11"
                    If chk_Abbreviate.Checked = True Then
                        es.SetUnitageType("07")
                    Else
                        es.SetUnitageType("03")
                    End If

                Case "14", "15", "16", "17"
                    If chk_Abbreviate.Checked = True Then
                        es.SetUnitageType("09")
                    Else
                        es.SetUnitageType("08")
                    End If

            End Select
        Else
            ' With no 区分 selected, all three area flags are "0". The unit type is "06" when
            ' abbreviated and empty otherwise.
            ss.SetSpecialAreaAdder("0")
            ss.SetOfficedivision("0")
            ss.SetAreadivision("0")
            If chk_Abbreviate.Checked = True Then
                es.SetUnitageType("06")
            Else
                es.SetUnitageType(String.Empty)
            End If
        End If

        'IVの項目
        Select Case sogojigyoTab
            ' The tab decides the category and change types. KYOTAKU gets 1 and 1, and
            ' GENKYAKU_HANI_TAISYO gets an empty category with change type 3.
            Case EnterpriseServiceType.KYOTAKU_SERVICE
                es.SetSogoServiceCategoryType("1")
                es.SetSogoServiceChangeType("1")
            Case EnterpriseServiceType.GENKYAKU_HANI_SYUFUKUTEKI_SERVICE
                es.SetSogoServiceCategoryType("2")
                'サービス変更事項基本情報共通区分(342)
                'サービス変更届出届出基本情報共通区分を識別
                Dim Scontroller As New Solratra.Kani.Jigyosyo.Controller.Master.ServiceMasterController()
                ' This new instance is replaced at once by the controller's lookup result.
                Dim dw_ES = New EnterpriseService

                ' The lookup is passed the partly filled es, which already holds the kind code,
                ' dates and other values set above.
                dw_ES = Scontroller.GetEnterpriseServiceForChangeType(es)
                'サービス変更届基本情報が存在しない場合
                If dw_ES.GetServiceKindCode().Equals(String.Empty) Then
                    '変更内容等(変更届出)
                    es.SetSogoServiceChangeType("2")
                Else
                    ' If the lookup found a record, its change type is copied. If the kind code is
                    ' empty, meaning no record was found, change type "2" is used instead.
                    es.SetSogoServiceChangeType(dw_ES.GetsogoServiceChangeType())
                End If


            Case EnterpriseServiceType.GENKYAKU_HANI_TAISYO_SERVICE
                es.SetSogoServiceCategoryType(String.Empty)
                es.SetSogoServiceChangeType("3")
        End Select

        '給付率or利用者負担額(給付率)　区分
        Select Case es.GetServiceKindCode()
            ' This reads the kind code set near the top of this method, so this step must stay
            ' after it. For example, kind A4 gets rate type "2", A1 gets "1", and any code not
            ' listed gets an empty string.
            Case "A4", "A8", "AA", "AC", "AE"
                '利用者負担額(給付率)
                es.SetSogoRateGakuType("2")
            Case "A1", "A2", "A3", "A5", "A6", "A7", "A9", "AB", "AD"
                '給付率
                es.SetSogoRateGakuType("1")
            Case Else
                es.SetSogoRateGakuType(String.Empty)
        End Select

        Return es

    End Function

#End Region

    ''' <summary>
    ''' 指定されたコンボボックスから値で検索してインデックスを返す
    ''' </summary>
    Private Function GetSelectedComboIndex(ByVal combo As GrapeCity.Win.Editors.GcComboBox, ByVal value As String) As Integer

        ' Linear search over the codes in SubItems(1). It returns the first row that matches, or
        ' -1 if none match or the combo is empty.
        For i As Integer = 0 To combo.Items.Count - 1
            If CStr(combo.Items(i).SubItems(1).Value) = value Then
                Return i
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' 特例コードの設定に基づく特殊なコンボボックスからインデックスを返す
    ''' </summary>
    ''' <param name="combo">コンボボックス</param>
    ''' <param name="service">選択されたサービス</param>
    ''' <remarks>以下に定義されている値を解析して、インデックスを返す。
    ''' <para>特別地域加算：[01]</para>
    ''' <para>事業所所在地加算：[10]</para>
    ''' <para>事業所所在地一定以上加算：[11]</para></remarks>
    Private Function GetSelectedSpecialSettingsComboIndex(ByVal combo As GrapeCity.Win.Editors.GcComboBox, ByVal service As CareService) As Integer

        ' The flags are tested in a fixed order: SpecialAreaAdder, Officedivision, Areaivision,
        ' then Syoguksn "2" to "5". The first flag that matches decides the result. If that flag's
        ' code is missing from the combo, -1 is returned without trying the later flags.
        Dim ss As ServiceSearchConfiguration = service.GetSearchConfiguration()

        '特別地域加算・事業所所在地加算・事業所所在地一定以上加算のいずれか
        If ss.GetSpecialAreaAdder().Equals("2") Then
            '特別地域加算
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "01" Then
                    Return i
                End If
            Next
            Return -1
        End If

        If ss.GetOfficedivision().Equals("2") Then
            '事業所所在地加算
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "10" Then
                    Return i
                End If
            Next
            Return -1
        End If

        If ss.GetAreaivision().Equals("2") Then
            '事業所所在地一定以上加算
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "11" Then
                    Return i
                End If
            Next
            Return -1
        End If

        If ss.GetSyoguksn().Equals("2") Then
            '福祉専門職員配置等加算Ⅰ
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "14" Then
                    Return i
                End If
            Next
            Return -1
        End If

        If ss.GetSyoguksn().Equals("3") Then
            '福祉専門職員配置等加算Ⅱ
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "15" Then
                    Return i
                End If
            Next
            Return -1
        End If

        If ss.GetSyoguksn().Equals("4") Then
            '福祉専門職員配置等加算Ⅲ
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "16" Then
                    Return i
                End If
            Next
            Return -1
        End If

        If ss.GetSyoguksn().Equals("5") Then
            '福祉専門職員配置等加算Ⅳ
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items(i).SubItems(1).Value) = "17" Then
                    Return i
                End If
            Next
            Return -1
        End If

        ' Returns -1 when no flag holds one of the tested values, meaning no special 区分 applies.
        Return -1

    End Function

    ''' <summary>
    ''' 色を設定
    ''' </summary>
    Friend Sub SetAllControlBackColor(ByVal color As Color) Implements IServiceRegister.SetAllControlBackColor

        'サービスコード
        icmb_Code.BackColor = color
        'サービスコードチェック用入力欄
        ied_Code.BackColor = color
        'サービス略称
        ied_ServiceRyakusyo.BackColor = color
        '単位
        inm_Tani.BackColor = color
        '基準期間始
        idt_KikanStart.BackColor = color
        '基準期間終
        idt_KikanEnd.BackColor = color
        '利用単位
        icmb_Tani.BackColor = color
        '回数
        inm_Kaisu.BackColor = color
        '区分支給限度
        icmb_KaisuuLmtTrm.BackColor = color
        '他事業所
        icmb_Kubun.BackColor = color
        '住所地レート
        inm_Rate.BackColor = color
        ' The second rate field, which AssembleCareService uses for codes 15 and 16, is reset
        ' along with the other inputs.
        inm_Rate2.BackColor = color
        '給付率又は利用者負担額(給付率)
        inm_Kyufuritsu.BackColor = color
        '利用者負担額(給付額)
        inm_RiyosyaFtnGaku.BackColor = color

    End Sub

End Class
End Namespace
