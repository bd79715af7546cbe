' Supplies master data to the screens by delegating to singleton masters (ServiceKindMaster,
' CodeNameMaster, OfficeLedger), and fills a combo box with special-setting entries for a care
' service. Every getter except GetServiceKinds passes its arguments straight through and returns
' the master's result as is; GetServiceKinds drops service kind code 59. addItemForService loads
' the special settings for kind code A1 once, then checks the service's search configuration flags
' in a fixed order. For each matching flag it uses searchForKubun to find a CodeName by code and
' appends its name and code to the combo, which it leaves disabled.
Imports Business.Master
Imports Business.Master.TO
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Business.Ledger
Imports Business.Ledger.TO
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MInsurer
Imports Business.Ledger.MInsurer.TO
Imports System.Collections.Generic
Imports CustomControl

Namespace Controller.Master

    ''' <summary>
    ''' Holds no fields, so any instance behaves the same; addItemForService creates a fresh one
    ''' just to call GetSpecialSettings.
    ''' </summary>
    Public Class ServiceMasterDataController

#Region "汎用マスタデータ取得関連メソッド"
        ''' <summary>
        ''' サービス種類マスタデータから、サービス種類コード(59)を除く
        ''' 全てのサービス種類を取得
        ''' </summary>
        ''' <returns>サービス種類マスタデータ</returns>
        Public Function GetServiceKinds(ByVal serviceType As ServiceType) As IList
            ' Elements are cast to ServiceKind by the For Each below, so an element of another
            ' type in the master's list would throw InvalidCastException.
            Dim list = ServiceKindMaster.GetInstance().GetServiceKinds(serviceType)
            Dim retList As New ArrayList
            For Each serviceKind As ServiceKind In list
                Dim strServiceCode As String = serviceKind.GetServiceKindCode()
                ' Plain string equality on the code: for kinds coded 11, 59 and 21 the result
                ' holds 11 and 21, in the master's order. A code written differently, such as with
                ' padding, would not match and would be kept.
                If strServiceCode = "59" Then
                    Continue For
                End If
                retList.Add(serviceKind)
            Next
            ' The ArrayList is built here, so adding or removing entries does not alter the list
            ' the master returned, though the ServiceKind elements are the same objects.
            Return retList
        End Function

        ''' <summary>
        ''' 単位マスタデータを取得
        ''' </summary>
        ''' <returns>単位マスタデータ</returns>
        Public Function GetCalcUnits() As IList
            ' Like the other code-name getters in this region, passes through to the
            ' CodeNameMaster singleton without filtering or reordering.
            Return CodeNameMaster.GetInstance().GetCalcUnits()
        End Function

        ''' <summary>
        ''' 算定期間マスタデータを取得
        ''' </summary>
        ''' <returns>算定期間マスタデータ</returns>
        Public Function GetCalcPriods() As IList
            Return CodeNameMaster.GetInstance().GetCalcPriods()
        End Function

        ''' <summary>
        ''' 備考条項マスタデータを取得
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>備考条項マスタデータ</returns>
        Public Function GetRemarksConditions(ByVal serviceKindCode As String) As IList
            Return CodeNameMaster.GetInstance().GetRemarksConditions(serviceKindCode)
        End Function

        ''' <summary>
        ''' 施設類型マスタデータを取得
        ''' </summary>
        ''' <returns>施設類型マスタデータ</returns>
        Public Function GetShisetuRukeis() As IList
            Return CodeNameMaster.GetInstance().GetShisetuRukeis()
        End Function

        ''' <summary>
        ''' 特別設定マスタデータを取得
        ''' </summary>
        ''' <returns>特別設定マスタデータ</returns>
        Public Function GetSpecialSettings(ByVal serviceKindCode As String) As IList
            ' serviceKindCode goes to the master unchanged; addItemForService calls this with
            ' "A1".
            Return CodeNameMaster.GetInstance().GetSpecialSettings(serviceKindCode)
        End Function

        ''' <summary>
        ''' 期間設定マスタデータを取得
        ''' </summary>
        ''' <returns>期間設定マスタデータ</returns>
        Public Function GetKikanSettings() As IList
            Return CodeNameMaster.GetInstance().GetKikanSettings()
        End Function
#End Region

#Region "サービス種類マスタデータ取得"
        ''' <summary>
        ''' １つのサービス種類マスタデータを取得
        ''' </summary>
        ''' <param name="serviceType">サービス識別区分</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startMonth">利用開始年月</param>
        ''' <returns>サービス種類マスタデータ</returns>
        Public Function GetServiceKind(ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal startMonth As String) As ServiceKind
            Return ServiceKindMaster.GetInstance().GetServiceKind(serviceType, serviceKindCode, startMonth)
        End Function
#End Region

