' Finds a combo box entry by its stored code and fills two combo boxes with code/name lists from
' the service master data. Each combo keeps a display name in Items and its code in SubItems under
' the same index, and both lookup methods scan SubItems on that basis. GetSelectedComboIndex
' matches a caller-supplied code. GetSelectedSpecialSettingsComboIndex instead reads flags from
' the service's search and control configurations in a fixed priority order and picks one fixed
' code to look for. SetRemarksCondition and SetSpecialSettingType rebuild icmb_Jyoken and
' icmb_Kubun from a ServiceMasterDataController call, and enable each combo only when it has a
' real entry.
Namespace UI.SCR
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "内部メソッド"
    ''' <summary>
    ''' 選択していたcomboがどのindexの値であるかを
    ''' 取得する(同じ項目が複数存在しないことを前提とする)
    ''' </summary>
    ''' <param name="combo">ComboBox</param>
    ''' <param name="value">new Pair.Code</param>
    Private Function GetSelectedComboIndex(ByVal combo As CustomControl.CustomComboBox _
            , ByVal value As String) As Integer
        ' The loop is bounded by Items.Count but reads SubItems(index), so it relies on Items and
        ' SubItems staying parallel, as the fill methods below keep them. The first match wins, so
        ' a duplicate code would give the lowest index. For example, with SubItems {"", "01",
        ' "04"} and value "04", the result is 2.
        For index As Integer = 0 To combo.Items.Count - 1
            ' CStr turns the stored subitem into a string before Select Case compares it with
            ' value. The empty Case Else just moves on to the next index.
            Select Case CStr(combo.SubItems(index))
                Case value
                    Return index
                Case Else
            End Select
        Next
        ' -1 means no entry holds the code, and an empty combo also gives -1. It is the same value
        ' the fill methods assign to SelectedIndex for "no selection".
        Return -1
    End Function

    ''' <summary>
    ''' 選択していたcomboがどのindexの値であるかを
    ''' 取得する(同じ項目が複数存在しないことを前提とする)
    ''' </summary>
    ''' <param name="combo">ComboBox</param>
    ''' <param name="service">サービス種類 Pair.GetValue</param>
    Private Function GetSelectedSpecialSettingsComboIndex(ByVal combo As CustomControl.CustomComboBox _
                                                , ByVal service As Business.Master.TO.CareService) As Integer
        ' Both configurations are fetched once here, and every branch below reads its flags from
        ' these two objects.
        Dim searchconfig As Business.Master.TO.ServiceSearchConfiguration = service.GetSearchConfiguration()
        Dim controlconfig As Business.Master.TO.ServiceControlConfiguration = service.GetControlConfiguration()
        ' Special area adder "2" outranks every other flag. When it is set, only code "01" is
        ' sought, and the result is its index or -1 without checking anything else.
        If searchconfig.GetSpecialAreaAdder().Equals("2") Then
            For index As Integer = 0 To combo.Items.Count - 1
                Select Case CStr(combo.SubItems(index))
                    Case "01"
                        Return index
                    Case Else
                End Select
            Next
            Return -1
        Else
            ' In this ElseIf chain the first flag that matches decides which code is sought, so
            ' the order of the branches matters. For example, if EmergencyCalcType is "1" and
            ' OvernightType is also "1", only "04" is looked for. A matching branch returns -1
            ' when its code is missing; it does not fall through to later flags.
            If controlconfig.GetEmergencyCalcType().Equals("1") Then
                'IF短期入所生活介護 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "04"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1
            ElseIf controlconfig.GetEmergencyCalcType().Equals("2") Then
                'Ｄ型短期入所生活介護 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "13"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1
            ElseIf controlconfig.GetOvernightType().Equals("1") Then
                'IF夜勤 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "05"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1
            ElseIf controlconfig.GetOvernightType().Equals("3") Then
                'IF入所当日夜勤 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "07"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1
            ElseIf controlconfig.GetConsultationType().Equals("1") Then
                'IF短期入所療養介護 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "06"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1

            ElseIf searchconfig.GetOfficedivision().Equals("2") Then
                'IF協力医療機関連携加算 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "10"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1
            ElseIf searchconfig.GetAreaivision().Equals("2") Then
                'IF理学療法士等連携加算 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "11"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1

            ElseIf searchconfig.GetSyoguksn().Equals("3") Then
                'IF栄養スクリーニング加算 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "15"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1

            ElseIf searchconfig.GetSyoguksn().Equals("4") Then
                'IF栄養改善加算 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "16"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1

            ElseIf searchconfig.GetSyoguksn().Equals("5") Then
                'IF口腔機能向上加算 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "17"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1

            ElseIf searchconfig.GetSyoguksn().Equals("6") Then
                'IF口腔衛生管理加算 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "18"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1

            ElseIf searchconfig.GetSybsgsn().Equals("2") Then
                'IF病棟夜勤体制加算 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "20"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1

            ElseIf searchconfig.GetSmbldgsn().Equals("2") Then
                'IF重度者診療体制加算 限定するコードを設定
                For index As Integer = 0 To combo.Items.Count - 1
                    Select Case CStr(combo.SubItems(index))
                        Case "25"
                            Return index
                        Case Else
                    End Select
                Next
                Return -1

            Else
                ' In this last Else the checks are separate If blocks with no Return -1 after
                ' their loops. If a flag is set but its code is not in the combo, execution moves
                ' on to the next check. For example, TokuteiSyoguksn "2" with no "30" entry goes
                ' on to test the infection, life-function and base-up flags.
                If searchconfig.GetTokuteiSyoguksn().Equals("2") Then
                    'IF特定診療費栄養スクリーニング 限定するコードを設定
                    For index As Integer = 0 To combo.Items.Count - 1
                        Select Case CStr(combo.SubItems(index))
                            Case "30"
                                Return index
                            Case Else
                        End Select
                    Next
                End If

                If searchconfig.GetTokuteiSyoguksn().Equals("3") Then
                    'IF特定診療費摂食機能療法 限定するコードを設定
                    For index As Integer = 0 To combo.Items.Count - 1
                        Select Case CStr(combo.SubItems(index))
                            Case "31"
                                Return index
                            Case Else
                        End Select
                    Next
                End If

                ' Reached only when neither TokuteiSyoguksn check returned an index. A match on
                ' "41" here ends the search before any later flag is read.
                If searchconfig.GetKaigoKansenTokurei().Equals("2") Then
                    'IF介護関連感染特別対策加算 限定するコードを設定
                    For index As Integer = 0 To combo.Items.Count - 1
                        Select Case CStr(combo.SubItems(index))
                            Case "41"
                                Return index
                            Case Else
                        End Select
                    Next
                End If

                If searchconfig.GetSeikatuRiha().Equals("2") Then
                    'IF生活機能向上連携加算 限定するコードを設定
                    For index As Integer = 0 To combo.Items.Count - 1
                        Select Case CStr(combo.SubItems(index))
                            Case "44"
                                Return index
                            Case Else
                        End Select
                    Next
                End If

                ' This is the last of the independent pre-date checks. If "46" is not found, the
                ' date split below still runs.
                If searchconfig.GetBaseupSienKsn().Equals("2") Then
                    'IF介護職員等処遇改善支援加算（I） 限定するコードを設定
                    For index As Integer = 0 To combo.Items.Count - 1
                        Select Case CStr(combo.SubItems(index))
                            Case "46"
                                Return index
                            Case Else
                        End Select
                    Next
                End If

                ' The first six characters of the start date are compared with "202606" as
                ' strings. For yyyyMM digits this string order is the same as date order, so an
                ' earlier month selects the first Syoguksn table and that month or later selects
                ' the Else table. The start date must have at least six characters, or Substring
                ' throws ArgumentOutOfRangeException.
                If service.GetStartDate().Substring(0, 6).CompareTo("202606") < 0 Then
                    ' Inside this chain a matched Syoguksn value returns -1 when its code is
                    ' absent. So the KaigoGyomuKeikakuMisakutei check further down runs only when
                    ' Syoguksn matches none of the listed values.
                    If searchconfig.GetSyoguksn().Equals("2") Then
                        'IFＳＴ加算 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "14"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("7") Then
                        'IF個別機能訓練 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "18"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("8") Then
                        'IFＰＴ・ＯＴ・ＳＴ指導管理 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "17"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("9") Then
                        'IFＳＴ加算（Ⅱ） 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "14"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("A") Then
                        'IFＯＴ加算（Ⅰ） 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "49"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("B") Then
                        'IFＳＴ・ＯＴ・ＰＴ等栄養マネジメント加算 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "50"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("C") Then
                        'IF夜勤職員配置加算（Ⅰ） 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "51"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("D") Then
                        'IF機能訓練指導体制加算 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "52"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("E") Then
                        'IF夜間看護体制加算 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "53"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("F") Then
                        'IF若年性認知症利用者受入加算
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "54"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1

                    ElseIf searchconfig.GetSyoguksn().Equals("G") Then
                        'IF認知症専門ケア加算 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "55"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("H") Then
                        'IF認知症チームケア推進加算 
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "56"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("J") Then
                        'IF看取り介護加算（Ⅱ） 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "57"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("K") Then
                        'IF重度療養管理加算
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "58"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("L") Then
                        'IF在宅中重度者受入加算
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "59"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("M") Then
                        'IF栄養アセスメント加算 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "60"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("N") Then
                        'IF個別機能訓練加算（Ⅰ） 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "61"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("P") Then
                        'IF個別機能訓練加算（Ⅱ） 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "62"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("R") Then
                        'IF入居継続支援加算（II） 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "63"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    End If
                Else
                    ' From 202606 on, the same Syoguksn values map to different codes. For
                    ' example, "2" seeks "65" here instead of "14", and "7" seeks "66" instead of
                    ' "18". "9" and "A" keep their earlier codes "14" and "49". "S", "8" and "T"
                    ' are only handled in this table, and values such as "B" to "R" now reach no
                    ' branch.
                    If searchconfig.GetSyoguksn().Equals("2") Then
                        'IF生活機能向上加算（I）限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "65"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("7") Then
                        'IF生活機能向上加算（Ⅱ）限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "66"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("S") Then
                        'IF個別機能訓練加算（Ⅲ）限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "67"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("8") Then
                        'IFADL維持等加算（Ⅰ）
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "68"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("T") Then
                        'IFADL維持等加算（Ⅱ）限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "69"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("9") Then
                        'IFＳＴ加算（Ⅱ） 限定するコードを設定(取り下げ)
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "14"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    ElseIf searchconfig.GetSyoguksn().Equals("A") Then
                        'IFＯＴ加算（Ⅰ） 限定するコードを設定
                        For index As Integer = 0 To combo.Items.Count - 1
                            Select Case CStr(combo.SubItems(index))
                                Case "49"
                                    Return index
                                Case Else
                            End Select
                        Next
                        Return -1
                    End If
                End If
                ' Checked last, so a flag matched earlier always takes precedence over this one.
                ' It is reached only when no earlier branch returned.
                If searchconfig.GetKaigoGyomuKeikakuMisakutei().Equals("2") Then
                    '介護業務計画未策定減算 限定するコードを設定
                    For index As Integer = 0 To combo.Items.Count - 1
                        Select Case CStr(combo.SubItems(index))
                            Case "64"
                                Return index
                            Case Else
                        End Select
                    Next
                End If

                ' Final fallback when no flag matched or the code for a set flag is not among the
                ' combo's SubItems.
                Return -1
            End If
        End If
    End Function

