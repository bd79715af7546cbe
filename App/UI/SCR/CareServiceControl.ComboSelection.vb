Imports Business.Master.TO

Namespace UI.SCR
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>選択しているコンボインデックスを取得します。</summary>
    Private Function GetSelectedComboIndex(ByVal combo As CustomControl.CustomComboBox, ByVal value As String) As Integer
        ' Returns the index of the first item whose sub-item text equals value exactly. It returns
        ' -1 when none does, which includes an empty combo.

        ' With duplicate codes, the lowest index wins.
        For Cnt As Integer = 0 To combo.Items.Count - 1
            ' Equals is exact and case-sensitive, so "1" does not find "01".
            If CStr(combo.SubItems(Cnt)).Equals(value) Then
                ' Reaching this line means CStr gave a string equal to value. A sub-item that is
                ' Nothing gives Nothing from CStr, and calling Equals on it throws
                ' NullReferenceException. The = comparisons in
                ' GetSelectedSpecialSettingsComboIndex instead treat Nothing as an empty string
                ' and simply do not match.
                Return Cnt
            End If
        Next

        ' The loop runs from 0 To Count - 1. For a count of 0 that is 0 To -1, which executes no
        ' iteration, so an empty combo comes straight here.
        Return -1
    End Function

    ''' <summary>選択している特殊設定のインデックスを取得します。</summary>
    Private Function GetSelectedSpecialSettingsComboIndex(ByVal combo As CustomControl.CustomComboBox, ByVal service As CareService) As Integer
        ' VB starts this at 0. Every path sets -1 before the final return when no item matched, so
        ' a miss never comes back as 0, which would select the first item.
        Dim retIndex As Integer
        ' Every getter used below must return a string, not Nothing, because Equals is called on
        ' the returned value and would throw. The comparisons are exact and case-sensitive, so
        ' "02" does not match "2".
        Dim searchConfigurationTO As ServiceSearchConfiguration = service.GetSearchConfiguration()
        ' Control-configuration values drive the EmergencyCalcType, OvernightType,
        ' ConsultationType and ServiceCondition branches, which sit between SpecialAreaAdder and
        ' Officedivision in the chain below. A service with EmergencyCalcType "2" and
        ' Officedivision "2" therefore looks only for "13" and never for "10".
        Dim controlConfigurationTO As ServiceControlConfiguration = service.GetControlConfiguration()
        ' Only the TerminalCareSystem branch uses this value, and it is read only when the chain
        ' reaches that branch. A call that is settled earlier never touches it.
        Dim calcConstraintTO As CalcConstraint = service.GetCalcConstraint()

        ' Runs before any lookup and works on icmb_Kubun, not on the combo argument, so whatever
        ' it does to that combo is done before the loops read their items.
        Call addItemForService(service, icmb_Kubun)

        ' The ElseIf chain sets a priority order. Only the first setting that matches is looked
        ' up, and if its code is not in the combo the result is -1 without trying any later
        ' setting. A service with SpecialAreaAdder "2" and EmergencyCalcType "1" gets "01" or -1,
        ' never "04".
        If searchConfigurationTO.GetSpecialAreaAdder.Equals("2") Then
            ' Worked example: with sub-items "10", "15", "01" at positions 0 to 2, positions 0 and
            ' 1 fail, position 2 matches, and 2 is returned. With no "01" the loop finishes and
            ' the -1 below is set.
            For index As Integer = 0 To combo.Items.Count - 1
                ' The match is on the SubItems text at each position, not on the text shown for
                ' the item.
                If CStr(combo.SubItems(index)) = "01" Then
                    retIndex = index

                    ' Return exits the function from inside the loop, so the first position
                    ' holding the code wins and no later branch or loop runs.
                    Return retIndex
                End If
            Next index

            ' After this assignment control skips the rest of the ElseIf chain and the whole Else
            ' block and lands on the final Return, so a miss in this branch is final.
            retIndex = -1

        ElseIf controlConfigurationTO.GetEmergencyCalcType.Equals("1") Then
            ' EmergencyCalcType is tested for "1" here and "2" next. Any other string, including
            ' an empty one, moves on to OvernightType.
            For index As Integer = 0 To combo.Items.Count - 1
                ' addItemForService adds none of the codes "04", "13", "05", "07", "06", "08" or
                ' "12". These branches therefore succeed only if the combo already holds such an
                ' entry when this method runs.
                If CStr(combo.SubItems(index)) = "04" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf controlConfigurationTO.GetEmergencyCalcType.Equals("2") Then
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "13" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf controlConfigurationTO.GetOvernightType.Equals("1") Then
            ' OvernightType "1" maps to "05" and "3" maps to "07". A value such as "2" has no
            ' branch here, and the chain continues with ConsultationType.
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "05" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf controlConfigurationTO.GetOvernightType.Equals("3") Then
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "07" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf controlConfigurationTO.GetConsultationType.Equals("1") Then
            ' ConsultationType is tested only for "1", which maps to "06".
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "06" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf controlConfigurationTO.GetServiceCondition.Equals("05") Then
            ' ServiceCondition is compared against the two-character "05", unlike the
            ' single-character flags around it, so a value of "5" does not take this branch.
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "08" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf searchConfigurationTO.GetOfficedivision.Equals("2") Then
            ' addItemForService adds its "10" entry under this same condition. It does the same
            ' for "11", "15" to "18", "20", "25" and the codes checked in the Else block. The
            ' flag-to-code pairs in the two methods must therefore be changed together.
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "10" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf searchConfigurationTO.GetAreaivision.Equals("2") Then
            ' Areaivision "2" maps to "11". This branch is reached only when Officedivision is not
            ' "2", so a service with both flags set looks only for "10".
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "11" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf calcConstraintTO.GetTerminalCareSystem.Equals("2") Then
            ' TerminalCareSystem is the only calc-constraint setting consulted, and its branch
            ' outranks every Syoguksn value. TerminalCareSystem "2" with Syoguksn "3" therefore
            ' looks only for "12".
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "12" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf searchConfigurationTO.GetSyoguksn.Equals("3") Then
            ' Because Syoguksn "3" to "6" belong to the chain, they outrank everything in the Else
            ' block. With Syoguksn "3" and TokuteiSyoguksn "2", a combo lacking "15" gives -1 even
            ' if it holds "30".
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "15" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf searchConfigurationTO.GetSyoguksn.Equals("4") Then
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "16" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf searchConfigurationTO.GetSyoguksn.Equals("5") Then
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "17" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf searchConfigurationTO.GetSyoguksn.Equals("6") Then
            ' The four mappings from "3"→"15" to "6"→"18" apply for every start date, because they
            ' are checked before the date split further down.
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "18" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf searchConfigurationTO.GetSybsgsn.Equals("2") Then
            ' Sybsgsn "2" maps to "20". This branch and the Smbldgsn branch after it close the
            ' chain, so a service matching none of the chain conditions goes on to the Else block.
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "20" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        ElseIf searchConfigurationTO.GetSmbldgsn.Equals("2") Then
            ' Smbldgsn "2" maps to "25", the same pairing addItemForService uses.
            For index As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.SubItems(index)) = "25" Then
                    retIndex = index

                    Return retIndex
                End If
            Next index

            retIndex = -1

        Else
            ' From here the checks are separate Ifs, not an ElseIf chain. When a setting matches
            ' but its code is missing from the combo, the loop ends without returning and the next
            ' setting is tried. For example, TokuteiSyoguksn "2" with no "30" item still lets
            ' KaigoKansenTokurei "2" pick "41".
            If searchConfigurationTO.GetTokuteiSyoguksn.Equals("2") Then
                ' Reaching here means every chain condition failed: Syoguksn is not "3" to "6",
                ' and none of the control or calc settings above matched.
                For index As Integer = 0 To combo.Items.Count - 1
                    If CStr(combo.SubItems(index)) = "30" Then
                        retIndex = index

                        Return retIndex
                    End If
                Next index

            End If

            ' TokuteiSyoguksn "2" and "3" are two values of one setting, so at most one of these
            ' two Ifs can run its loop.
            If searchConfigurationTO.GetTokuteiSyoguksn.Equals("3") Then
                For index As Integer = 0 To combo.Items.Count - 1
                    If CStr(combo.SubItems(index)) = "31" Then
                        retIndex = index

                        Return retIndex
                    End If
                Next index

            End If

            ' KaigoKansenTokurei "2" maps to "41". It is tried only after both TokuteiSyoguksn
            ' searches have missed or been skipped.
            If searchConfigurationTO.GetKaigoKansenTokurei.Equals("2") Then
                For index As Integer = 0 To combo.Items.Count - 1
                    If CStr(combo.SubItems(index)) = "41" Then
                        retIndex = index

                        Return retIndex
                    End If
                Next index

            End If

            ' These independent Ifs run in the same order in which addItemForService adds the same
            ' codes. That order sets the priority when several flags are "2" and all their items
            ' exist: "41" beats "42", which beats "43".
            If searchConfigurationTO.GetKansenTiaou.Equals("2") Then
                For index As Integer = 0 To combo.Items.Count - 1
                    If CStr(combo.SubItems(index)) = "42" Then
                        retIndex = index

                        Return retIndex
                    End If
                Next index

            End If

            If searchConfigurationTO.GetTokuteiV.Equals("2") Then
                For index As Integer = 0 To combo.Items.Count - 1
                    If CStr(combo.SubItems(index)) = "43" Then
                        retIndex = index

                        Return retIndex
                    End If
                Next index

            End If

            ' SeikatuRiha "2" maps to "44". If that item is missing, IkouMitei is tried next.
            If searchConfigurationTO.GetSeikatuRiha.Equals("2") Then
                For index As Integer = 0 To combo.Items.Count - 1
                    If CStr(combo.SubItems(index)) = "44" Then
                        retIndex = index

                        Return retIndex
                    End If
                Next index

            End If

            ' IkouMitei is tested for "1", the same condition addItemForService uses to add "45".
            If searchConfigurationTO.GetIkouMitei.Equals("1") Then
                For index As Integer = 0 To combo.Items.Count - 1
                    If CStr(combo.SubItems(index)) = "45" Then
                        retIndex = index

                        Return retIndex
                    End If
                Next index

            End If

            ' "64" is checked before "46". When both settings are "2" and both items exist, "64"
            ' wins.
            If searchConfigurationTO.GetKaigoGyomuKeikakuMisakutei.Equals("2") Then
                For index As Integer = 0 To combo.Items.Count - 1
                    If CStr(combo.SubItems(index)) = "64" Then
                        retIndex = index

                        Return retIndex
                    End If
                Next index

            End If

            ' BaseupSienKsn is the last independent setting. If it misses, only the Syoguksn
            ' tables chosen by start date remain.
            If searchConfigurationTO.GetBaseupSienKsn.Equals("2") Then
                For index As Integer = 0 To combo.Items.Count - 1
                    If CStr(combo.SubItems(index)) = "46" Then
                        retIndex = index

                        Return retIndex
                    End If
                Next index

            End If

            ' Start dates are split by comparing year and month as text, so the first six
            ' characters of the start date's string form must be yyyyMM digits. With 20260531,
            ' "202605" sorts before "202606" and the first table is used; with 20260601 the second
            ' table is used. A string form shorter than six characters makes Substring throw.
            If service.GetStartDate.Substring(0, 6).CompareTo("202606") < 0 Then
                ' Within each date table the Syoguksn values form a chain: the first matching
                ' value decides, and a missing code ends with -1. Values "3" to "6" were already
                ' taken by the chain above and never reach this point. Values not listed in a
                ' table give -1.
                If searchConfigurationTO.GetSyoguksn.Equals("2") Then
                    ' Worked example: TokuteiSyoguksn "2" with no "30" item, Syoguksn "2", and
                    ' start date 20260401. The chain is skipped and the "30" search falls through.
                    ' Because "202604" sorts before "202606", the index of "14" is returned if
                    ' present, otherwise -1.
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "14" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("7") Then
                    ' Before 202606, "7" looks for "18" and "8" looks for "17". These are the
                    ' codes that "6" and "5" select in the chain, so services with different
                    ' Syoguksn values can end on the same combo position.
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "18" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("8") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "17" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("9") Then
                    ' In this table "9" looks for "14", the same code as "2", so one "14" item
                    ' serves both values.
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "14" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("A") Then
                    ' Syoguksn "A" maps to "49", the same code the later table uses for it.
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "49" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("B") Then
                    ' From "B" to "R" the letters map to consecutive codes "50" to "63", skipping
                    ' I, O and Q: "B" gives "50", "J" gives "57" and "R" gives "63".
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "50" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("C") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "51" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("D") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "52" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("E") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "53" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("F") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "54" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("G") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "55" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("H") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "56" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("J") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "57" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("K") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "58" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("L") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "59" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("M") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "60" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("N") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "61" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("P") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "62" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("R") Then
                    ' "R" is the last value this table handles. After its -1, or when no branch
                    ' matches, control reaches the shared -1 after the date split.
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "63" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                End If
            Else
                '令和6年度介護報酬改定
                If searchConfigurationTO.GetSyoguksn.Equals("2") Then
                    ' From 202606 on, "2", "7" and "8" map to new items ("65", "66", "68") instead
                    ' of "14", "18" and "17". "S" and "T" exist only in this table, and "B" to "R"
                    ' give -1 here. "9" and "A" keep the same items in both tables.
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "65" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("7") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "66" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("S") Then
                    ' The values "2", "7", "S", "8" and "T" are exclusive values of one setting,
                    ' so the order in which this table checks them does not change the result.
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "67" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("8") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "68" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("T") Then
                    ' Syoguksn "T" maps to "69", a code that only this table and the matching
                    ' branch in addItemForService use.
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "69" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("9") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "14" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    retIndex = -1

                ElseIf searchConfigurationTO.GetSyoguksn.Equals("A") Then
                    For index As Integer = 0 To combo.Items.Count - 1
                        If CStr(combo.SubItems(index)) = "49" Then
                            retIndex = index

                            Return retIndex
                        End If
                    Next index

                    ' This -1 is assigned again after the date split, so the result is unchanged
                    ' either way.
                    retIndex = -1

                End If
            End If

            ' Reached whenever the else branch found nothing. Every If above returns on a hit, so
            ' falling out of them means no item matched.
            retIndex = -1

        End If

        ' Every hit returns from inside its loop, and every path that gets here has set -1, so
        ' this line only ever returns -1.
        Return retIndex

    End Function

    ''' <summary>
    ''' Gives every input field the same colour. A field added to the panel keeps its old colour
    ''' unless it is also added here.
    ''' </summary>
    Friend Sub SetAllControlBackColor(ByVal color As System.Drawing.Color) Implements IServiceRegister.SetAllControlBackColor

        '区分
        Call SetComboBoxBackColor(color, icmb_Code)
        '項目コード
        ied_Code.BackColor = color

        'サービス略称
        ied_ServiceRyakusyo.BackColor = color

        '単位
        inm_Tani.BackColor = color

        '期間開始
        idt_KikanStart.ComboColor = color

        '期間終了
        idt_KikanEnd.ComboColor = color

        '単位
        Call SetComboBoxBackColor(color, icmb_Tani)

        '期間
        Call SetComboBoxBackColor(color, icmb_Kikan)

        '回数(時間)
        inm_Kaisu.BackColor = color

        '条件
        Call SetComboBoxBackColor(color, icmb_Jyoken)

        '特殊
        Call SetComboBoxBackColor(color, icmb_Kubun)

        'レート
        inm_Rate.BackColor = color

        'レート2
        inm_Rate2.BackColor = color

        '施設系
        Call SetComboBoxBackColor(color, icmb_ShisetuRukei)

    End Sub

End Class
End Namespace
