' Turns this control's inputs into a CareService record and maps special-setting codes in both
' directions. The combos show a name in their first column and keep a code string, or a whole
' ServiceKind object, in SubItems(1). AssembleCareService reads those codes and writes flags into
' the CareService and its search and control configurations. GetSelectedSpecialSettingsComboIndex
' reads the same flags back from a CareService to find the matching icmb_Kubun row. The Set…
' loaders fill the combos from ServiceMasterDataController, each clearing the list and resetting
' the selection before adding rows. SetServiceKindData has to have filled icmb_Code, and an item
' has to be selected, before AssembleCareService can run.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.Business.Master
Imports GrapeCity.Win.Editors

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "要素取得・セット"

    ''' <summary>
    ''' Builds the record field by field from the controls. Configuration flags are written through
    ''' the objects returned by result's two configuration getters, not set on result directly.
    ''' </summary>
    Friend Overridable Function AssembleCareService() As CareService Implements IServiceRegister.AssembleCareService
        Dim result As New CareService
        Dim controlConfiguration As ServiceControlConfiguration = result.GetControlConfiguration
        Dim searchConfiguration As ServiceSearchConfiguration = result.GetSearchConfiguration

        ' The kind code comes from the ServiceKind object stored in the selected icmb_Code row,
        ' not from the displayed text, so icmb_Code needs a selection here.
        result.SetServiceKindCode(Me.GetSelectedServiceKind.GetServiceKindCode)
        result.SetServiceItemCode(Me.ied_Code.Text)
        result.SetStartDate(DateUtil.ToDominicalDate(Me.idt_KikanStart.Text, True))
        result.SetEndDate(DateUtil.ToDominicalDate(Me.idt_KikanEnd.Text, False))
        result.SetServiceName(Me.ied_ServiceRyakusyo.Text)
        ' This unitage from inm_Tani is only provisional: the rate-based icmb_Kubun branches below
        ' overwrite it with inm_Rate, so this line must stay before them.
        result.SetUnitage(Me.inm_Tani.Value)
        result.SetServiceType(ServiceType.FACILITY)
        ' With no check, the unitage type is left unset here; the rate-based branches below set it
        ' again in either case.
        If Me.chk_Abbreviate.Checked = True Then
            result.SetUnitageType("06")
        End If
        ' For kind "46" the method returns at this point, so calc unit, limit count, the support
        ' and care flags and both configurations keep whatever values CareService starts with.
        If result.GetServiceKindCode().Equals("46") Then
            Return result
        End If
        ' Stores the calc-unit code from the second column, or an empty string when no unit is
        ' chosen.
        If Not Me.icmb_Tani.SelectedItem Is Nothing Then
            result.SetCalcUnit(Me.icmb_Tani.SelectedItem.SubItems(1).Value)
        Else
            result.SetCalcUnit(String.Empty)
        End If
        result.SetLimitCount(Me.inm_Kaisu.Value)

        ' Checkbox states are stored as the strings "1" and "0", not as booleans.
        If Me.chk_Higaito.Checked = True Then
            result.SetNonSupport("1")
        Else
            result.SetNonSupport("0")
        End If
        If Me.chk_Shien1.Checked = True Then
            result.SetNeedOfSupport1("1")
        Else
            result.SetNeedOfSupport1("0")
        End If
        If Me.chk_Shien2.Checked = True Then
            result.SetNeedOfSupport2("1")
        Else
            result.SetNeedOfSupport2("0")
        End If
        ' Progress support and care levels 1 to 5 are always stored as "0" by this control; only
        ' support levels 1 and 2 follow the checkboxes.
        result.SetProgressSupport("0")
        result.SetNeedOfCare1("0")
        result.SetNeedOfCare2("0")
        result.SetNeedOfCare3("0")
        result.SetNeedOfCare4("0")
        result.SetNeedOfCare5("0")
        ' The stored value is the condition code. Code "01" also sets required start 240 and end
        ' 9999 on the search configuration; any other code leaves those two values untouched.
        If Not Me.icmb_Jyoken.SelectedItem Is Nothing Then
            result.SetRemarksCondition(Me.icmb_Jyoken.SelectedItem.SubItems(1).Value)
            If CStr(Me.icmb_Jyoken.SelectedItem.SubItems(1).Value).Equals("01") Then
                searchConfiguration.SetRequiredStartTime(240)
                searchConfiguration.SetRequiredEndTime(9999)
            End If
        Else
            result.SetRemarksCondition(String.Empty)
        End If
        ' rdo_Taisyo1 checked gives day type "2"; any other state gives "1".
        If Me.rdo_Taisyo1.Checked Then
            controlConfiguration.SetServiceDayType("2")
        Else
            controlConfiguration.SetServiceDayType("1")
        End If
        If Me.rdo_Taisyo2.Checked Then
            controlConfiguration.SetSupplyLimitType("1")
        Else
            controlConfiguration.SetSupplyLimitType("0")
        End If
        ' Three-way choice: rdo_Kijun gives "00" and rdo_Choka gives "10". Every other state,
        ' including rdo_Ketsujo or no button checked, gives "20".
        If Me.rdo_Kijun.Checked Then
            searchConfiguration.SetOverLossType("00")
        ElseIf Me.rdo_Choka.Checked Then
            searchConfiguration.SetOverLossType("10")
        Else
            searchConfiguration.SetOverLossType("20")
        End If

        '
        '   サービス区分で各設定取得
        '
        If Not Me.icmb_Kubun.SelectedItem Is Nothing Then
            ' Each known code writes a fixed combination of six or seven flags, which
            ' GetSelectedSpecialSettingsComboIndex later reads back, so a change here must be
            ' mirrored there. Example: "10" sets Officedivision "2" and the rest "0"; read back,
            ' the earlier checks all fail and the Officedivision check returns the "10" row.
            Dim value As String = Me.icmb_Kubun.SelectedItem.SubItems(1).Value
            If value = "01" Then
                searchConfiguration.SetSpecialAreaAdder("2")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                controlConfiguration.SetEmergencyCalcType("0")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
                ' Codes "01", "10" and "11" are rate-based: unitage is replaced by inm_Rate and
                ' the type becomes "06" when abbreviated, otherwise "03".
                result.SetUnitage(Me.inm_Rate.Value)
                If Me.chk_Abbreviate.Checked = True Then
                    result.SetUnitageType("06")
                Else
                    result.SetUnitageType("03")
                End If
            ElseIf value = "04" Then
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                ' Code "04" is identified only by EmergencyCalcType "1" and keeps the inm_Tani
                ' unitage.
                controlConfiguration.SetEmergencyCalcType("1")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
            ElseIf value = "13" Then
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                ' Code "13" is identified by EmergencyCalcType "2".
                controlConfiguration.SetEmergencyCalcType("2")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
            ElseIf value = "05" Then
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                controlConfiguration.SetEmergencyCalcType("0")  '通常時と設定：02版で追加
                ' Code "05" is identified only by OvernightType "1".
                controlConfiguration.SetOvernightType("1")
                controlConfiguration.SetConsultationType("0")
            ElseIf value = "06" Then
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                controlConfiguration.SetEmergencyCalcType("0")  '通常時と設定：02版で追加
                controlConfiguration.SetOvernightType("0")
                ' Code "06" is identified only by ConsultationType "1".
                controlConfiguration.SetConsultationType("1")
            ElseIf value = "10" Then
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("2")
                searchConfiguration.SetAreadivision("0")
                controlConfiguration.SetEmergencyCalcType("0")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
                result.SetUnitage(Me.inm_Rate.Value)
                If Me.chk_Abbreviate.Checked = True Then
                    result.SetUnitageType("06")
                Else
                    result.SetUnitageType("03")
                End If
            ElseIf value = "11" Then
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("2")
                controlConfiguration.SetEmergencyCalcType("0")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
                result.SetUnitage(Me.inm_Rate.Value)
                If Me.chk_Abbreviate.Checked = True Then
                    result.SetUnitageType("06")
                Else
                    result.SetUnitageType("03")
                End If
            ElseIf value = "13" Then
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                controlConfiguration.SetEmergencyCalcType("2")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
            ElseIf value = "14" Then '14.生産性向上推進体制加算（Ⅰ）
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                ' Codes "14" to "17" set Syoguksn "2" to "5" respectively. They use inm_Rate with
                ' unitage type "09" when abbreviated, otherwise "08".
                searchConfiguration.SetSyoguksn("2")
                controlConfiguration.SetEmergencyCalcType("0")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
                result.SetUnitage(Me.inm_Rate.Value)
                If Me.chk_Abbreviate.Checked = True Then
                    result.SetUnitageType("09")
                Else
                    result.SetUnitageType("08")
                End If
            ElseIf value = "15" Then '15.看護体制強化加算Ⅰ
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                searchConfiguration.SetSyoguksn("3")
                controlConfiguration.SetEmergencyCalcType("0")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
                result.SetUnitage(Me.inm_Rate.Value)
                ' Only "15" and "16" also store the second rate, inm_Rate2, through
                ' SetUnitageSyoguksn.
                result.SetUnitageSyoguksn(Me.inm_Rate2.Value)
                If Me.chk_Abbreviate.Checked = True Then
                    result.SetUnitageType("09")
                Else
                    result.SetUnitageType("08")
                End If
            ElseIf value = "16" Then '16.看護体制強化加算Ⅱ
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                searchConfiguration.SetSyoguksn("4")
                controlConfiguration.SetEmergencyCalcType("0")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
                result.SetUnitage(Me.inm_Rate.Value)
                result.SetUnitageSyoguksn(Me.inm_Rate2.Value)
                If Me.chk_Abbreviate.Checked = True Then
                    result.SetUnitageType("09")
                Else
                    result.SetUnitageType("08")
                End If
            ElseIf value = "17" Then '17.訪問体制強化加算
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                searchConfiguration.SetSyoguksn("5")
                controlConfiguration.SetEmergencyCalcType("0")
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
                result.SetUnitage(Me.inm_Rate.Value)
                If Me.chk_Abbreviate.Checked = True Then
                    result.SetUnitageType("09")
                Else
                    result.SetUnitageType("08")
                End If
            Else
                ' Any other code sets every flag to "0". Reading the flags back then finds no
                ' match and gives -1.
                searchConfiguration.SetSpecialAreaAdder("0")
                searchConfiguration.SetOfficedivision("0")
                searchConfiguration.SetAreadivision("0")
                controlConfiguration.SetEmergencyCalcType("0")  '通常時と設定：02版で追加
                controlConfiguration.SetOvernightType("0")
                controlConfiguration.SetConsultationType("0")
            End If
        Else
            '利用者は０件の可能性あり
            searchConfiguration.SetSpecialAreaAdder("0")
            ' With no selection the flags get the same all-"0" values as an unrecognized code.
            searchConfiguration.SetOfficedivision("0")
            searchConfiguration.SetAreadivision("0")
            controlConfiguration.SetEmergencyCalcType("0")  '通常時と設定：02版で追加
            controlConfiguration.SetOvernightType("0")
            controlConfiguration.SetConsultationType("0")
        End If

        ' The facility type is read only while the combo is enabled; a disabled combo stores an
        ' empty string.
        If Me.icmb_ShisetuRukei.Enabled Then
            searchConfiguration.SetFacilityType(Me.icmb_ShisetuRukei.SelectedItem.SubItems(1).Value)
        Else
            searchConfiguration.SetFacilityType(String.Empty)
        End If
        If Not Me.icmb_GaibuCode.SelectedItem Is Nothing Then
            ' The second column here holds a ServiceKind object, not a code string. With nothing
            ' selected the external code is not set at all.
            controlConfiguration.SetExternalServiceKindCode(DirectCast(Me.icmb_GaibuCode.SelectedItem.SubItems(1).Value, ServiceKind).GetServiceKindCode)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Linear search over the second-column values, compared as strings; returns the first matching
    ''' index. Example: codes "01", "04", "05" and value "05" give 2. No match or an empty combo
    ''' gives -1.
    ''' </summary>
    Private Function GetSelectedComboIndex(ByVal combo As GrapeCity.Win.Editors.GcComboBox, ByVal value As String) As Integer
        For i As Integer = 0 To combo.Items.Count - 1
            If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = value Then
                Return i
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Reverse of the icmb_Kubun mapping in AssembleCareService. The checks run in a fixed order
    ''' and the first flag that matches decides the code. If that code is not in the combo the
    ''' function returns -1 rather than trying later flags.
    ''' </summary>
    Private Function GetSelectedSpecialSettingsComboIndex(ByVal combo As GrapeCity.Win.Editors.GcComboBox, ByVal target As CareService) As Integer
        Dim searchConfiguration As ServiceSearchConfiguration = target.GetSearchConfiguration
        Dim controlConfiguration As ServiceControlConfiguration = target.GetControlConfiguration

        ' Example: a service with SpecialAreaAdder "2" maps to row "01" even if another flag is
        ' also set, because this check runs first.
        If searchConfiguration.GetSpecialAreaAdder.Equals("2") Then
            For j As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(j).SubItems.Item(1).Value) = "01" Then
                    Return j
                End If
            Next
            Return -1
        End If
        If controlConfiguration.GetEmergencyCalcType.Equals("1") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "04" Then
                    Return i
                End If
            Next
            Return -1
        End If
        If controlConfiguration.GetEmergencyCalcType.Equals("2") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "13" Then
                    Return i
                End If
            Next
            Return -1
        End If

        If controlConfiguration.GetOvernightType.Equals("1") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "05" Then
                    Return i
                End If
            Next
            Return -1
        End If
        ' OvernightType "3" maps to row "07".
        If controlConfiguration.GetOvernightType.Equals("3") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "07" Then
                    Return i
                End If
            Next
            Return -1
        End If
        If controlConfiguration.GetConsultationType.Equals("1") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "06" Then
                    Return i
                End If
            Next
            Return -1
        End If

        ' Officedivision "2" maps to "10" and Areadivision "2" to "11"; these are tested only
        ' after the emergency, overnight and consultation flags.
        If searchConfiguration.GetOfficedivision.Equals("2") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "10" Then
                    Return i
                End If
            Next
            Return -1
        End If
        If searchConfiguration.GetAreaivision.Equals("2") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "11" Then
                    Return i
                End If
            Next
            Return -1
        End If
        ' Syoguksn "2" to "5" map to "14" to "17", in that order.
        If searchConfiguration.GetSyoguksn.Equals("2") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "14" Then
                    Return i
                End If
            Next
            Return -1
        End If
        If searchConfiguration.GetSyoguksn.Equals("3") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "15" Then
                    Return i
                End If
            Next
            Return -1
        End If
        If searchConfiguration.GetSyoguksn.Equals("4") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "16" Then
                    Return i
                End If
            Next
            Return -1
        End If
        If searchConfiguration.GetSyoguksn.Equals("5") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(combo.Items.Item(i).SubItems.Item(1).Value) = "17" Then
                    Return i
                End If
            Next
            Return -1
        End If
        ' All flags at their defaults means no special setting, so the caller gets -1, the combo's
        ' value for no selection.
        Return -1
    End Function

    '全てのコントロールの背景色を設定する
    Friend Sub SetAllControlBackColor(ByVal newColor As System.Drawing.Color) Implements IServiceRegister.SetAllControlBackColor
        'ここに対象サービス項目を行ごとに記述
        Me.icmb_Code.BackColor = newColor
        ' Only these editors and combos take the color. Checkboxes are not touched here, and the
        ' radio buttons are colored by SetRadioButtonBackgroundColor.
        Me.ied_Code.BackColor = newColor
        Me.ied_ServiceRyakusyo.BackColor = newColor
        Me.inm_Tani.BackColor = newColor
        Me.idt_KikanStart.BackColor = newColor
        Me.idt_KikanEnd.BackColor = newColor
        Me.icmb_Tani.BackColor = newColor
        Me.inm_Kaisu.BackColor = newColor
        Me.icmb_Jyoken.BackColor = newColor
        Me.icmb_Kubun.BackColor = newColor
        Me.inm_Rate.BackColor = newColor
        Me.inm_Rate2.BackColor = newColor
        Me.icmb_ShisetuRukei.BackColor = newColor
    End Sub

