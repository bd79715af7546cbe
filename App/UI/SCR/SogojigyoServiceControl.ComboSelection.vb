Imports Business.Master.TO.ServiceType

Imports UI.SCR.ServiceConst


Namespace UI.SCR
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    'サービスで指定された区分リストを取得する
    Private Function GetSelectedComboIndex(ByVal combo As CustomControl.CustomComboBox, ByVal value As String) As Integer

        ' Items and SubItems must be filled in step, one SubItems entry per item index, as the
        ' loaders below do. Only the first item whose code matches is returned.
        Dim count As Integer = combo.Items.Count
        ' The loop bound comes from Items.Count, while each lookup reads SubItems at the same
        ' position, so the two lists must have equal length. For example, if the SubItems are
        ' "01", "10" and "11" and the value is "10", the loop returns 1.
        For i As Integer = 0 To count - 1
            ' Matching is on the stored code, not the displayed text. This only fits combos whose
            ' SubItems hold strings.
            If CType(combo.SubItems.Item(i), String) = value Then
                ' The returned position is also the Items index, so a caller can use it directly
                ' as the combo's SelectedIndex.
                Return i
            End If
        Next
        ' An empty combo skips the loop and ends here. In VB, "=" on strings treats Nothing as an
        ' empty string, so a Nothing value matches only an empty-string code.
        Return -1
    End Function
    'サービスで指定された区分リストを取得する(特定項目)
    Private Function GetSelectedSpecialSettingsComboIndex(ByVal combo As CustomControl.CustomComboBox, ByVal service As Business.Master.TO.CareService) As Integer

        'コンボボックスが利用可能な条件は抽出しておく
        Dim searchConf As Business.Master.TO.ServiceSearchConfiguration = service.GetSearchConfiguration()
        ' Any of these settings disables the category combo, because the code is then chosen
        ' from the service's settings. GetScaledivision "2" disables the combo here, but no branch
        ' below selects a code for it.
        If searchConf.GetSpecialAreaAdder.Equals("2") OrElse _
                searchConf.GetOfficedivision.Equals("2") OrElse _
                searchConf.GetScaledivision.Equals("2") OrElse _
                searchConf.GetAreaivision.Equals("2") OrElse _
                searchConf.GetSyoguksn.Equals("2") OrElse _
                searchConf.GetSyoguksn.Equals("3") OrElse _
                searchConf.GetSyoguksn.Equals("4") OrElse _
                searchConf.GetSyoguksn.Equals("5") OrElse _
                searchConf.GetSyoguksn.Equals("6") OrElse _
                searchConf.GetSyoguksn.Equals("7") OrElse _
                searchConf.GetSyoguksn.Equals("8") OrElse _
                searchConf.GetSyoguksn.Equals("9") OrElse _
                searchConf.GetSyoguksn.Equals("A") OrElse _
                searchConf.GetSyoguksn.Equals("B") OrElse _
                searchConf.GetSyoguksn.Equals("C") OrElse _
                searchConf.GetSyoguksn.Equals("D") OrElse _
                searchConf.GetSyoguksn.Equals("E") OrElse _
                searchConf.GetSyoguksn.Equals("F") OrElse _
                searchConf.GetSyoguksn.Equals("G") OrElse _
                searchConf.GetSyoguksn.Equals("H") OrElse _
                searchConf.GetSyoguksn.Equals("J") OrElse _
                searchConf.GetSyoguksn.Equals("K") OrElse _
                searchConf.GetSyoguksn.Equals("L") OrElse _
                searchConf.GetSyoguksn.Equals("M") OrElse _
                searchConf.GetSyoguksn.Equals("N") OrElse _
                searchConf.GetSyoguksn.Equals("P") OrElse _
                searchConf.GetSyoguksn.Equals("R") OrElse _
                searchConf.GetSyoguksn.Equals("S") OrElse _
                searchConf.GetSyoguksn.Equals("T") OrElse _
                searchConf.GetTokuteiSyoguksn.Equals("2") OrElse _
                searchConf.GetTokuteiSyoguksn.Equals("3") OrElse _
                searchConf.GetKaigoKansenTokurei.Equals("2") OrElse _
                searchConf.GetSmbldgsn.Equals("2") OrElse _
                searchConf.GetBaseupSienKsn.Equals("2") _
                Then
            'コンボボックスが利用可能な条件一致。利用不可にする。
            icmb_Kubun.Enabled = False
        Else
            'コンボボックスが利用可能な条件不一致。編集前の状態に戻す。
            If icmb_Kubun.Items.Count > 0 Then
                ' The combo is re-enabled only when a list is loaded, because an enabled but empty
                ' combo would offer nothing to choose.
                icmb_Kubun.Enabled = True
            Else
                ' An empty list keeps the combo disabled, whichever settings the service has.
                icmb_Kubun.Enabled = False
            End If
        End If

        ' Branch order sets priority, and only the first matching setting is used. For example,
        ' SpecialAreaAdder "2" together with Syoguksn "3" gives "01", not "15". Once a branch
        ' matches, it returns even if its code is missing from the list, and later settings are
        ' not tried.
        If searchConf.GetSpecialAreaAdder.Equals("2") Then
            '特定加算(円)事業所
            Dim cnt As Integer = combo.Items.Count
            ' This scan is the same as the one in GetSelectedComboIndex, but with a fixed code. It
            ' still relies on SubItems having an entry at every index up to Items.Count.
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "01" Then
                    ' The index found here is what the caller selects, so the "01" entry must
                    ' already be loaded in the combo.
                    Return i
                End If
            Next
            ' A missing "01" entry gives -1 at once, even when another setting would have matched
            ' a later branch.
            Return -1
        ElseIf searchConf.GetOfficedivision.Equals("2") Then
            '事業所単位型事業所
            Dim cnt As Integer = combo.Items.Count
            ' Office division comes second. For example, Officedivision "2" together with
            ' Areaivision "2" selects "10", because this branch is tested before the area one.
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "10" Then
                    Return i
                End If
            Next
            ' No fallback applies here. The result is -1 when the list has no "10" entry.
            Return -1
        ElseIf searchConf.GetAreaivision.Equals("2") Then
            '地域密着型サービス
            Dim cnt As Integer = combo.Items.Count
            ' Area division "2" maps to "11". It wins over every Syoguksn value, because it is
            ' tested before them.
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "11" Then
                    Return i
                End If
            Next
            Return -1
            '旧介護サービスパターン


        ElseIf searchConf.GetSyoguksn.Equals("3") Then
            ' Syoguksn values "3" to "6" are tested before the start-date split, so they map to
            ' the same codes whatever the service's start date. Here "3" maps to "15".
            Dim cnt As Integer = combo.Items.Count
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "15" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConf.GetSyoguksn.Equals("4") Then
            ' Syoguksn "4" maps to "16".
            Dim cnt As Integer = combo.Items.Count
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "16" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConf.GetSyoguksn.Equals("5") Then
            ' Syoguksn "5" maps to "17". This is the same entry that Syoguksn "8" selects for
            ' services starting before "202606".
            Dim cnt As Integer = combo.Items.Count
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "17" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConf.GetSyoguksn.Equals("6") Then
            ' Syoguksn "6" maps to "18". This is the same entry that Syoguksn "7" selects in the
            ' older date branch.
            Dim cnt As Integer = combo.Items.Count
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "18" Then
                    Return i
                End If
            Next
            Return -1

            '特定加算・加算パターン


        ElseIf searchConf.GetTokuteiSyoguksn.Equals("2") Then
            '特定加算（人数按分）（小規模多機能型）
            Dim cnt As Integer = combo.Items.Count
            ' TokuteiSyoguksn is tested before the start-date split. For example, Syoguksn "2"
            ' together with TokuteiSyoguksn "2" selects "30", not "14" or "65".
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "30" Then
                    Return i
                End If
            Next
            Return -1
        ElseIf searchConf.GetTokuteiSyoguksn.Equals("3") Then
            '特定加算（人数按分）（訪問看護）
            Dim cnt As Integer = combo.Items.Count
            ' TokuteiSyoguksn "3" maps to "31". Any other TokuteiSyoguksn value leaves the combo
            ' enabled, unless another setting disables it.
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "31" Then
                    Return i
                End If
            Next
            Return -1

        ElseIf searchConf.GetKaigoKansenTokurei.Equals("2") Then
            '加算　感染症対策特別介護施設加算（スプリンクラー加算）
            Dim cnt As Integer = combo.Items.Count
            ' KaigoKansenTokurei "2" maps to "41". It is only reached when none of the settings
            ' above matched.
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "41" Then
                    Return i
                End If
            Next
            Return -1

        ElseIf searchConf.GetSmbldgsn.Equals("2") Then
            '加算　中山間地域等における小規模事業所加算
            Dim cnt As Integer = combo.Items.Count
            ' Smbldgsn "2" maps to "25".
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "25" Then
                    Return i
                End If
            Next
            Return -1

        ElseIf searchConf.GetBaseupSienKsn.Equals("2") Then
            ' BaseupSienKsn "2" maps to "46". This is the last setting tested before the choice
            ' depends on the service's start date.
            Dim cnt As Integer = combo.Items.Count
            For i As Integer = 0 To cnt - 1
                If CType(combo.SubItems.Item(i), String) = "46" Then
                    Return i
                End If
            Next
            Return -1

        ElseIf service.GetStartDate.Substring(0, 6).CompareTo("202606") < 0 Then


            'マスタの予定日付がR8年6月以前の場合は下記ロジックを通る※旧サービスコード

            If searchConf.GetSyoguksn.Equals("2") Then
                ' This branch is taken when the first six characters of the start date sort before
                ' "202606". For example, a date starting "202605" comes here, while one starting
                ' "202606" goes to the later branch. A start date shorter than six characters
                ' makes Substring throw before any branch is chosen. Here Syoguksn "2" maps to
                ' "14".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "14" Then
                        Return i
                    End If
                Next
                ' Returning here skips the rest of this branch's cases.
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("7") Then
                ' Syoguksn "7" maps to "18" before the date limit, and to "66" from "202606" on.
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "18" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("8") Then
                ' Syoguksn "8" maps to "17" before the date limit, and to "68" from "202606" on.
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "17" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("9") Then
                ' Syoguksn "9" maps to "14", the same entry as "2" in this branch. It keeps "14"
                ' in the later date branch too.
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "14" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("A") Then
                ' Syoguksn "A" maps to "49" in both date branches.
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "49" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("B") Then
                ' From "B" onward the letters map to consecutive codes: B→50, C→51, D→52, E→53,
                ' F→54, G→55, H→56, J→57, K→58, L→59, M→60, N→61, P→62, R→63. The letters I, O and
                ' Q are not used.
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "50" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("C") Then
                ' Syoguksn "C" maps to "51".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "51" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("D") Then
                ' Syoguksn "D" maps to "52".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "52" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("E") Then
                ' Syoguksn "E" maps to "53".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "53" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("F") Then
                ' Syoguksn "F" maps to "54".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "54" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("G") Then
                ' Syoguksn "G" maps to "55".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "55" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("H") Then
                ' Syoguksn "H" maps to "56".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "56" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("J") Then
                ' Syoguksn "J" maps to "57".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "57" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("K") Then
                ' Syoguksn "K" maps to "58".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "58" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("L") Then
                ' Syoguksn "L" maps to "59".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "59" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("M") Then
                ' Syoguksn "M" maps to "60".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "60" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("N") Then
                ' Syoguksn "N" maps to "61".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "61" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("P") Then
                ' Syoguksn "P" maps to "62".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "62" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("R") Then
                ' Syoguksn "R" maps to "63". This branch has no case for "S" or "T", so an
                ' earlier-dated service with either value falls through to the final -1 while the
                ' combo stays disabled.
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "63" Then
                        Return i
                    End If
                Next
                ' This is the last case of the earlier date branch.
                Return -1
            End If

        Else

            'マスタの予定日付がR8年6月以降の場合は下記ロジックを通る※新サービスコード
            If searchConf.GetSyoguksn.Equals("2") Then
                ' From "202606" on, Syoguksn "2" selects "65" instead of "14", so the new code
                ' must be present in the loaded list.
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "65" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("7") Then
                ' Syoguksn "7" maps to "66".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "66" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("S") Then
                ' Syoguksn "S" selects a code only in this later date branch, here "67".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "67" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("8") Then
                ' Syoguksn "8" maps to "68".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "68" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("T") Then
                ' Syoguksn "T" maps to "69".
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "69" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("9") Then
                ' Syoguksn "9" keeps the same "14" entry it had before the date limit.
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "14" Then
                        Return i
                    End If
                Next
                Return -1

            ElseIf searchConf.GetSyoguksn.Equals("A") Then
                ' Syoguksn "A" keeps "49". The letters "B" to "R" have no case here, so from
                ' "202606" on they end at the final -1.
                Dim cnt As Integer = combo.Items.Count
                For i As Integer = 0 To cnt - 1
                    If CType(combo.SubItems.Item(i), String) = "49" Then
                        Return i
                    End If
                Next
                ' This is the last case of the later date branch.
                Return -1

            End If

        End If
        ' Reached when the date branch has no case for the Syoguksn value, or when no setting
        ' matches. -1 means nothing is selected, and the combo may already be disabled above.
        Return -1
    End Function

    ''' <summary>
    ''' 全コントロールの背景色を設定します
    ''' </summary>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Friend Sub SetAllControlBackColor(ByVal color As Color)
        ' Date controls take ComboColor instead of BackColor, and combos go through
        ' SetComboBoxBackColor. The radio button is colored separately by
        ' SetRadioButtonBackgroundColor.
        SetComboBoxBackColor(color, icmb_Code)
        ' Text and number inputs take BackColor directly.
        ied_Code.BackColor = color
        ied_ServiceRyakusyo.BackColor = color
        inm_Tani.BackColor = color
        idt_KikanStart.ComboColor = color
        idt_KikanEnd.ComboColor = color
        SetComboBoxBackColor(color, icmb_Tani)
        ' The count field and its period combo are colored together with the unit combo above.
        inm_Kaisu.BackColor = color
        SetComboBoxBackColor(color, icmb_KaisuuLmtTrm)
        SetComboBoxBackColor(color, icmb_Kubun)
        ' Both rate fields are colored even while SetRateControl keeps them hidden.
        inm_Rate.BackColor = color
        inm_Rate2.BackColor = color
        inm_Kyufuritsu.BackColor = color
        inm_RiyosyaFtnGaku.BackColor = color
    End Sub

    ''' <summary>
    ''' The interface member only forwards, so callers inside the assembly can use the Friend method
    ''' directly.
    ''' </summary>
    Private Sub IServiceRegister_SetAllControlBackColor(color As Color) Implements IServiceRegister.SetAllControlBackColor
        ' The color passes through unchanged, so both entry points color the same set of controls.
        SetAllControlBackColor(color)
    End Sub

    ''' <summary>
    ''' The query runs only while the combo is empty, so later calls keep the first list.
    ''' </summary>
    Private Sub SetCalcUnitData()
        'コンボボックスにデータが設定されていなければデータを設定する
        If Not icmb_Tani.Items.Count > 0 Then
            'コントローラーを作成
            Dim cntlr As New Controller.Master.ServiceMasterDataController

            '計算単位区分の検索（すべてのサービス）
            Dim codeNames As IList = cntlr.GetCalcUnits()

            '利用回数の区分
            Me.icmb_Tani.Clear()
            ' After Clear, nothing stays selected until a caller picks a unit, for example by
            ' index from GetSelectedComboIndex.
            Me.icmb_Tani.SelectedIndex = -1

            '検索結果を計算単位区分に設定する
            For Each unit As Business.ControlMaster.TO.CodeName In codeNames
                '表示名（コード：名称）
                Dim InsertValue As String = unit.GetName

                ' The index returned by Add keys the SubItems entry, so the displayed name and its
                ' code stay paired by position.
                Dim index As Integer = Me.icmb_Tani.Items.Add(InsertValue)

                'Tagに値を格納するのは適さない（表示時のみ結合し、取得時は結合解除したい）
                Me.icmb_Tani.SubItems.Add(index, unit.GetCode)
            Next
        End If
    End Sub

    ''' <summary>
    ''' This reloads on every call, unlike the calculation units, and clears the list and its
    ''' selection first.
    ''' </summary>
    Friend Sub SetServiceKindData()
        'コントローラーを作成
        Dim cntlr As New Controller.Master.ServiceMasterDataController

        'サービス種類の検索（すべてのサービス）
        Dim services As IList = cntlr.GetServiceKinds(SogoJigyoService)
        ' The filter runs before the combo is filled, so only the list as it stands after this
        ' call is shown.
        kindDataFilter(services)

        'サービスの設定
        '項目クリア
        Me.icmb_Code.Clear()
        ' The selection is reset so that no stale index points into the list rebuilt below.
        Me.icmb_Code.SelectedIndex = -1

        '検索結果をサービスに設定する
        For i As Integer = 0 To services.Count - 1
            ' SubItems here hold ServiceKind objects, not code strings.
            Dim kind As Business.Master.TO.ServiceKind = DirectCast(services(i), Business.Master.TO.ServiceKind)

            '表示名（コード：名称）
            Dim insertValue As String = kind.GetServiceKindCode + "：" + kind.GetServiceKindName

            ' The position returned by Add keys the SubItems entry below. GetSelectedServiceKind
            ' later reads the ServiceKind back by that same position.
            Dim index As Integer = Me.icmb_Code.Items.Add(insertValue)

            'Tagに値を格納するのは適さない（表示時のみ結合し、取得時は結合解除したい）
            Me.icmb_Code.SubItems.Add(index, kind)
        Next
    End Sub

    ''' <summary>
    ''' This forwards to the Friend loader, which reloads the list on every call.
    ''' </summary>
    Private Sub IServiceRegister_SetServiceKindData() Implements IServiceRegister.SetServiceKindData
        ' Each call through the interface reloads the list, so any earlier selection in icmb_Code
        ' is lost.
        SetServiceKindData()
    End Sub

    ''' <summary>
    ''' 選択されたサービス種類を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' サービス種類が未選択の場合は例外（KeyNotFoundException）が発生します
    ''' </remarks>
    Private Function GetSelectedServiceKind() As Business.Master.TO.ServiceKind
        ' DirectCast succeeds because SetServiceKindData stores a ServiceKind at every index. The
        ' same cast on icmb_Tani, whose SubItems hold code strings, would fail.
        Return DirectCast(Me.icmb_Code.SubItems.Item(Me.icmb_Code.SelectedIndex), Business.Master.TO.ServiceKind)
    End Function

    Private Sub SetRadioButtonBackgroundColor(ByVal color As Color)
        ' Only this one radio button is colored here. SetAllControlBackColor does not touch it.
        Me.rdo_Taisyogai2.BackColor = color
    End Sub

    ''' <summary>
    '''  　利用者回数/利用者率コントロールの表示状態を設定します
    ''' </summary>
    ''' <param name="useMode">利用者率を利用する場合はTrue、それ以外はFalse</param>
    ''' <remarks></remarks>
    Private Sub SetRateControl(ByVal useMode As Boolean, Optional ByVal kbnPar As Integer = 0)
        '利用者率選択の場合
        lbl_Rate.Visible = useMode
        ' The rate label, its unit label and the first rate field all follow useMode together.
        lbl_RatePer.Visible = useMode
        inm_Rate.Enabled = useMode
        inm_Rate.Visible = useMode
        ' The second rate is always hidden and disabled first, and only kbnPar 1 shows it again.
        ' Switching kinds therefore never leaves it on screen.
        inm_Rate2.Visible = False
        ' The second rate is disabled as well as hidden, so it cannot keep focus or take input
        ' until kbnPar 1 enables it.
        inm_Rate2.Enabled = False
        lbl_Rate2Per.Visible = False
        ' Both second-rate labels are hidden along with the field.
        lbl_Rate2.Visible = False

        '非表示にした場合、入力データをクリアする
        If useMode = False Then
            ' Both rates are reset to "0" whenever the rate area is hidden, so no value stays
            ' behind in a hidden field.
            inm_Rate.Text = "0"
            ' The second rate is zeroed even when kbnPar is 1, because hiding the area hides both
            ' rates.
            inm_Rate2.Text = "0"
        End If

        '非表示にした場合、コントロールの背景色を復元する
        If useMode = False Then
            ' Only the first rate's background is reset to white when hidden.
            inm_Rate.BackColor = Color.White
        End If

        'Visibleプロパティを変更する
        If (kbnPar = 1) Then
            ' With kbnPar 1, the second rate follows useMode. SetRateControl(True, 1) shows both
            ' rates, while SetRateControl(False, 1) hides both and zeroes them.
            lbl_Rate.Text = "加算割合"
            lbl_RatePer.Text = "％"
            inm_Rate2.Visible = useMode
            inm_Rate2.Enabled = useMode
            lbl_Rate2Per.Visible = useMode
            lbl_Rate2.Visible = useMode
        ElseIf kbnPar = 2 Then
            ' kbnPar 2 sets the same labels as the default case. The only difference from 1 is
            ' that the second rate stays hidden.
            lbl_Rate.Text = "加算割合"
            lbl_RatePer.Text = "％"
        ElseIf kbnPar = 3 Then
            ' Only kbnPar 3 switches the label to the deduction wording. The labels are set even
            ' when useMode hides them.
            lbl_Rate.Text = "減算割合"
            lbl_RatePer.Text = "％"
        Else
            '通常表示
            lbl_Rate.Text = "加算割合"
            ' Any other value, including the default 0, uses the addition labels with a single
            ' rate field.
            lbl_RatePer.Text = "％"
        End If

    End Sub

End Class
End Namespace
