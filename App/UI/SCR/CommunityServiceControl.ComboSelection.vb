' Maps a care service's configuration flags to rows of custom combo boxes, fills the
' remarks-condition combo from the service master, and applies one background colour across the
' control's inputs. Both index finders scan a combo's SubItems by position up to Items.Count and
' return the first matching position, or -1. They therefore need every row in Items to have a
' SubItems entry under the same index. SetRemarksCondition keeps that pairing by storing each code
' under the index that Items.Add returned. GetSelectedSpecialSettingsComboIndex works by priority:
' the first flag that matches fixes a single target code, and later flags are not consulted.
Imports Business.Master
Imports Business.Master.TO
Imports Business.Common
Imports Business.Common.TO
Imports Business.Common.TO.FLG
Imports Business.Common.TO.SimpleTO
Imports Business.Common.IF.Register
Imports Business.Ledger

Imports Common.Common
Imports Controller
Imports UI.ControlMaster
Imports UI.LED
Imports UI.Master
Imports UI.Master.TO

Namespace UI.SCR
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' Returns the position of the first row whose SubItems code equals value, or -1 when no row
    ''' does. VB's = operator treats a Nothing string as empty, so passing String.Empty also matches
    ''' a row whose code is Nothing. After SetRemarksCondition, an empty value finds the blank row
    ''' at 0.
    ''' </summary>
    Private Function GetSelectedComboIndex(ByVal combo As CustomControl.CustomComboBox, ByVal value As String) As Integer
        For count As Integer = 0 To combo.Items.Count - 1
            If CType(combo.SubItems(count), String) = value Then
                Return count
            End If
        Next
        ' Also reached for an empty combo: with Items.Count at 0 the range 0 To -1 is empty and
        ' the loop body never runs.
        Return -1
    End Function
    ''' <summary>
    ''' Picks exactly one target code from the service's search, control and calc configurations and
    ''' returns the combo row holding it, or -1. Branches are tested top to bottom and the first
    ''' flag that matches wins, so reordering them changes the selected row for services that set
    ''' several flags. Example: the special-area adder is not "2" and the emergency calc type is
    ''' "2", so the target is "13". For SubItems {0:"", 1:"04", 2:"13"} the scan returns 2. With no
    ''' "13" present it returns -1, even if other flags would have matched.
    ''' </summary>
    Private Function GetSelectedSpecialSettingsComboIndex(ByVal combo As CustomControl.CustomComboBox, ByVal service As CareService) As Integer

        ' All three configurations are read up front. Equals is called on each getter's result, so
        ' a tested getter that returns Nothing raises NullReferenceException.
        Dim searchConf As ServiceSearchConfiguration = service.GetSearchConfiguration()
        Dim controlConf As ServiceControlConfiguration = service.GetControlConfiguration()
        Dim calcConf As CalcConstraint = service.GetCalcConstraint()
        ' 通所リハビリテーション拡充
        If searchConf.GetSpecialAreaAdder().Equals("2") Then
            ' Each branch of this outer chain ends in Return -1 after its scan. Once a flag
            ' matches, a missing code never lets a lower-priority flag be tried.
            For count As Integer = 0 To combo.Items.Count - 1
                If CType(combo.SubItems(count), String) = "01" Then
                    Return count
                End If
            Next
            Return -1
            ' 夜勤職員配置加算
        ElseIf controlConf.GetEmergencyCalcType().Equals("1") Then
            ' The same emergency calc type getter selects two different codes: "1" gives "04" and
            ' "2" gives "13". Any other value moves on to the overnight type checks.
            For count As Integer = 0 To combo.Items.Count - 1
                If CType(combo.SubItems(count), String) = "04" Then
                    Return count
                End If
            Next
            Return -1
            ' 日中看護配置加算
        ElseIf controlConf.GetEmergencyCalcType().Equals("2") Then
            For count As Integer = 0 To combo.Items.Count - 1
                If CType(combo.SubItems(count), String) = "13" Then
                    Return count
                End If
            Next
            Return -1
            ' 療養体制維持加算
        ElseIf controlConf.GetOvernightType().Equals("1") Then
            ' Overnight type values "1" and "3" pick "05" and "07". Only those two values are
            ' tested.
            For count As Integer = 0 To combo.Items.Count - 1
                If CType(combo.SubItems(count), String) = "05" Then
                    Return count
                End If
            Next
            Return -1
            ' 難病等体制維持加算
        ElseIf controlConf.GetOvernightType().Equals("3") Then
            For count As Integer = 0 To combo.Items.Count - 1
                If CType(combo.SubItems(count), String) = "07" Then
                    Return count
                End If
            Next
            Return -1
            ' 精神科デイケア
        ElseIf controlConf.GetConsultationType().Equals("1") Then
            For count As Integer = 0 To combo.Items.Count - 1
                If CType(combo.SubItems(count), String) = "06" Then
                    Return count
                End If
            Next
            Return -1
            ' 通所リハビリテーション療養型
        ElseIf controlConf.GetServiceCondition().Equals("05") Then
            ' GetServiceCondition is compared with a two-character value, unlike the
            ' single-character flags around it.
            For count As Integer = 0 To combo.Items.Count - 1
                If CType(combo.SubItems(count), String) = "08" Then
                    Return count
                End If
            Next
            Return -1
        ElseIf searchConf.GetOfficedivision().Equals("2") Then
            For count As Integer = 0 To combo.Items.Count - 1
                ' 訪問入浴拡充
                If CType(combo.SubItems(count), String) = "10" Then
                    Return count
                End If
            Next
            Return -1
        ElseIf searchConf.GetAreaivision().Equals("2") Then
            For count As Integer = 0 To combo.Items.Count - 1
                ' 訪問看護拡充
                If CType(combo.SubItems(count), String) = "11" Then
                    Return count
                End If
            Next
            Return -1
        ElseIf calcConf.GetTerminalCareSystem().Equals("2") Then
            For count As Integer = 0 To combo.Items.Count - 1
                ' ターミナルケア充実強化
                If CType(combo.SubItems(count), String) = "12" Then
                    Return count
                End If
            Next
            Return -1
        ElseIf searchConf.GetSyoguksn().Equals("3") Then
            For count As Integer = 0 To combo.Items.Count - 1
                ' 療養食加算３
                If CType(combo.SubItems(count), String) = "15" Then
                    Return count
                End If
            Next
            Return -1
        ElseIf searchConf.GetSyoguksn().Equals("4") Then
            For count As Integer = 0 To combo.Items.Count - 1
                ' 療養食加算４
                If CType(combo.SubItems(count), String) = "16" Then
                    Return count
                End If
            Next
            Return -1
        ElseIf searchConf.GetSyoguksn().Equals("5") Then
            For count As Integer = 0 To combo.Items.Count - 1
                ' 療養食加算５
                If CType(combo.SubItems(count), String) = "17" Then
                    Return count
                End If
            Next
            Return -1
        ElseIf searchConf.GetSyoguksn().Equals("6") Then
            For count As Integer = 0 To combo.Items.Count - 1
                ' 療養食加算２
                If CType(combo.SubItems(count), String) = "18" Then
                    Return count
                End If
            Next
            Return -1
        ElseIf searchConf.GetSybsgsn().Equals("2") Then
            For count As Integer = 0 To combo.Items.Count - 1
                ' 社会生活（介護）費
                If CType(combo.SubItems(count), String) = "20" Then
                    Return count
                End If
            Next
            Return -1
        ElseIf searchConf.GetSmbldgsn().Equals("2") Then
            For count As Integer = 0 To combo.Items.Count - 1
                ' 小規模住居Ⅱ（介護）費
                If CType(combo.SubItems(count), String) = "25" Then
                    Return count
                End If
            Next
            Return -1
        Else
            ' Unlike the branches above, these five checks have no Return -1 on a miss: when the
            ' flag is set but its code is absent, evaluation carries on with the next check.
            If searchConf.GetTokuteiSyoguksn().Equals("2") Then
                For count As Integer = 0 To combo.Items.Count - 1
                    '特定療養食費2
                    If CType(combo.SubItems(count), String) = "30" Then
                        Return count
                    End If
                Next
            End If
            ' Both Tokutei checks read the same getter with different values, so at most one of
            ' them runs its scan.
            If searchConf.GetTokuteiSyoguksn().Equals("3") Then
                For count As Integer = 0 To combo.Items.Count - 1
                    '特定療養食費3
                    If CType(combo.SubItems(count), String) = "31" Then
                        Return count
                    End If
                Next
            End If
            If searchConf.GetKaigoKansenTokurei().Equals("2") Then
                For count As Integer = 0 To combo.Items.Count - 1
                    '感染対策強化加算Ⅰ
                    If CType(combo.SubItems(count), String) = "41" Then
                        Return count
                    End If
                Next
            End If
            ' When both infection flags are "2", "41" is preferred. "42" is sought only if no row
            ' holds "41".
            If searchConf.GetKansenTiaou().Equals("2") Then
                For count As Integer = 0 To combo.Items.Count - 1
                    '感染対策強化加算Ⅱ
                    If CType(combo.SubItems(count), String) = "42" Then
                        Return count
                    End If
                Next
            End If
            ' 生活機能向上連携加算Ｉ
            If searchConf.GetBaseupSienKsn().Equals("2") Then
                ' A match on "46" returns at once. A miss falls through to the three-way chain
                ' below, which settles the result or leaves it to the final Return -1.
                For count As Integer = 0 To combo.Items.Count - 1
                    '生活機能向上
                    If CType(combo.SubItems(count), String) = "46" Then
                        Return count
                    End If
                Next
            End If
            ' 介護・障害連携加算
            If searchConf.GetKaigoKsyouService().Equals("2") Then
                For count As Integer = 0 To combo.Items.Count - 1
                    ' 介護・障害連携
                    If CType(combo.SubItems(count), String) = "47" Then
                        Return count
                    End If
                Next
                ' From this chain on, a matching flag again ends the search with -1 when its code
                ' is missing.
                Return -1
                ' 居宅に支障がある場合
            ElseIf searchConf.GetKaigoSatelliteTaisei().Equals("2") Then
                ' Reached only when the service flag above is not "2". The start date plays no
                ' part in reaching this branch.
                For count As Integer = 0 To combo.Items.Count - 1
                    ' 中重度者ケア体制の整備された事業所型（健康保険対応分）
                    If CType(combo.SubItems(count), String) = "48" Then
                        Return count
                    End If
                Next
                Return -1
                ' 地域支援事業に移行したもの
            ElseIf service.GetStartDate().Substring(0, 6).CompareTo("202606") < 0 Then

                ' Reached when the start date's first six characters sort before the fixed
                ' six-character threshold under String.CompareTo. A start date shorter than six
                ' characters makes Substring throw ArgumentOutOfRangeException before either inner
                ' chain runs.
                If searchConf.GetSyoguksn().Equals("2") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '訪問型ニーズに対応した柔軟なサービスに係る区分支給限度額管理対象サービス費
                        If CType(combo.SubItems(count), String) = "14" Then
                            Return count
                        End If
                    Next
                    ' In this chain "2" and "9" both target "14". "7" and "8" target "18" and
                    ' "17", the same codes the outer chain gives to Syoguksn "6" and "5".
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("7") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '加算(サービス種類:支分コード)：訪問Ⅱ(10:18)
                        If CType(combo.SubItems(count), String) = "18" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("8") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '加算(サービス種類:支分コード)：訪問Ⅰ(10:17)
                        If CType(combo.SubItems(count), String) = "17" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("9") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '訪問型サービス（独自）
                        If CType(combo.SubItems(count), String) = "14" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("A") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '訪問型サービス１-４
                        If CType(combo.SubItems(count), String) = "49" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("B") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '訪問型サービス１-５    
                        If CType(combo.SubItems(count), String) = "50" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("C") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '訪問型サービス２-２   
                        If CType(combo.SubItems(count), String) = "51" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("D") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '訪問型サービス３-２   
                        If CType(combo.SubItems(count), String) = "52" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("E") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '訪問型サービス１-７   
                        If CType(combo.SubItems(count), String) = "53" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("F") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '訪問型サービス２-４    
                        If CType(combo.SubItems(count), String) = "54" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("G") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '訪問型サービス３-４ 
                        If CType(combo.SubItems(count), String) = "55" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("H") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '通所型サービス１-９  
                        If CType(combo.SubItems(count), String) = "56" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("J") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '通所型サービス２  
                        If CType(combo.SubItems(count), String) = "57" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("K") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '通所型サービス１-１２ 
                        If CType(combo.SubItems(count), String) = "58" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("L") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '通所型サービス１-１３ 
                        If CType(combo.SubItems(count), String) = "59" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("M") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '通所型サービス１-１４ 
                        If CType(combo.SubItems(count), String) = "60" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("N") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '通所型サービス３-５ 
                        If CType(combo.SubItems(count), String) = "61" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("P") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '通所型短期集中(m)
                        If CType(combo.SubItems(count), String) = "62" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("R") Then
                    ' This chain has no Else. A value it does not list, such as "1" or "Q", skips
                    ' every scan and reaches the Return -1 at the end of the function.
                    For count As Integer = 0 To combo.Items.Count - 1
                        '通所型短期集中(ms)
                        If CType(combo.SubItems(count), String) = "63" Then
                            Return count
                        End If
                    Next
                    Return -1
                End If

                ' 通常取得
            Else

                ' The chain used from the threshold onward gives some Syoguksn values different
                ' targets. "2" now seeks "65" instead of "14", and "7" seeks "66" instead of "18".
                ' The same service setting therefore selects a different row depending on its
                ' start date.
                If searchConf.GetSyoguksn().Equals("2") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        '日割りによる介護給付費を正確に算定するための機能
                        If CType(combo.SubItems(count), String) = "65" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("7") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        ' サテライト型住宅介護サービス
                        If CType(combo.SubItems(count), String) = "66" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("S") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        ' 同行訪問加算
                        If CType(combo.SubItems(count), String) = "67" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("8") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        ' 重度者支援加算
                        If CType(combo.SubItems(count), String) = "68" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("T") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        ' 緊急連携通所加算
                        If CType(combo.SubItems(count), String) = "69" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("9") Then
                    For count As Integer = 0 To combo.Items.Count - 1
                        ' 訪問型ニーズに対応した柔軟なサービスに係る区分支給限度額管理対象サービス費
                        If CType(combo.SubItems(count), String) = "14" Then
                            Return count
                        End If
                    Next
                    Return -1

                ElseIf searchConf.GetSyoguksn().Equals("A") Then
                    ' The last two values, "9" and "A", keep the same targets, "14" and "49", as
                    ' in the chain before the threshold.
                    For count As Integer = 0 To combo.Items.Count - 1
                        ' 対応後期高齢者地域包括支援サービス体制強化加算
                        If CType(combo.SubItems(count), String) = "49" Then
                            Return count
                        End If
                    Next
                    Return -1
                End If
            End If

        End If

        ' Reached in three cases. No flag matched at all. Only the non-returning checks matched
        ' and their codes were absent. Or a nested Syoguksn chain had no branch for the value.
        Return -1
    End Function
    ' 属性名のコード及び名称による設定(ODBソース)
    Private Sub SetRemarksCondition(ByVal serviceKindCode As String)
        '------------------------------
        '備考２（加算式）入力パターン(コード:6)(名称:備考２（加算式）入力パターン)
        '   サービス種類コード＋"01"  %で検索 (90:01)
        '備考２（選択肢）入力パターン(コード:7)(名称:備考２（選択肢）入力パターン)
        '   サービス種類コード＋"02"  %で検索 (90:02)
        '備考３（加算式）入力パターン(コード:8)(名称:備考３(加算式)入力パターン)
        '   サービス種類コード＋"03"  %で検索 (90:03)
        '備考３（選択肢）入力パターン(コード:9)(名称:備考３(選択肢)入力パターン) 
        '   サービス種類コード＋"04"  %で検索 (90:04)
        '------------------------------
        Dim ctr As New Controller.Master.ServiceMasterDataController
        ' The list is iterated below as Business.ControlMaster.TO.CodeName items. An element of
        ' any other type makes the For Each conversion throw InvalidCastException.
        Dim list As IList = ctr.GetRemarksConditions(serviceKindCode)
        '----- 初期化処理 -----
        Me.icmb_Jyoken.Clear()
        ' No row is chosen after the refill. A caller can locate a code with GetSelectedComboIndex
        ' and assign the result, where -1 again means no selection.
        Me.icmb_Jyoken.SelectedIndex = -1
        '----- 最初に空行入れる -----
        Me.icmb_Jyoken.Items.Add(String.Empty)
        ' The blank row's code is stored under key 0. That pairing holds only if Items is empty
        ' after Clear, so the blank row lands at index 0.
        Me.icmb_Jyoken.SubItems.Add(0, String.Empty)
        For Each codeName As Business.ControlMaster.TO.CodeName In list
            ' コンボボックス設定
            Dim i As Integer = Me.icmb_Jyoken.Items.Add(codeName.GetName())
            ' The code is stored under the index Items.Add just returned. This keeps the
            ' positional pairing that both index finders read.
            Me.icmb_Jyoken.SubItems.Add(i, codeName.GetCode())
        Next
        ' Count includes the blank row, so the combo is enabled only when the service master
        ' returned at least one condition. An empty list leaves Count at 1 and disables it.
        If Me.icmb_Jyoken.Items.Count > 1 Then
            Me.icmb_Jyoken.Enabled = True
        Else
            Me.icmb_Jyoken.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Every listed control receives the same colour in one call. A control not named here keeps
    ''' its current background, so a new input on this control needs its own line to follow the
    ''' register colouring.
    ''' </summary>
    Friend Sub SetAllControlBackColor(ByVal color As System.Drawing.Color) Implements IServiceRegister.SetAllControlBackColor

        'サービスコード
        SetComboBoxBackColor(color, Me.icmb_Code)

        '単位数
        Me.ied_Code.BackColor = color
        ' The code and abbreviation boxes and the unit count take the colour unconditionally, with
        ' no check of their Enabled state.
        Me.ied_ServiceRyakusyo.BackColor = color
        Me.inm_Tani.BackColor = color
        ' The start and end date controls are recoloured through ComboColor, not BackColor.
        Me.idt_KikanStart.ComboColor = color
        Me.idt_KikanEnd.ComboColor = color


        '算定単位
        SetComboBoxBackColor(color, Me.icmb_Tani)

        '算定期間
        SetComboBoxBackColor(color, Me.icmb_Kikan)

        '日数回数
        Me.inm_Kaisu.BackColor = color

        '摘要条件
        SetComboBoxBackColor(color, Me.icmb_Jyoken)

        ' Like icmb_Jyoken above, icmb_Kubun goes through SetComboBoxBackColor, so it takes the
        ' colour only while enabled and gets SystemColors.Control while disabled. inm_Rate and
        ' inm_Rate2 are given the colour directly, whatever their Enabled state.
        SetComboBoxBackColor(color, Me.icmb_Kubun)
        Me.inm_Rate.BackColor = color
        Me.inm_Rate2.BackColor = color


    End Sub
End Class
End Namespace