#End Region

#Region "コントロール設定"

    ''' <summary>
    ''' Rebuilds the remarks-condition list for the given kind. Clearing the list and the selection
    ''' first means a condition from the previous kind cannot reach AssembleCareService. Items.Add
    ''' puts the name in the first column and SubItems.Add puts the code at index 1, where the
    ''' readers expect it.
    ''' </summary>
    Private Sub SetRemarksCondition(ByVal serviceKindCode As String)
        Dim controller As New ServiceMasterDataController

        Dim list As IList = controller.GetRemarksConditions(serviceKindCode)
        Me.icmb_Jyoken.Items.Clear()
        Me.icmb_Jyoken.SelectedIndex = -1
        Dim index As Integer
        For Each item As Business.ControlMaster.TO.CodeName In list
            index = Me.icmb_Jyoken.Items.Add(item.GetName)
            Me.icmb_Jyoken.Items(index).SubItems.Add(item.GetCode)
        Next
        ' An empty list disables the combo, so AssembleCareService then stores an empty condition.
        If Me.icmb_Jyoken.Items.Count > 0 Then
            Me.icmb_Jyoken.Enabled = True
        Else
            Me.icmb_Jyoken.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds icmb_Kubun for the given kind, calling SetRateControl first so the rate inputs are
    ''' reset whatever the new list holds.
    ''' </summary>
    Private Sub SetSpecialSettingType(ByVal serviceKindCode As String)
        Dim controller As New ServiceMasterDataController

        Dim list As IList = controller.GetSpecialSettings(serviceKindCode)
        Me.SetRateControl(False, 0) ' 非表示に設定する
        Me.icmb_Kubun.Items.Clear()
        Me.icmb_Kubun.SelectedIndex = -1
        Dim index As Integer
        For Each item As Business.ControlMaster.TO.CodeName In list
            index = Me.icmb_Kubun.Items.Add(item.GetName)
            Me.icmb_Kubun.Items(index).SubItems.Add(item.GetCode)
        Next
        ' With no special settings the combo is disabled and the flags fall to the all-"0" case in
        ' AssembleCareService.
        If Me.icmb_Kubun.Items.Count > 0 Then
            Me.icmb_Kubun.Enabled = True
        Else
            Me.icmb_Kubun.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the period end with a fixed value chosen by kind code: "61" and "65" share one
    ''' value, and every other code gets the other.
    ''' </summary>
    Private Sub SetKikanEnd(serviceKindCode As String)
        Select Case serviceKindCode
            Case "61"
                Me.idt_KikanEnd.Number = 20180331000000
            Case "65"
                Me.idt_KikanEnd.Number = 20180331000000
            Case Else
                Me.idt_KikanEnd.Number = 20871231000000
        End Select

    End Sub

    ''' <summary>
    ''' Loads calculation units only once: if the combo already has rows it returns at once, so
    ''' repeated calls do not query the controller again.
    ''' </summary>
    Private Sub SetCalcUnitData()
        If Me.icmb_Tani.Items.Count > 0 Then
            Return
        End If
        Dim controller As New ServiceMasterDataController

        Dim list As IList = controller.GetCalcUnits
        Me.icmb_Tani.Clear()
        Me.icmb_Tani.SelectedIndex = -1
        Dim index As Integer
        For Each item As Business.ControlMaster.TO.CodeName In list
            index = Me.icmb_Tani.Items.Add(item.GetName)
            Me.icmb_Tani.Items(index).SubItems.Add(item.GetCode)
        Next
    End Sub

    ''' <summary>
    ''' Fills icmb_Code with FACILITY kinds, skipping those that are municipality benefits. Each row
    ''' shows "code：name" and stores the ServiceKind object itself in the second column for
    ''' GetSelectedServiceKind to cast back.
    ''' </summary>
    Friend Sub SetServiceKindData() Implements IServiceRegister.SetServiceKindData
        Dim controller As New ServiceMasterDataController

        Dim list As IList = controller.GetServiceKinds(ServiceType.FACILITY)
        Me.icmb_Code.Items.Clear()
        Me.icmb_Code.SelectedIndex = -1
        For i As Integer = 0 To list.Count - 1
            Dim kind As ServiceKind = DirectCast(list.Item(i), ServiceKind)
            If Not kind.IsMunicipalityBenefit Then
                Dim index As Integer = Me.icmb_Code.Items.Add(kind.GetServiceKindCode + "：" + kind.GetServiceKindName)
                Me.icmb_Code.Items(index).SubItems.Add(kind)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Needs a selected icmb_Code row. With none, SelectedItem is Nothing and reading its SubItems
    ''' throws a NullReferenceException.
    ''' </summary>
    Private Function GetSelectedServiceKind() As ServiceKind
        Return DirectCast(Me.icmb_Code.SelectedItem.SubItems.Item(1).Value, ServiceKind)
    End Function

    ''' <summary>
    ''' Lists the external kinds for the given code with no filtering, again storing each
    ''' ServiceKind object so AssembleCareService can read its code.
    ''' </summary>
    Private Sub SetExternalServiceKindData(ByVal serviceKindCode As String)
        Dim controller As New ServiceMasterDataController

        Dim list As IList = controller.GetExternalServiceKinds(serviceKindCode)
        Me.icmb_GaibuCode.Items.Clear()
        Me.icmb_GaibuCode.SelectedIndex = -1
        For i As Integer = 0 To list.Count - 1
            Dim kind As ServiceKind = DirectCast(list.Item(i), ServiceKind)
            Dim index As Integer = Me.icmb_GaibuCode.Items.Add(kind.GetServiceKindCode + "：" + kind.GetServiceKindName)
            Me.icmb_GaibuCode.Items(index).SubItems.Add(kind)
        Next
    End Sub

    ''' <summary>
    ''' Colors all seven radio buttons of the day-type, supply-limit and over/loss groups, including
    ''' the unchecked alternatives.
    ''' </summary>
    Private Sub SetRadioButtonBackgroundColor(ByVal newColor As System.Drawing.Color)
        Me.rdo_Choka.BackColor = newColor
        Me.rdo_Ketsujo.BackColor = newColor
        Me.rdo_Kijun.BackColor = newColor
        Me.rdo_Taisyo1.BackColor = newColor
        Me.rdo_Taisyo2.BackColor = newColor
        Me.rdo_Taisyogai1.BackColor = newColor
        Me.rdo_Taisyogai2.BackColor = newColor
    End Sub
#End Region

End Class
End Namespace
