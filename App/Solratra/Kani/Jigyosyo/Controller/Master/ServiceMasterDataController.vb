' Supplies screen data for service master reference and input: the service kinds of a category
' with kind 59 left out, code-name lists from CodeNameMaster, service kind details and the login
' office. addItemForService uses flags in a service's search configuration to add sample-only
' special-setting entries to a combo box, finding each entry by code through searchForKubun. Each
' method reads from a singleton or from its arguments, and the class keeps no state between calls.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Business.Ledger.MOffice

Namespace Solratra.Kani.Jigyosyo.Controller.Master

    ''' <summary>
    ''' サービスマスタ参照の画面展開用データを提供する
    ''' </summary>
    ''' <remarks>
    ''' 入力画面から登録用のサービス種類一覧を閲覧する場合にもつかう
    ''' </remarks>
    Public Class ServiceMasterDataController


        ''' <summary>
        ''' サービス種類の一覧を返す
        ''' </summary>
        ''' <param name="serviceType">サービス区分</param>
        ''' <returns>サービス種類の一覧</returns>
        Public Function GetServiceKinds(ByVal serviceType As ServiceType) As IList

            ' The loop copies the kinds into a new ArrayList, so the returned list is filtered
            ' without changing the list the master returned.
            Dim kindList As IList = Business.Master.ServiceKindMaster.GetInstance().GetServiceKinds(serviceType)
            Dim rst As ArrayList = New ArrayList()

            For Each service As ServiceKind In kindList
                ' Kind code 59 is dropped, and every other kind is kept in its original order.
                Select Case service.GetServiceKindCode()
                    Case "59"
                        '59は総合事業対応のための逃げなので、はずす
                    Case Else
                        rst.Add(service)
                End Select
            Next ' service
            Return rst

        End Function

        ''' <summary>
        ''' 単位の一覧を取得する
        ''' </summary>
        ''' <returns>単位の一覧</returns>
        Public Function GetCalcUnits() As IList
            ' Each code-name list in this class is read from the CodeNameMaster singleton and
            ' returned unchanged for use as combo box items.
            Return Business.ControlMaster.CodeNameMaster.GetInstance.GetCalcUnits()
        End Function

        ''' <summary>
        ''' 特定の種類に対応する算定期間の一覧を取得する
        ''' </summary>
        ''' <returns>ComboBox.Itemに設定できるArrayのコレクション</returns> 
        Public Function GetCalcPriods() As IList
            Return Business.ControlMaster.CodeNameMaster.GetInstance().GetCalcPriods()
        End Function

        ''' <summary>
        ''' 特定の種類に対応する備考条件を取得する
        ''' </summary>
        ''' <returns>ComboBox.Itemに設定できるArrayのコレクション</returns> 
        Public Function GetRemarksConditions(ByVal serviceKindCode As String) As IList
            Return Business.ControlMaster.CodeNameMaster.GetInstance().GetRemarksConditions(serviceKindCode)
        End Function

        ''' <summary>
        ''' 施設居区分取得する
        ''' </summary>
        ''' <returns>ComboBox.Itemに設定できるArrayのコレクション</returns> 
        Public Function GetShisetuRukeis() As IList
            Return Business.ControlMaster.CodeNameMaster.GetInstance().GetShisetuRukeis()
        End Function

        Public Function GetSpecialSettings(ByVal serviceKindCode As String) As IList
            ' Special settings are filtered by the kind code passed in, and addItemForService
            ' below always asks for A1.
            Return Business.ControlMaster.CodeNameMaster.GetInstance().GetSpecialSettings(serviceKindCode)
        End Function


        ''' <summary>
        ''' サービス種類のデータを全項目返す
        ''' </summary>
        ''' <param name="serviceType">サービス区分</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startMonth">サービス開始日</param>
        ''' <returns>サービス種類</returns>
        Public Function GetServiceKind(ByVal serviceType As ServiceType, _
                                       ByVal serviceKindCode As String, ByVal startMonth As String) As ServiceKind
            Return Business.Master.ServiceKindMaster.GetInstance().GetServiceKind(serviceType, serviceKindCode, startMonth)
        End Function

        ''' <summary>
        ''' 種類コードを含む外部サービスサービスの一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">種類コード</param>
        ''' <returns>外部サービス</returns>
        Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As IList
            Return Business.Master.ServiceKindMaster.GetInstance().GetExternalServiceKinds(serviceKindCode)
        End Function

        ''' <summary>
        ''' ログイン中の事業所情報を返す
        ''' </summary>
        ''' <returns>事業所情報</returns>
        ''' <remarks>DBアクセスのため、起動回数は減らす</remarks>
        Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
            Return OfficeLedger.GetInstance().GetLoginOffice()
        End Function

        ''' <summary>
        ''' 回数制限コードの一覧を取得する
        ''' </summary>
        ''' <returns></returns>
        Public Function GetKaisuuLmtTrms() As IList 
            Return Business.ControlMaster.CodeNameMaster.GetInstance.GetKaisuuLmtTrms()
        End Function

        ''' <summary>
        ''' Entries are appended to the combo box according to the service's search configuration
        ''' flags, and each matching flag adds one code-name entry. The display name comes first and
        ''' the code is added as a subitem after it, which is where ServiceMasterController reads
        ''' the code. Nothing is removed or checked for duplicates, so calling this twice adds the
        ''' entries twice.
        ''' </summary>
        Public Sub addItemForService(ByVal service As CareService, ByRef control As GrapeCity.Win.Editors.GcComboBox)

            Dim search As ServiceSearchConfiguration = service.GetSearchConfiguration()
            Dim conf As ServiceControlConfiguration = service.GetControlConfiguration()

            Dim dataController As ServiceMasterDataController = New ServiceMasterDataController()
            ' Settings are always loaded for kind A1, whatever the service's own kind, and each
            ' entry is then found by code through searchForKubun.
            Dim specialSettings As IList = dataController.GetSpecialSettings("A1")


            If search.GetSpecialAreaAdder().Equals("2") Then
                '特養ユニットの場合はサンプルにはじいて表示してはいけない
                Dim unit As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "01")
                Dim idx As Integer = control.Items.Add(unit.GetName())
                control.Items(idx).SubItems.Add(unit.GetCode())
            End If

            If search.GetOfficedivision().Equals("2") Then
                '交通費加算の場合はサンプルにはじいて表示してはいけない
                Dim syou As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "10")
                Dim idx As Integer = control.Items.Add(syou.GetName())
                control.Items(idx).SubItems.Add(syou.GetCode())
            End If

            If search.GetAreaivision().Equals("2") Then
                '口腔口腔清掃の場合はサンプルにはじいて表示してはいけない
                Dim koukuu As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "11")
                Dim idx As Integer = control.Items.Add(koukuu.GetName())
                control.Items(idx).SubItems.Add(koukuu.GetCode())
            End If

            ' The same flag selects at most one of codes 14 to 17: 2 gives 14, 3 gives 15, 4 gives
            ' 16 and 5 gives 17, and any other value adds none of them.
            If search.GetSyoguksn().Equals("2") Then
                'サンプルにはじいて表示してはいけない
                Dim syokuji As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "14")
                Dim idx As Integer = control.Items.Add(syokuji.GetName())
                control.Items(idx).SubItems.Add(syokuji.GetCode())
            End If

            If search.GetSyoguksn().Equals("3") Then
                'サンプルにはじいて表示してはいけない
                Dim syokuji As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "15")
                Dim idx As Integer = control.Items.Add(syokuji.GetName())
                control.Items(idx).SubItems.Add(syokuji.GetCode())
            End If

            If search.GetSyoguksn().Equals("4") Then
                'サンプルにはじいて表示してはいけない
                Dim syokuji As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "16")
                Dim idx As Integer = control.Items.Add(syokuji.GetName())
                control.Items(idx).SubItems.Add(syokuji.GetCode())
            End If

            If search.GetSyoguksn().Equals("5") Then
                'サンプルにはじいて表示してはいけない
                Dim syokuji As Business.ControlMaster.TO.CodeName = searchForKubun(specialSettings, "17")
                Dim idx As Integer = control.Items.Add(syokuji.GetName())
                control.Items(idx).SubItems.Add(syokuji.GetCode())
            End If
        End Sub

        ''' <summary>
        ''' Returns the first entry whose code equals the given code, and the list must contain that
        ''' code, because indexing an empty result with 0 throws.
        ''' </summary>
        Public Function searchForKubun(ByVal specialSettings As IList, ByVal code As String) As Business.ControlMaster.TO.CodeName

            Dim result As Business.ControlMaster.TO.CodeName
            ' Matching uses string equality on GetCode, so codes must match exactly, including
            ' leading zeros such as the one in 01.
            result = ( _
                From obj In specialSettings _
                Where obj.GetCode().Equals(code) _
                ).ToList()(0)
            Return result

        End Function
    End Class

End Namespace