#Region "サービス代行種類マスタデータを取得"
        ''' <summary>
        ''' サービス代行種類マスタデータを取得
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>選択された種類コードのサービス種類マスタと同一のサービス種類コードを持つ代行種類マスタデータ</returns>
        Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As IList
            Return ServiceKindMaster.GetInstance().GetExternalServiceKinds(serviceKindCode)
        End Function
#End Region

#Region "自事業所マスタデータを取得"
        ''' <summary>
        ''' ログインユーザの自事業所マスタデータを取得して返します
        ''' </summary>
        ''' <returns>ログインユーザの自事業所マスタデータ</returns>
        Public Function GetLoginOffice() As Office
            Return OfficeLedger.GetInstance().GetLoginOffice()
        End Function
#End Region

#Region "回数制限条件マスタデータを取得"
        ''' <summary>
        ''' 回数制限条件マスタデータを取得する
        ''' </summary>
        ''' <returns>回数制限条件マスタデータ</returns>
        Public Function GetKaisuuLmtTrms() As IList
            Return CodeNameMaster.GetInstance().GetKaisuuLmtTrms()
        End Function
#End Region

        ''' <summary>
        ''' Appends one combo entry per matching configuration flag. Each entry's display text is
        ''' the CodeName's name, and SubItems stores its code under the same index, so a selected
        ''' index maps back to a code. Items are not cleared first, so existing entries stay and a
        ''' second call duplicates them. Every lookup goes through searchForKubun, so a flag that
        ''' matches while the settings lack the expected code throws instead of being skipped.
        ''' </summary>
        Public Sub addItemForService(ByVal service As CareService, ByRef control As CustomComboBox)
            Dim confSearch As ServiceSearchConfiguration = service.GetSearchConfiguration()
            Dim confControl As ServiceControlConfiguration = service.GetControlConfiguration()
            Dim controller As ServiceMasterDataController = New ServiceMasterDataController()
            ' Fetched once for kind code A1 and reused by every lookup below, whatever the
            ' service's own kind is.
            Dim specialSettings As IList = controller.GetSpecialSettings("A1")

            ' Pattern repeated for every flag: the getter's value is compared with a fixed string,
            ' and on a match the name is added to Items and the index returned by Items.Add keys
            ' the code in SubItems. The order of these checks is the order the entries appear in
            ' the combo.
            If confSearch.GetSpecialAreaAdder().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "01")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetOfficedivision().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "10")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetAreaivision().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "11")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If

            ' As long as GetSyoguksn returns the same value on each call, at most one of its value
            ' checks here and below adds an entry; for example "5" adds code 17 only.
            If confSearch.GetSyoguksn().Equals("3") Then
                Dim info As CodeName = searchForKubun(specialSettings, "15")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("4") Then
                Dim info As CodeName = searchForKubun(specialSettings, "16")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("5") Then
                Dim info As CodeName = searchForKubun(specialSettings, "17")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            ' "6" maps to 18, the same code that "7" maps to in the older branch further down, so
            ' two flag values can give identical entries.
            If confSearch.GetSyoguksn().Equals("6") Then
                Dim info As CodeName = searchForKubun(specialSettings, "18")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSybsgsn().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "20")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSmbldgsn().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "25")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If

            ' TokuteiSyoguksn "2" and "3" map to codes 30 and 31.
            If confSearch.GetTokuteiSyoguksn().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "30")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetTokuteiSyoguksn().Equals("3") Then
                Dim info As CodeName = searchForKubun(specialSettings, "31")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetKaigoKansenTokurei().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "41")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSeikatuRiha().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "44")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            ' Codes are not added in numeric order (41, then 44, then 42), so the combo order
            ' follows these checks rather than the codes.
            If confSearch.GetKansenTiaou().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "42")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetBaseupSienKsn().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "46")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetKaigoKsyouService().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "47")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetKaigoSatelliteTaisei().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "48")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            ' Chooses between two mappings by comparing the first six characters of the start date
            ' with a fixed six-character string. For digit strings of equal length this ordering
            ' matches numeric order, so a start date sorting at or after it takes the first
            ' branch. A start date shorter than six characters makes Substring throw
            ' ArgumentOutOfRangeException, and Nothing throws NullReferenceException.
            If service.GetStartDate().Substring(0, 6).CompareTo("202606") >= 0 Then
                ' In this branch "2", "7" and "8" map to 65, 66 and 68, and "S" and "T" map to 67
                ' and 69; those two letters add nothing in the other branch.
                If confSearch.GetSyoguksn().Equals("2") Then
                    Dim info As CodeName = searchForKubun(specialSettings, "65")
                    Dim i As Integer = control.Items.Add(info.GetName())
                    control.SubItems.Add(i, info.GetCode())
                End If
                If confSearch.GetSyoguksn().Equals("7") Then
                    Dim info As CodeName = searchForKubun(specialSettings, "66")
                    Dim i As Integer = control.Items.Add(info.GetName())
                    control.SubItems.Add(i, info.GetCode())
                End If
                If confSearch.GetSyoguksn().Equals("S") Then
                    Dim info As CodeName = searchForKubun(specialSettings, "67")
                    Dim i As Integer = control.Items.Add(info.GetName())
                    control.SubItems.Add(i, info.GetCode())
                End If
                If confSearch.GetSyoguksn().Equals("8") Then
                    Dim info As CodeName = searchForKubun(specialSettings, "68")
                    Dim i As Integer = control.Items.Add(info.GetName())
                    control.SubItems.Add(i, info.GetCode())
                End If
                If confSearch.GetSyoguksn().Equals("T") Then
                    Dim info As CodeName = searchForKubun(specialSettings, "69")
                    Dim i As Integer = control.Items.Add(info.GetName())
                    control.SubItems.Add(i, info.GetCode())
                End If
            Else
                ' For earlier start dates "2", "7" and "8" map to 14, 18 and 17 instead, reusing
                ' codes that "9", "6" and "5" also produce.
                If confSearch.GetSyoguksn().Equals("2") Then
                    Dim info As CodeName = searchForKubun(specialSettings, "14")
                    Dim i As Integer = control.Items.Add(info.GetName())
                    control.SubItems.Add(i, info.GetCode())
                End If
                If confSearch.GetSyoguksn().Equals("7") Then
                    Dim info As CodeName = searchForKubun(specialSettings, "18")
                    Dim i As Integer = control.Items.Add(info.GetName())
                    control.SubItems.Add(i, info.GetCode())
                End If
                If confSearch.GetSyoguksn().Equals("8") Then
                    Dim info As CodeName = searchForKubun(specialSettings, "17")
                    Dim i As Integer = control.Items.Add(info.GetName())
                    control.SubItems.Add(i, info.GetCode())
                End If

            End If
            ' From here on the Syoguksn checks apply whatever the start date; the letters A to R,
            ' skipping I, O and Q, map in order to codes 49 through 63.
            If confSearch.GetSyoguksn().Equals("9") Then
                Dim info As CodeName = searchForKubun(specialSettings, "14")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("A") Then
                Dim info As CodeName = searchForKubun(specialSettings, "49")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("B") Then
                Dim info As CodeName = searchForKubun(specialSettings, "50")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("C") Then
                Dim info As CodeName = searchForKubun(specialSettings, "51")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("D") Then
                Dim info As CodeName = searchForKubun(specialSettings, "52")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("E") Then
                Dim info As CodeName = searchForKubun(specialSettings, "53")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("F") Then
                Dim info As CodeName = searchForKubun(specialSettings, "54")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("G") Then
                Dim info As CodeName = searchForKubun(specialSettings, "55")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("H") Then
                Dim info As CodeName = searchForKubun(specialSettings, "56")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("J") Then
                Dim info As CodeName = searchForKubun(specialSettings, "57")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("K") Then
                Dim info As CodeName = searchForKubun(specialSettings, "58")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("L") Then
                Dim info As CodeName = searchForKubun(specialSettings, "59")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("M") Then
                Dim info As CodeName = searchForKubun(specialSettings, "60")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If

            If confSearch.GetSyoguksn().Equals("N") Then
                Dim info As CodeName = searchForKubun(specialSettings, "61")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If

            If confSearch.GetSyoguksn().Equals("P") Then
                Dim info As CodeName = searchForKubun(specialSettings, "62")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            If confSearch.GetSyoguksn().Equals("R") Then
                Dim info As CodeName = searchForKubun(specialSettings, "63")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            ' KaigoGyomuKeikakuMisakutei "2" adds code 64, which is the last entry whenever it
            ' applies.
            If confSearch.GetKaigoGyomuKeikakuMisakutei().Equals("2") Then
                Dim info As CodeName = searchForKubun(specialSettings, "64")
                Dim i As Integer = control.Items.Add(info.GetName())
                control.SubItems.Add(i, info.GetCode())
            End If
            ' Disabled after filling on every path, including when no entry was added.
            control.Enabled = False


        End Sub

        ''' <summary>
        ''' Returns the first CodeName, in list order, whose code equals the given code. Each
        ''' element is cast to CodeName, so an element of another type throws InvalidCastException.
        ''' If nothing matches, indexing the empty list with (0) throws ArgumentOutOfRangeException
        ''' rather than returning Nothing. The comparison is exact String.Equals, so "1" does not
        ''' match "01".
        ''' </summary>
        Public Function searchForKubun(ByVal specialSettings As IList, code As String) As CodeName
            Return (From obj As CodeName In specialSettings Where obj.GetCode.Equals(code)).ToList()(0)
        End Function
    End Class

End Namespace