#End Region

#Region "明細用部品メソッド"
    ''' <summary>
    ''' コントロールの背景色を変更する
    ''' </summary>
    ''' <param name="color">変更させたい色</param>
    ''' <remarks></remarks>
    Friend Sub SetAllControlBackColor(ByVal color As System.Drawing.Color) Implements IServiceRegister.SetAllControlBackColor
        ' Combo boxes are colored through SetComboBoxBackColor, the edit and numeric fields by
        ' setting BackColor directly, and the two period date controls through ComboColor.
        Me.SetComboBoxBackColor(color, icmb_Code)
        ied_Code.BackColor = color
        ied_ServiceRyakusyo.BackColor = color
        inm_Tani.BackColor = color
        idt_KikanStart.ComboColor = color
        idt_KikanEnd.ComboColor = color
        Me.SetComboBoxBackColor(color, icmb_Tani)
        Me.SetComboBoxBackColor(color, icmb_Kikan)
        inm_Kaisu.BackColor = color
        Me.SetComboBoxBackColor(color, icmb_Jyoken)
        Me.SetComboBoxBackColor(color, icmb_Kubun)
        inm_Rate.BackColor = color
        inm_Rate2.BackColor = color
        Me.SetComboBoxBackColor(color, icmb_ShisetuRukei)
    End Sub

    ''' <summary>
    ''' XDIXで選択されたとき、備考条件内容を設定する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類(2桁)</param>
    ''' <remarks></remarks>
    Private Sub SetRemarksCondition(ByVal serviceKindCode As String)
        ' A new controller is created on each call. The list it returns is read as CodeName
        ' entries in the loop below.
        Dim Controller As New Controller.Master.ServiceMasterDataController
        Dim list As System.Collections.IList = _
            Controller.GetRemarksConditions(serviceKindCode)

        ' Clearing the combo and resetting SelectedIndex to -1 ensures no item or selection from
        ' an earlier service kind remains.
        Me.icmb_Jyoken.Clear()
        Me.icmb_Jyoken.SelectedIndex = -1
        '空アイテム
        Me.icmb_Jyoken.Items.Add(String.Empty)
        Me.icmb_Jyoken.SubItems.Add(0, String.Empty)

        For Each codeName As Business.ControlMaster.TO.CodeName In list
            ' Items.Add returns the new item's index, and that index becomes the SubItems key.
            ' This keeps name and code at the same position, which GetSelectedComboIndex relies
            ' on.
            Dim idx As Integer = Me.icmb_Jyoken.Items.Add(codeName.GetName())
            Me.icmb_Jyoken.SubItems.Add(idx, codeName.GetCode())
        Next
        ' The blank entry is always present, so a count above 1 means at least one real condition
        ' exists. An empty list leaves only the blank and disables the combo.
        If Me.icmb_Jyoken.Items.Count > 1 Then
            Me.icmb_Jyoken.Enabled = True
        Else
            Me.icmb_Jyoken.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' XDIXで選択されたとき、特別設定区分を設定する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類(2桁)</param>
    ''' <remarks></remarks>
    Private Sub SetSpecialSettingType(ByVal serviceKindCode As String)
        Dim Controller As New Controller.Master.ServiceMasterDataController
        Dim list As System.Collections.IList = _
            Controller.GetSpecialSettings(serviceKindCode)

        ' This runs on every call, before the list is rebuilt, even when the fetched list turns
        ' out to be empty.
        Me.SetRateControl(False, RateControlID.MD)

        ' Clearing the combo and resetting SelectedIndex to -1 discards entries and any selection
        ' made for the previous service kind.
        Me.icmb_Kubun.Clear()
        Me.icmb_Kubun.SelectedIndex = -1
        '空アイテム
        If list.Count > 0 Then
            Me.icmb_Kubun.Items.Add(String.Empty)
            Me.icmb_Kubun.SubItems.Add(0, String.Empty)
        End If

        For Each codeName As Business.ControlMaster.TO.CodeName In list
            ' The index returned by Items.Add keys the code in SubItems, keeping each name and
            ' code aligned for GetSelectedSpecialSettingsComboIndex.
            Dim idx As Integer = Me.icmb_Kubun.Items.Add(codeName.GetName())
            Me.icmb_Kubun.SubItems.Add(idx, codeName.GetCode())
        Next

        ' For example, one fetched setting gives the blank plus one entry, a count of 2, so the
        ' combo is enabled. An empty list gives 0, so it is disabled.
        If Me.icmb_Kubun.Items.Count > 1 Then
            Me.icmb_Kubun.Enabled = True
        Else
            Me.icmb_Kubun.Enabled = False
        End If
    End Sub

#End Region

End Class
End Namespace
