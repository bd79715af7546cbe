' Passes service-master requests from the screens to the ServiceMaster singleton, and for a few
' calls to the InsuranceLedger and EnterpriseServiceMaster singletons, adding no logic of its own
' in most members. The main local logic concerns sample services. The full sample list is fetched
' once per controller instance and kept in allSampleService, then filtered in memory by kind code,
' item code and period. sampleServiceCheck turns those filter results into a message code plus a
' formatted month for display. The combo-box helpers treat a fixed set of two-character sub-item
' codes as sample entries, either to test the current selection or to strip those entries out.
' ClearDefaultService resets period controls and a check box according to the service kind code.
Imports Business.Master
Imports Business.Master.TO
Imports Util

Namespace Controller.Master
''' <summary>
''' The only instance state is the sample-service cache. Every other call reaches the shared
''' ServiceMaster singleton, so a second instance, such as the one GetSampleService creates, sees
''' the same master data but has its own cache.
''' </summary>
Public Class ServiceMasterController


    ''' <summary>
    ''' Cache behind getAllSampleServiceList, where Nothing means not loaded yet. No method here
    ''' clears or refreshes it, so samples registered after the first load stay invisible to this
    ''' instance.
    ''' </summary>
    Private allSampleService As IList
    ''' <summary>
    ''' 企業ごとの費用区分設定を取得します.
    ''' </summary>
    ''' <param name="serviceType">サービス種類</param>
    ''' <param name="enterpriseCondition">検索条件</param>
    ''' <returns>サービス一覧</returns>
    ''' <remarks></remarks>
    Public Function GetCareServices(ByVal serviceType As EnterpriseServiceType, ByVal enterpriseCondition As EnterpriseService) As IList
        Return Business.Master.ServiceMaster.GetInstance.GetEnterpriseServiceMaster(enterpriseCondition)
    End Function

    ''' <summary>
    ''' サービスマスタリストを取得します.
    ''' </summary>
    ''' <param name="serviceType">サービス種類</param>
    ''' <returns>サービス一覧</returns>
    ''' <remarks></remarks>
    Public Function GetCareServices(ByVal serviceType As ServiceType) As IList
        ' The overload is chosen by argument type. This ServiceType overload reads the
        ' care-service master, while the two-argument overload above reads the enterprise master
        ' with enterpriseCondition.
        Return Business.Master.ServiceMaster.GetInstance.GetCareServiceMaster(serviceType)
    End Function

    ''' <summary>
    ''' サービスを取得します.
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="startDate">開始日付</param>
    ''' <returns>サービス</returns>
    ''' <remarks></remarks>
    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As CareService
        Return Business.Master.ServiceMaster.GetInstance.GetCareService(serviceKindCode, serviceItemCode, startDate)
    End Function

    ''' <summary>
    ''' サービスを取得します.
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <returns>サービス</returns>
    ''' <remarks></remarks>
    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal input As Boolean) As CareService
        ' Unlike the three-argument overload above, this one passes yyyymm and input through and
        ' adds a fixed False as the fifth argument.
        Return Business.Master.ServiceMaster.GetInstance.GetCareService(serviceKindCode, serviceItemCode, yyyymm, input, False)
    End Function

    ''' <summary>
    ''' サービスを登録する.
    ''' </summary>
    ''' <param name="careService">対象サービス</param>
    ''' <remarks></remarks>
    Public Sub RegistCareService(ByVal careService As CareService)
        ' Register, modify and remove each hand the whole CareService object to the singleton
        ' unchanged; which of its fields act as the key is decided there.
        Business.Master.ServiceMaster.GetInstance.RegistCareService(careService)
    End Sub

    ''' <summary>
    ''' サービスを変更する.
    ''' </summary>
    ''' <param name="careService">対象サービス</param>
    ''' <remarks></remarks>
    Public Sub ModifyCareService(ByVal careService As CareService)
        Business.Master.ServiceMaster.GetInstance.ModifyCareService(careService)
    End Sub

    ''' <summary>
    ''' サービスを削除する.
    ''' </summary>
    ''' <param name="careService">対象サービス</param>
    ''' <remarks></remarks>
    Public Sub RemoveCareService(ByVal careService As CareService)
        Business.Master.ServiceMaster.GetInstance.RemoveCareService(careService)
    End Sub

    ''' <summary>
    ''' サービスマスターのインポートが完了していることを確認する.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function IsImported(Optional ByVal importFlag As Boolean = False) As Boolean
        ' With importFlag True, only a finished load counts. With the default False, a load begun
        ' for trial (IsLoadedForTry) also counts, which gives the same result as IsImportedOrTry.
        If importFlag Then
            Return Business.Master.ServiceMaster.GetInstance.IsLoaded
        Else
            Return Business.Master.ServiceMaster.GetInstance.IsLoaded OrElse Business.Master.ServiceMaster.GetInstance.IsLoadedForTry
        End If
    End Function

    ''' <summary>
    ''' 最終セーブ日付を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetImportedDateOfCareService() As String
        Return Business.Master.ServiceMaster.GetInstance.GetLoadedDate
    End Function

    ''' <summary>
    ''' サービス項目のマスターリストを取得する.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetImportedCommunityServices(ByVal serviceType As ServiceType, ByVal serviceKindCode As String) As IList
        ' Narrows the master list by kind code and passes False as the third argument, which the
        ' one-argument GetCareServices overload does not supply.
        Return Business.Master.ServiceMaster.GetInstance.GetCareServiceMaster(serviceType, serviceKindCode, False)
    End Function

    ''' <summary>
    ''' 該当項目がサービスマスターに存在するか確認する.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function IsExistsServiceMaster(ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Boolean
        Return Business.Master.ServiceMaster.GetInstance.IsExistsServiceMaster(serviceKindCode, serviceItemCode)
    End Function

    ''' <summary>
    ''' 企業独自のサービスを登録する.
    ''' </summary>
    ''' <param name="enterpriseService">対象サービス</param>
    ''' <remarks></remarks>
    Public Sub RegistEnterpriseService(ByVal enterpriseService As EnterpriseService)
        ' The enterprise-service writes below mirror the care-service ones, forwarding the object
        ' unchanged to the singleton.
        Business.Master.ServiceMaster.GetInstance.RegistEnterpriseService(enterpriseService)
    End Sub

    ''' <summary>
    ''' 企業独自のサービスを変更する.
    ''' </summary>
    ''' <param name="enterpriseService">対象サービス</param>
    ''' <remarks></remarks>
    Public Sub ModifyEnterpriseService(ByVal enterpriseService As EnterpriseService)
        Business.Master.ServiceMaster.GetInstance.ModifyEnterpriseService(enterpriseService)
    End Sub

    ''' <summary>
    ''' 企業独自のサービスを削除する.
    ''' </summary>
    ''' <param name="enterpriseService">対象サービス</param>
    ''' <remarks></remarks>
    Public Sub RemoveEnterpriseService(ByVal enterpriseService As EnterpriseService)
        Business.Master.ServiceMaster.GetInstance.RemoveEnterpriseService(enterpriseService)
    End Sub

    ''' <summary>請求明細算出リスト</summary>
    ''' <param name="ServiceCondition">条件</param>
    ''' <remarks></remarks>
    Public Function SeyikyuuMeyisayisyo(ByVal ServiceCondition As ServiceCondition) As IList
        Return Business.Master.ServiceMaster.GetInstance.SeyikyuuMeyisayisyo(ServiceCondition)
    End Function

    ''' <summary>
    ''' 1件のみのサービスを取得する
    ''' </summary>
    ''' <param name="enterpriseService">検索条件</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOneEnterpriseServiceMaster(ByVal enterpriseService As Business.Master.TO.EnterpriseService) As EnterpriseService
        Return Business.Master.ServiceMaster.GetInstance.GetOneEnterpriseServiceMaster(enterpriseService)
    End Function

    ''' <summary>
    ''' 介護度変更用自費サービス取得
    ''' </summary>
    ''' <param name="enterpriseService">自費サービス検索条件</param>
    ''' <returns>自費サービス</returns>
    ''' <remarks></remarks>
    Public Function GetEnterpriseServiceForChangeType(ByVal enterpriseService As EnterpriseService) As EnterpriseService
        Return Business.Master.ServiceMaster.GetInstance.GetEnterpriseServiceForChangeType(enterpriseService)
    End Function

    ''' <summary>
    ''' 単独保険者、一覧取得 
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetSingleInsurances() As IList
        ' Both insurance lookups go to the InsuranceLedger singleton rather than ServiceMaster.
        ' This one returns that ledger's recent single-insurer list.
        Return Business.Ledger.MInsurance.InsuranceLedger.GetInstance.GetRecentSingleInsurances
    End Function
    ''' <summary>
    ''' 直近、一覧取得 
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetRecentInsurances() As IList
        Return Business.Ledger.MInsurance.InsuranceLedger.GetInstance.GetRecentInsurances
    End Function
    ''' <summary>
    ''' 自費サービスの条件を取得します
    ''' </summary>
    ''' <param name="condition">検索条件</param>
    ''' <returns>返回</returns>
    ''' <remarks></remarks>
    Public Function GetEnterpriseServiceByTypeAndItem(ByVal condition As EnterpriseService) As EnterpriseService
        Return Business.Master.ServiceMaster.GetInstance.GetEnterpriseServiceByTypeAndItem(condition)
    End Function

    ''' <summary>
    ''' 自費サービスの条件を取得します
    ''' </summary>
    ''' <param name="condition">検索条件</param>
    ''' <returns>返回</returns>
    ''' <remarks></remarks>
    Public Function GetEnterpriseServiceByType(ByVal condition As EnterpriseService) As IList
        Return Business.Master.ServiceMaster.GetInstance.GetEnterpriseServiceByType(condition)
    End Function

    Public Function FindSampleService(ByVal condition As CareService) As EnterpriseService
        ' ServiceMaster here resolves through the imported Business.Master namespace to the same
        ' singleton as the fully qualified calls. GetSampleService and the CareService overload of
        ' isUseSampleService rely on this method.
        Return ServiceMaster.GetInstance.FindSampleService(condition)

    End Function

    ''' <summary>
    ''' サービスマスタが読込中か否かを返す
    ''' </summary>
    ''' <returns>読込中ならtrue、完了していればfalse</returns>
    ''' <remarks></remarks>
    Public Function IsImportedForTry() As Boolean

        ' IsImported and IsImportedOrTry combine this flag with IsLoaded, so a load in progress
        ' can count as imported there.
        Return Business.Master.ServiceMaster.GetInstance.IsLoadedForTry

    End Function

    ''' <summary>
    ''' サービスマスタが読込中か否かを返す
    ''' </summary>
    ''' <returns>読込中ならtrue、完了していればfalse</returns>
    ''' <remarks></remarks>
    Public Function IsImportedForTry2(ByRef ttkymd As String) As Boolean

        ' ttkymd is ByRef, so the singleton may write a value back into the caller's variable.
        Return ServiceMaster.GetInstance.IsLoadedForTry2(ttkymd)

    End Function

    ''' <summary>
    ''' 正規のサービスマスタの取込状態を控えに移し、正規を未取込にする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveSeikiMasterIntoHikae()

        ' Paired with MoveHikaeMasterIntoSeiki. Per their summaries, this call parks the regular
        ' master's import state in the backup and marks the regular master not imported, and the
        ' other call restores that state and empties the backup, so a restore is expected after
        ' this call.
        ServiceMaster.GetInstance.MoveSeikiMasterIntoHikae()

    End Sub

    ''' <summary>
    ''' 控えの取込状態を正規に戻し、控えを空にする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveHikaeMasterIntoSeiki()

        ServiceMaster.GetInstance.MoveHikaeMasterIntoSeiki()

    End Sub

    ''' <summary>
    ''' サービスマスタ（正規）が取り込まれていた場合にのみtrue
    ''' </summary>
    ''' <returns>サービスマスタ（正規）が取り込まれていた場合にのみtrue</returns>
    ''' <remarks></remarks>
    Public Function IsSeikiMasterTorigomi() As Boolean

        Return ServiceMaster.GetInstance.IsSeikiMasterTorigomi

    End Function

    ''' <summary>
    ''' サービスマスタが読込中又は読込済みか否かを返す
    ''' </summary>
    ''' <returns>読込中又は読込済みならtrue、そうでなければfalse</returns>
    ''' <remarks></remarks>
    Public Function IsImportedOrTry() As Boolean

        ' Same expression as IsImported called with its default argument.
        Return Business.Master.ServiceMaster.GetInstance.IsLoaded OrElse Business.Master.ServiceMaster.GetInstance.IsLoadedForTry

    End Function
    ''' <summary>
    ''' サービス種類コードに該当する既存の自費サービスを取得する
    ''' </summary>
    ''' <param name="serviceKindCode">サービスコード</param>
    ''' <remarks></remarks>
    Public Function GetExistingEnterpriseServiceForKindCode(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String) As IList

        Return Business.Master.ServiceMaster.GetInstance.GetExistingEnterpriseServiceForKindCode(serviceKindCode, serviceItemCode, insuranceNo)

    End Function

    ''' <summary>
    ''' 初回だけBLL.FindAllSampleServiceを呼び、結果をキャッシュして返す
    ''' </summary>
    ''' <returns>全てSampleServiceのリスト</returns>
    ''' <remarks></remarks>
    Public Function getAllSampleServiceList() As IList

        ' If FindAllSampleService returns Nothing, the field stays Nothing and the query runs
        ' again on the next call. An empty list, by contrast, stays cached.
        If allSampleService Is Nothing Then allSampleService = Business.Master.EnterpriseServiceMaster.GetInstance().FindAllSampleService()

        Return allSampleService
    End Function

    ''' <summary>
    ''' Sampleservice取得する[サービス種類コード]、[サービス項目コード]を利用して
    ''' </summary>
    ''' <returns>該当sampleservice</returns>
    ''' <remarks></remarks>
    Friend Function getSampleServicesByCode(ByVal condition As CareService) As IList
        ' Matches on kind code and item code only, ignoring dates. Each cached element is cast to
        ' CareService inside the lambda, so an element of another type throws InvalidCastException
        ' while the list is enumerated. ToList builds a new list, so removing entries from the
        ' result leaves the cache untouched.
        Return getAllSampleServiceList.Cast(Of Object).Where(Function(sample) CType(sample, CareService).GetServiceKindCode() = condition.GetServiceKindCode() AndAlso CType(sample, CareService).GetServiceItemCode() = condition.GetServiceItemCode()).ToList()
    End Function



    ''' <summary>
    '''  Sampleservice取得する[サービス種類コード]、[サービス項目コード]、[開始日付]を利用して
    ''' </summary>
    ''' <param name="condition"></param>
    ''' <returns>該当sampleservice</returns>
    ''' <remarks></remarks>
    Friend Function getSampleServicesByCodeAndStart(ByVal condition As Business.Master.TO.CareService) As IList

        ' Keeps the samples whose period contains the condition's start date, with both ends
        ' inclusive; the condition's end date is not read. Example: a sample spanning months 4 to
        ' 9 matches a condition starting in 9 but not one starting in 10.
        Return getAllSampleServiceList.Cast(Of Object).Where(Function(sample) CType(sample, CareService).GetServiceKindCode() = condition.GetServiceKindCode() AndAlso CType(sample, CareService).GetServiceItemCode() = condition.GetServiceItemCode() AndAlso CType(sample, CareService).GetStartDate() <= condition.GetStartDate() AndAlso condition.GetStartDate <= CType(sample, CareService).GetEndDate()).ToList()

    End Function

    ''' <summary>
    ''' sampleServiceCheck uses this as its candidate set. When the result is empty, it rechecks
    ''' with getSampleServicesByCode to tell whether samples are absent for the codes altogether or
    ''' only absent from the overlapping period.
    ''' </summary>
    Friend Function getSampleServicesByCodeAndStartWithOr(ByVal condition As CareService) As IList

        ' AndAlso binds tighter than OrElse, so a sample matches when the condition's start or its
        ' end falls within the sample's period, both ends inclusive. A condition that begins
        ' before a sample and ends after it also matches, as it contains the sample's period.
        Return getAllSampleServiceList.Cast(Of Object).Where(Function(sample) CType(sample, CareService).GetServiceKindCode() = condition.GetServiceKindCode() AndAlso CType(sample, CareService).GetServiceItemCode() = condition.GetServiceItemCode() AndAlso (CType(sample, CareService).GetStartDate() <= condition.GetStartDate() AndAlso condition.GetStartDate <= CType(sample, CareService).GetEndDate() OrElse CType(sample, CareService).GetStartDate() <= condition.GetEndDate() AndAlso condition.GetEndDate <= CType(sample, CareService).GetEndDate() OrElse condition.GetStartDate() <= CType(sample, CareService).GetStartDate() AndAlso CType(sample, CareService).GetEndDate() <= condition.GetEndDate())).ToList()

    End Function

    Friend Function getSampleServicesByCodeAndStartWithAnd(ByVal condition As Business.Master.TO.CareService) As IList

        Return getAllSampleServiceList.Cast(Of Object).Where(Function(sample) CType(sample, CareService).GetServiceKindCode() = condition.GetServiceKindCode() AndAlso CType(sample, CareService).GetServiceItemCode() = condition.GetServiceItemCode() AndAlso CType(sample, CareService).GetStartDate() <= condition.GetStartDate() AndAlso CType(sample, CareService).GetEndDate() <= condition.GetStartDate()).ToList()

    End Function

    ''' <summary>
    ''' Returns a message code as a string, and writes a month formatted by DateUtil.ToJapaneseMonth
    ''' into the ByRef time. A String.Empty result means nothing to report, and time then keeps
    ''' whatever the caller passed in.
    ''' </summary>
    Friend Function sampleServiceCheck(ByVal condition As CareService, Optional ByRef time As String = "") As String
        Dim sample = getSampleServicesByCodeAndStartWithOr(condition)
        If sample.Count() > 1 Then
            ' More than one overlapping sample: time reports the earliest end date among them.
            ' Example: overlaps ending in months 3 and 9 give month 3.
            time = DateUtil.ToJapaneseMonth(sample.Cast(Of CareService).Min(Function(service) service.GetEndDate()).ToString)
            Return "WKN179"
        ElseIf sample.Count() = 0 Then
            ' No overlapping sample: a code is returned only if samples exist for the same codes
            ' in some other period; with none at all, nothing is reported.
            If getSampleServicesByCode(condition).Count() > 0 Then
                Return "WKN177"
            Else
                Return String.Empty
            End If
        ElseIf sample.Count() = 1 Then
            Dim service = CType(sample(0), CareService)
            ' Exactly one overlap. The start side is tested first, so a condition running past
            ' both ends of the sample reports only the start. Example: a sample spanning months 4
            ' to 9 with a condition spanning 2 to 12 gives the start-side code and month 4.
            If condition.GetStartDate() < service.GetStartDate() Then
                time = DateUtil.ToJapaneseMonth(service.GetStartDate())
                Return "WKN178"
            ElseIf condition.GetEndDate > service.GetEndDate Then
                time = DateUtil.ToJapaneseMonth(service.GetEndDate())
                Return "WKN110"
            Else
                Return String.Empty
            End If
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Sampleserviceの使用を判断する
    ''' </summary>
    ''' <param name="combox"></param>
    ''' <returns></returns>
    ''' <remarks>SampleServicefalseの場合</remarks>
    Public Function isUseSampleService(ByVal combox As CustomControl.CustomComboBox) As Boolean

        '追加時は以下(1)のみチェック
        '(1)選択している他のComboBoxにサンプル値がある場合
        '(2)選択しているComboBoxの値にサンプル値がある場合　(コード重複チェック）

        If combox.SelectedItem Is Nothing Then
            ' Returns False before SubItems is indexed with SelectedIndex, so an empty selection
            ' never reaches the code comparison below.
            Return False
        End If

        Dim retValue = False
        ' Tests the selected entry's sub-item against a fixed set of two-character codes. Equals
        ' on strings is an exact, case-sensitive match, so padding or case must agree. The same
        ' set is repeated in both Select Case blocks of clearSample, so all three lists must
        ' change together.
        If combox.SubItems(combox.SelectedIndex).Equals("01") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("10") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("11") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("17") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("14") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("15") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("16") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("18") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("20") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("25") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("30") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("31") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("41") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("42") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("43") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("44") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("45") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("46") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("47") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("48") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("49") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("50") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("51") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("52") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("53") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("54") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("55") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("56") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("57") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("58") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("59") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("60") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("61") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("62") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("63") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("64") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("65") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("66") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("67") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("68") OrElse
            combox.SubItems(combox.SelectedIndex).Equals("69") Then


            retValue = True
        End If

        Return retValue

    End Function


    ''' <summary>
    ''' Sampleserviceの使用を判断する
    ''' </summary>
    ''' <param name="condition"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isUseSampleService(ByVal condition As Business.Master.TO.CareService) As Boolean

        Dim result = True

        ' Returns False only when the sample returned by GetSampleService has String.Empty as its
        ' kind code; any other kind code counts as a sample in use.
        If GetSampleService(condition).GetServiceKindCode.Equals(String.Empty) Then
            result = False
        End If

        Return result
    End Function


    Private Function GetSampleService(ByVal paraCondition As Business.Master.TO.CareService) As Business.Master.TO.CareService

        ' Copies only kind code, item code and start date into a fresh CareService. Other fields
        ' of the caller's object never reach FindSampleService, and the caller's object is left
        ' unmodified.
        Dim condition As New Business.Master.TO.CareService
        condition.SetServiceKindCode(paraCondition.GetServiceKindCode)
        condition.SetServiceItemCode(paraCondition.GetServiceItemCode)
        condition.SetStartDate(paraCondition.GetStartDate)

        ' A new controller is built just to call FindSampleService, which does not use the sample
        ' cache, so nothing from Me is needed.
        Dim controller As ServiceMasterController = New ServiceMasterController
        Return controller.FindSampleService(condition)

    End Function

    ''' <summary>
    '''  取込エラー数(if0当たり前な)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUpdateResult() As Integer

        ' The import error count lives on the singleton, so every controller instance reads and
        ' writes the same value; the summary treats zero as the normal result.
        Return Business.Master.ServiceMaster.GetInstance.GetUpdateResult()

    End Function

    ''' <summary>
    '''  取込エラー数(if0当たり前な)
    ''' </summary>
    ''' <param name="updateResult"></param>
    ''' <remarks></remarks>
    Public Sub SetUpdateResult(ByVal updateResult As Integer)

        Business.Master.ServiceMaster.GetInstance.SetUpdateResult(updateResult)

    End Sub

    ''' <summary>
    '''   doApplyと呼び出す時sampleserviceを削除する
    ''' </summary>
    ''' <param name="combox"></param>
    ''' <remarks></remarks>
    Public Sub clearSample(ByVal combox As CustomControl.CustomComboBox)

        ' sampleserviceをプールするリスト
        Dim newList As System.Collections.ArrayList = New ArrayList()

        ' sampleserviceを含むindex探し

        For i As Integer = 0 To combox.Items.Count - 1
            ' Any exception while reading a sub-item ends the scan. Indexes found before it are
            ' still removed, and later entries are not examined.
            Try
                Select Case CType(combox.SubItems(i), String)
                    Case "01",
                        "10",
                        "11",
                        "17",
                        "14",
                        "15",
                        "16",
                        "18",
                        "20",
                        "25",
                        "30",
                        "31",
                        "41",
                        "42",
                        "43",
                        "44",
                        "45",
                        "46",
                        "47",
                        "48",
                        "49",
                        "50",
                        "51",
                        "52",
                        "53",
                        "54",
                        "55",
                        "56",
                        "57",
                        "58",
                        "59",
                        "60",
                        "61",
                        "62",
                        "63",
                        "64",
                        "65",
                        "66",
                        "67",
                        "68",
                        "69"
                        ' Records the index, not the item, in ascending order, for the single
                        ' Remove call below.
                        newList.Add(i)
                End Select
            Catch ex As Exception
                Exit For
            End Try

        Next

        ' listにsampleserviceが含まれてる値で、combox連動の他の値を探してそして消す

        If newList.Count > 0 AndAlso combox.SelectedIndex >= 0 Then

            ' If the selected entry itself carries a sample code, the selection is cleared first,
            ' so it is not left on an entry that is about to be removed. A selection on a
            ' non-sample entry is kept.
            Select Case CType(combox.SubItems(combox.SelectedIndex), String)
                Case "01",
                "10",
                "11",
                "17",
                "14",
                "15",
                "16",
                "18",
                "20",
                "25",
                "30",
                "31",
                "41",
                "42",
                "43",
                "44",
                "45",
                "46",
                "47",
                "48",
                "49",
                "50",
                "51",
                "52",
                "53",
                "54",
                "55",
                "56",
                "57",
                "58",
                "59",
                "60",
                "61",
                "62",
                "63",
                "64",
                "65",
                "66",
                "67",
                "68",
                "69"
                    combox.SelectedIndex = -1
            End Select

        End If

        ' The whole index list goes to CustomComboBox.Remove in one call, including when it is
        ' empty.
        combox.Remove(newList)

        ' 如果原有是只有一件sampleservice之外、更多、現時ボックスが利使用できますように

        If combox.Items.Count > 0 Then

            ' Enabled is only ever turned on here. A combo left with no entries keeps whatever
            ' Enabled state it had before.
            combox.Enabled = True

        End If
    End Sub


    ''' <summary>
    ''' 削除時、デフォルト値を再設定する
    ''' </summary>
    ''' <param name="serviceKindCode"></param>
    ''' <param name="kikanStart"></param>
    ''' <param name="kikanEnd"></param>
    ''' <param name="checkAbbreviate"></param>
    ''' <remarks></remarks>
    Public Sub ClearDefaultService(ByVal serviceKindCode As String, ByVal kikanStart As CustomControl.CustomDateTime, _
        ByVal kikanEnd As CustomControl.CustomDateTime, ByVal checkAbbreviate As CheckBox)

        '期間は変更されていない場合、自動的に「指定なし」としてセット
        If kikanStart.DominicalDate Is String.Empty Then

            ' When the start field holds String.Empty, only the end month is reset and the method
            ' returns, leaving the start empty. The fixed end months for 61, 65, A1/A5 and 53
            ' repeat those in the second Select Case and must be kept equal to them.
            Select Case serviceKindCode
                Case "61" '通所介護（短）
                    kikanEnd.DominicalDate = "201803"
                Case "65" '通所介護
                    kikanEnd.DominicalDate = "201803"
                Case "A1", "A5" '通所型サービス
                    kikanEnd.DominicalDate = "202103"
                Case "53" '訪問看護（予防）
                    kikanEnd.DominicalDate = "202403"
                Case Else
                    ' Kind codes without a fixed end get DateUtil.GetMaxDominicalMonth, the
                    ' open-ended maximum month.
                    kikanEnd.DominicalDate = DateUtil.GetMaxDominicalMonth
            End Select

            ' The check box is unchecked on this early-return path as well as at the end, so both
            ' exits leave it cleared.
            checkAbbreviate.Checked = False

            Return
        End If

        ' When a start is set, most listed kind codes reset only one side of the period; only Case
        ' Else resets both. Example: "2A" gets a fixed start month and keeps its current end,
        ' while "61" keeps its start and gets a fixed end.
        Select Case serviceKindCode
            Case "2A", _
                "2B", _
                "55"
                ' 訪問看護（医療）
                kikanStart.DominicalDate = "201804"
            Case "61" ' 通所介護（短）
                ' 通所介護に変わる
                kikanEnd.DominicalDate = "201803"
            Case "65" ' 通所介護
                ' 通所型サービスに変わる
                kikanEnd.DominicalDate = "201803"
            Case "78" ' 訪問リハビリテーション（医療）
                ' 訪問看護に変わる
                kikanStart.DominicalDate = "201604"
            Case "A1", _
                "A5"
                ' 通所介護（短）に変わる
                kikanEnd.DominicalDate = "202103"
            Case "53" ' 訪問看護（予防）に変わる
                kikanEnd.DominicalDate = "202403"
            Case Else
                ' Unlisted kind codes get a fixed default start plus the maximum month as their
                ' end.
                kikanStart.DominicalDate = "201504"
                kikanEnd.DominicalDate = DateUtil.GetMaxDominicalMonth
        End Select
        checkAbbreviate.Checked = False

    End Sub


    ''' <summary>
    ''' The two overloads are picked by argument type, EnterpriseService or CareService. Each
    ''' forwards to the matching singleton overload and returns the same type it was given.
    ''' </summary>
    Public Function GetSampleServiceBySyoguksnKbn(ByVal enterpriseServiceInfo As Business.Master.TO.EnterpriseService) As Business.Master.TO.EnterpriseService

        Return Business.Master.ServiceMaster.GetInstance().FindSampleServiceBySyoguksnKbn(enterpriseServiceInfo)
    End Function
    Public Function GetSampleServiceBySyoguksnKbn(ByVal careService As Business.Master.TO.CareService) As Business.Master.TO.CareService

        Return Business.Master.ServiceMaster.GetInstance().FindSampleServiceBySyoguksnKbn(careService)
    End Function

End Class
End Namespace
