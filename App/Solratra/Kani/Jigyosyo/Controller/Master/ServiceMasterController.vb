' Forwards care service and enterprise service master queries, updates and load-state checks to
' the ServiceMaster singleton, so apart from one cached list this controller holds no data of its
' own. It also keeps a lazily loaded list of all sample services for each instance. It filters
' that list by kind and item codes and by how each sample's start and end dates relate to a
' condition's, and sampleServiceCheck combines those filters into an error code plus the date to
' report. The combo box helpers recognize and remove the same set of sample category codes that
' ServiceMasterDataController.addItemForService adds, reading the code from each item's second
' subitem.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Util

Namespace Solratra.Kani.Jigyosyo.Controller.Master

    ''' <summary>
    ''' 介護サービスマスタコントローラクラス
    ''' </summary>
    Public Class ServiceMasterController

        ''' <summary>全てのサンプルサービス</summary>
        Private allSampleService As IList

        ''' <summary>
        ''' 事業所サービスの一覧を取得する
        ''' </summary>
        ''' <param name="serviceType">サービス種類(現在は居宅介護のみ)</param>
        ''' <param name="enterpriseCondition">サービス検索条件</param>
        ''' <returns>事業所サービス一覧</returns>
        Public Function GetCareServices(ByVal serviceType As EnterpriseServiceType, _
                ByVal enterpriseCondition As EnterpriseService) As IList
            ' Only enterpriseCondition is passed on and serviceType does not affect the result, so
            ' any narrowing must be set on the condition object.
            Return Business.Master.ServiceMaster.GetInstance().GetEnterpriseServiceMaster(enterpriseCondition)
        End Function

        ''' <summary>
        ''' 与えられた条件にマッチするサービスのリストを返す
        ''' </summary>
        ''' <param name="serviceType">サービス区分</param>
        ''' <returns>介護サービスのリスト</returns>
        Public Function GetCareServices(ByVal serviceType As ServiceType) As IList

            ' This overload is chosen by the ServiceType argument and returns the care service
            ' master list rather than enterprise services.
            Return Business.Master.ServiceMaster.GetInstance().GetCareServiceMaster(serviceType)

        End Function

        ''' <summary>
        ''' 介護サービスの取得を行う
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="startDate">サービス開始日</param>
        ''' <returns>検索結果</returns>
        Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As CareService

            ' The lookup by kind code, item code and start date is done entirely by the
            ' ServiceMaster singleton, and its result is returned with no further checks here.
            Return Business.Master.ServiceMaster.GetInstance().GetCareService(serviceKindCode, serviceItemCode, startDate)

        End Function

        ''' <summary>
        ''' 介護サービスの取得を行う
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <param name="input"></param>
        ''' <returns>公費情報</returns>
        ''' <remarks></remarks>
        Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal input As Boolean) As CareService

            ' The fifth argument is always False, so callers of this overload cannot choose that
            ' option, while the input flag is forwarded unchanged.
            Return Business.Master.ServiceMaster.GetInstance().GetCareService(serviceKindCode, serviceItemCode, yyyymm, input, False)

        End Function

        ''' <summary>
        ''' 全国介護マスタの追加
        ''' </summary>
        ''' <param name="careService">追加対象の介護サービス情報</param>
        Public Sub RegistCareService(ByVal careService As CareService)
            ' The register, modify and remove methods each hand the object unchanged to the same
            ' singleton, so any validation or persistence happens there and not in this
            ' controller.
            Business.Master.ServiceMaster.GetInstance().RegistCareService(careService)
        End Sub

        ''' <summary>
        ''' 全国介護マスタの更新
        ''' </summary>
        ''' <param name="careService">更新対象の介護サービス情報</param>
        Public Sub ModifyCareService(ByVal careService As CareService)
            Business.Master.ServiceMaster.GetInstance().ModifyCareService(careService)
        End Sub

        ''' <summary>
        ''' 全国介護マスタの削除
        ''' </summary>
        ''' <param name="careService">削除対象の介護サービス情報</param>
        Public Sub RemoveCareService(ByVal careService As CareService)
            Business.Master.ServiceMaster.GetInstance().RemoveCareService(careService)
        End Sub

        ''' <summary>
        ''' 介護サービスマスタが取り込み済みかどうかを示すフラグをかえす
        ''' </summary>
        Function IsImported(Optional ByVal importFlag As Boolean = False) As Boolean
            ' With importFlag True only the formal load state counts; otherwise a trial load also
            ' counts as imported, which makes the default call give the same result as
            ' IsImportedOrTry.
            If importFlag = True Then
                Return Business.Master.ServiceMaster.GetInstance().IsLoaded()
            Else
                ' This is False only when both checks are False, so IsLoaded False with
                ' IsLoadedForTry True gives True.
                If Business.Master.ServiceMaster.GetInstance().IsLoaded() = False AndAlso Business.Master.ServiceMaster.GetInstance().IsLoadedForTry() = False Then
                    Return False
                Else
                    Return True
                End If
            End If
        End Function
        ''' <summary>
        ''' 全国介護マスタのうち自治体マスタから供給されるサービスの一覧を返す
        ''' </summary>
        ''' <returns>自治体マスタから供給されるサービスの一覧を返す</returns>
        Function GetImportedCommunityServices(ByVal serviceType As ServiceType, ByVal serviceKindCode As String) As IList
            ' The third argument is always False, unlike the single-argument GetCareServices
            ' overload, and results are narrowed to the given kind code.
            Return Business.Master.ServiceMaster.GetInstance().GetCareServiceMaster(serviceType, serviceKindCode, False)
        End Function

        ''' <summary>
        ''' マスタに指定されたキーを持つレコードが既に存在するかを調べる
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <returns>TRUE:存在する、FALSE:存在しない</returns>
        Function IsExistsServiceMaster(ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Boolean
            Return Business.Master.ServiceMaster.GetInstance().IsExistsServiceMaster(serviceKindCode, serviceItemCode)
        End Function

        ''' <summary>
        ''' 事業所サービスの追加
        ''' </summary>
        ''' <param name="enterpriseService">追加対象の事業所サービス情報</param>
        Public Sub RegistEnterpriseService(ByVal enterpriseService As EnterpriseService)
            ' Enterprise service writes go through the same singleton as the care service writes
            ' above, so both share whatever state it keeps.
            Business.Master.ServiceMaster.GetInstance().RegistEnterpriseService(enterpriseService)
        End Sub

        ''' <summary>
        ''' 事業所サービスの更新
        ''' </summary>
        ''' <param name="enterpriseService">更新対象の事業所サービス情報</param>
        Public Sub ModifyEnterpriseService(ByVal enterpriseService As EnterpriseService)
            Business.Master.ServiceMaster.GetInstance().ModifyEnterpriseService(enterpriseService)
        End Sub

        ''' <summary>
        ''' 事業所サービスの削除
        ''' </summary>
        ''' <param name="enterpriseService">削除対象の介護サービス情報</param>
        Public Sub RemoveEnterpriseService(ByVal enterpriseService As EnterpriseService)
            Business.Master.ServiceMaster.GetInstance().RemoveEnterpriseService(enterpriseService)
        End Sub

        ''' <summary>
        ''' 検索条件に完全に一致する事業所サービスを返す
        ''' </summary>
        ''' <param name="enterpriseService">検索条件</param>
        ''' <returns>事業所サービス表示条件にを完全に一致する事業所サービスを返す</returns>
        Public Function GetOneEnterpriseServiceMaster(ByVal enterpriseService As EnterpriseService) As EnterpriseService
            Return Business.Master.ServiceMaster.GetInstance().GetOneEnterpriseServiceMaster(enterpriseService)
        End Function

        ''' <summary>
        ''' 種類・項目の変更が行われようとしている事業所サービスが
        ''' 変更後の種類・項目をもつ事業所サービスを既にもっているかどうか
        ''' チェックを行う。検索条件は種類・項目が変更されようとしている、
        ''' 事業所サービス情報と、変更後の種類・項目コードが設定されている必要がある。
        ''' 終了日は、データベースに引き当てられた事業所サービスの終了日を代入したり、
        ''' 現在の年月をつっこんだりする
        ''' </summary>
        ''' <param name="enterpriseService">チェックを行う事業所サービス情報</param>
        ''' <returns>All Nothing</returns>
        Public Function GetEnterpriseServiceForChangeType(ByVal enterpriseService As EnterpriseService) As EnterpriseService
            Return Business.Master.ServiceMaster.GetInstance().GetEnterpriseServiceForChangeType(enterpriseService)
        End Function

        ''' <summary>
        ''' 事業所保険単独利用もそうというフラグを取得する
        ''' </summary>
        ''' <returns>事業所保険単独利用フラグ</returns>
        Public Function GetSingleInsurances() As IList
            ' Unlike the rest of this class, this reads from InsuranceLedger rather than
            ' ServiceMaster.
            Return Business.Ledger.MInsurance.InsuranceLedger.GetInstance().GetRecentSingleInsurances()
        End Function

        ''' <summary>
        ''' サービス種類コードとサービス項目コードを与え、事業所サービスが定義さえているかを返す
        ''' </summary>
        ''' <param name="condition">サービス種類およびサービス項目が設定された条件オブジェクト</param>
        ''' <returns>事業所サービス定義済みフラグ</returns>
        Public Function GetEnterpriseServiceByTypeAndItem(ByVal condition As EnterpriseService) As EnterpriseService
            Return Business.Master.ServiceMaster.GetInstance().GetEnterpriseServiceByTypeAndItem(condition)
        End Function

        ''' <summary>
        ''' サービス種類コードを与え、サービス項目コードごとの事業所サービスマスタの連続開始日と連続終了日を取得する
        ''' </summary>
        ''' <param name="condition">サービス種類（サービス種類コード、開始月）</param>
        ''' <returns>事業所サービスマスタ情報（サービス種類コード、サービス項目コード、開始日、終了日）</returns>
        Public Function GetEnterpriseServiceByType(ByVal condition As EnterpriseService) As IList
            Return Business.Master.ServiceMaster.GetInstance().GetEnterpriseServiceByType(condition)
        End Function


        ''' <summary>
        ''' 引数で指定されたコードを持つサンプルサービスを返す
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns>検索結果</returns>
        Public Function FindSampleService(ByVal condition As CareService) As EnterpriseService
            ' GetSampleService calls this, and the lookup goes straight to ServiceMaster without
            ' using the cached allSampleService list.
            Return Business.Master.ServiceMaster.GetInstance().FindSampleService(condition)
        End Function
        ''' <summary>
        ''' 介護サービスマスタが取込済みまたは試利用かどうかを返す
        ''' </summary>
        ''' <returns>取込済みならTrue</returns>
        Public Function IsImportedForTry() As Boolean
            Return Business.Master.ServiceMaster.GetInstance().IsLoadedForTry()
        End Function
        ''' <summary>
        ''' 全国介護マスターがサンプルマスタとの協調前に一度でもロードされたかを返す
        ''' </summary>
        ''' <returns>取込済みならTrue</returns>
        Public Function IsImportedForTry2() As Boolean
            Return Business.Master.ServiceMaster.GetInstance().IsLoadedForTry2()
        End Function
        ''' <summary>
        ''' 全国介護マーすたを退避へコピーする
        ''' </summary>
        Public Sub MoveSeikiMasterIntoHikae()
            ' Both copy directions are carried out entirely in ServiceMaster, and this controller
            ' keeps no record of which one ran.
            Business.Master.ServiceMaster.GetInstance().MoveSeikiMasterIntoHikae()
        End Sub
        ''' <summary>
        ''' 全国介護マスターを正式へコピーする
        ''' </summary>
        Public Sub MoveHikaeMasterIntoSeiki()
            Business.Master.ServiceMaster.GetInstance().MoveHikaeMasterIntoSeiki()
        End Sub

        ''' <summary>
        ''' 全国介護マスタが取り込み済みかどうかを返す
        ''' </summary>
        Public Function IsSeikiMasterTorigomi() As Boolean
            Return Business.Master.ServiceMaster.GetInstance().IsSeikiMasterTorigomi()
        End Function ' isSeikiMasterTorigomi
        ''' <summary>
        ''' 全国介護マスタが取込済みまたは試行中かどうかを返す
        ''' </summary>
        ''' <returns></returns>
        Public Function IsImportedOrTry() As Boolean
            ' This gives the same result as IsImported with its default argument: True when either
            ' the formal load or the trial load flag is set.
            If Business.Master.ServiceMaster.GetInstance().IsLoaded() = False AndAlso _
               Business.Master.ServiceMaster.GetInstance().IsLoadedForTry() = False Then
                Return False
            Else
                Return True
            End If
        End Function


        ''' <summary>
        ''' The full sample list is loaded on the first call and kept in allSampleService, and later
        ''' calls on the same instance return that same list, so changes made after the first load
        ''' are not seen by this instance. If the loader returns Nothing, the field stays empty and
        ''' the load is tried again on the next call.
        ''' </summary>
        Public Function getAllSampleServiceList() As IList
            If allSampleService Is Nothing Then
                allSampleService = Business.Master.EnterpriseServiceMaster.GetInstance().FindAllSampleService()
            End If
            Return allSampleService
        End Function

        ''' <summary>
        ''' 与えられた条件にマッチするサンプルサービスの一覧を返す
        ''' </summary>  
        ''' <param name="condition">検索条件</param>
        ''' <returns>検索結果</returns>
        Friend Function getSampleServicesByCode(condition As CareService) As IList
            ' Only kind and item codes are matched and dates are ignored; sampleServiceCheck uses
            ' this to tell whether a code exists among the samples at all.
            Dim allService As IList = getAllSampleServiceList()
            Dim result As IList = ( _
                From sample In allService _
                Where sample.GetServiceKindCode() = condition.GetServiceKindCode() _
                AndAlso sample.GetServiceItemCode() = condition.GetServiceItemCode() _
                    ).ToList()
            Return result
        End Function

        ''' <summary>
        ''' 検索条件に完全に含まれる事業所サービスの一覧を返す
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns>検索結果</returns>
        Friend Function getSampleServicesByCodeAndStart(condition As CareService) As IList
            Dim allService As IList = getAllSampleServiceList()
            ' This keeps samples whose inclusive period contains the condition's start date; for a
            ' sample spanning 10 to 20, a start of 10, 15 or 20 matches and 21 does not.
            Dim result As IList = ( _
                From sample In allService _
                Where sample.GetServiceKindCode() = condition.GetServiceKindCode() _
                AndAlso sample.GetServiceItemCode() = condition.GetServiceItemCode() _
                AndAlso sample.GetStartDate() <= condition.GetStartDate() _
                AndAlso condition.GetStartDate() <= sample.GetEndDate() _
                ).ToList()
            Return result
        End Function

        ''' <summary>
        ''' 検索条件と一部でも重なっているデータの一覧を返す
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns>検索結果</returns>
        Friend Function getSampleServicesByCodeAndStartWithOr(condition As CareService) As IList
            ' Both ends of the condition are tested inclusively against each sample period. A
            ' sample lying wholly inside the condition's period, starting after its start and
            ' ending before its end, is matched by a third inclusive test.
            Dim allService As IList = getAllSampleServiceList()
            '種類項目が同じで、開始日が検索条件内に含まれるか終了日が検索条件内に含まれるもの
            Dim result As IList = ( _
                From sample In allService _
                Where sample.GetServiceKindCode() = condition.GetServiceKindCode() _
                AndAlso sample.GetServiceItemCode() = condition.GetServiceItemCode() _
                AndAlso ( _
                    ( _
                        sample.GetStartDate() <= condition.GetStartDate() _
                        AndAlso condition.GetStartDate() <= sample.GetEndDate() _
                        ) _
                    OrElse ( _
                        sample.GetStartDate() <= condition.GetEndDate() _
                        AndAlso condition.GetEndDate() <= sample.GetEndDate() _
                        ) _
                    OrElse ( _
                        condition.GetStartDate() <= sample.GetStartDate() _
                        AndAlso sample.GetEndDate() <= condition.GetEndDate() _
                        ) _
                    ) _
                ).ToList()
            ' For a condition spanning 15 to 25, a sample from 10 to 18 passes the first test, 20
            ' to 30 the second and 17 to 22 the third, while 26 to 30 passes none and is excluded.
            Return result
        End Function

        ''' <summary>
        ''' 種類項目が同じで、開始日・終了日が検索条件の開始日以前のデータの一覧を返す
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns>検索結果</returns>
        Friend Function getSampleServicesByCodeAndStartWithAnd(condition As CareService) As IList
            Dim allService As IList = getAllSampleServiceList()
            ' This keeps samples that ended by the condition's start date; with a start of 15, a
            ' sample from 5 to 12 or 5 to 15 matches but 10 to 16 does not.
            Dim result As IList = ( _
                From sample In allService _
                Where sample.GetServiceKindCode() = condition.GetServiceKindCode() _
                AndAlso sample.GetServiceItemCode() = condition.GetServiceItemCode() _
                AndAlso sample.GetStartDate() <= condition.GetStartDate() _
                AndAlso sample.GetEndDate() <= condition.GetStartDate() _
                ).ToList()
            Return result
        End Function

        ''' <summary>
        ''' サンプルサービスに与えられた条件に重なる無効日を持つ
        ''' サービスがないかをチェックする
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <param name="time">重複しているサービスの開始日(エラーの場合)</param>
        ''' <returns>エラーコード。問題がない場合は空文字列を返す</returns>
        Friend Function sampleServiceCheck(condition As CareService, Optional ByRef time As String = "") As String
            'まずは重なっている無効日を含むサービスを取得する
            'まずは検索期間に一部でも重なっており、種類項目もばっちりマッチしているものをサーチする
            Dim dataList As IList
            ' Only samples with the same kind and item codes that overlap the condition's period
            ' are counted, and the branches below pick the error code by how many there are.
            dataList = getSampleServicesByCodeAndStartWithOr(condition)
            If dataList.Count() > 1 Then
                ' Two or more overlapping samples give N179, and time receives the earliest end
                ' date among them, converted through DateUtil.ToJapaneseMonth.
                time = DateUtil.ToJapaneseMonth(( _
                    Aggregate service As CareService In dataList Into Min(service.GetEndDate())).ToString())
                Return "N179"
            ElseIf dataList.Count() = 0 Then
                '同じコードでサンプルに存在するかサーチ
                Dim codeData As IList
                ' With no overlap, a code that exists in the samples for other periods gives N177,
                ' while a code absent from the samples entirely falls through to the empty result;
                ' in both cases time is left as the caller passed it.
                codeData = getSampleServicesByCode(condition)

                If (codeData.Count() > 0) Then
                    Return "N177"
                End If
            ElseIf dataList.Count() = 1 Then
                Dim overlappingService As CareService
                overlappingService = dataList.Item(0)
                ' With one overlap, a condition that starts before the sample returns N178 with
                ' the sample's start. Otherwise, one that ends after the sample returns N110 with
                ' the sample's end, and one lying inside it returns no error. For a sample from 10
                ' to 20, a condition from 5 to 15 gives N178 with 10, 12 to 25 gives N110 with 20,
                ' and 12 to 18 gives the empty string.
                If condition.GetStartDate() < overlappingService.GetStartDate() Then
                    time = DateUtil.ToJapaneseMonth(overlappingService.GetStartDate())
                    Return "N178"
                ElseIf condition.GetEndDate() > overlappingService.GetEndDate() Then
                    time = DateUtil.ToJapaneseMonth(overlappingService.GetEndDate())
                    Return "N110"
                End If
            End If
            ' An empty string means no error, so callers test for String.Empty rather than
            ' Nothing.
            Return String.Empty
        End Function ' sampleServiceCheck

        ''' <summary>
        ''' コンボボックスで選択中の項目がサンプルサービス用の区分かどうかを返す
        ''' </summary>
        ''' <param name="combox">対象のコンボボックス</param>
        ''' <returns>サンプルサービス用の区分ならTrue</returns>
        Public Function isUseSampleService(ByVal combox As GrapeCity.Win.Editors.GcComboBox) As Boolean
            ' No selection counts as not a sample category, and this check keeps SubItems from
            ' being read on Nothing.
            If combox.SelectedItem Is Nothing Then
                Return False
            End If
            Dim result As Boolean = False
            ' The code is read from the second subitem, and these are the codes that clearSample
            ' removes and ServiceMasterDataController.addItemForService adds.
            If combox.SelectedItem.SubItems(1).Value.Equals("01") _
                OrElse combox.SelectedItem.SubItems(1).Value.Equals("10") _
                OrElse combox.SelectedItem.SubItems(1).Value.Equals("11") _
                OrElse combox.SelectedItem.SubItems(1).Value.Equals("17") _
                OrElse combox.SelectedItem.SubItems(1).Value.Equals("14") _
                OrElse combox.SelectedItem.SubItems(1).Value.Equals("15") _
                OrElse combox.SelectedItem.SubItems(1).Value.Equals("16") Then
                result = True
            End If
            Return result
        End Function

        ''' <summary>
        ''' 条件に一致するサンプルサービスが存在するかどうかを返す
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns>存在すればTrue</returns>
        Public Function isUseSampleService(ByVal condition As CareService) As Boolean
            Dim result As Boolean = True
            ' Existence is judged by an empty kind code on the returned object rather than by
            ' Nothing.
            Dim sampleService As CareService = GetSampleService(condition)
            If sampleService.GetServiceKindCode().ToString().Equals(String.Empty) Then
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' 種類・項目・開始日を条件にサンプルサービスを取得する
        ''' </summary>
        ''' <param name="paraCondition">検索条件</param>
        ''' <returns>検索結果</returns>
        Private Function GetSampleService(ByVal paraCondition As CareService) As CareService
            ' Only kind, item and start date are copied into a fresh condition, so other fields
            ' set on paraCondition have no effect on the lookup.
            Dim condition As CareService = New CareService()
            condition.SetServiceKindCode(paraCondition.GetServiceKindCode())
            condition.SetServiceItemCode(paraCondition.GetServiceItemCode())
            condition.SetStartDate(paraCondition.GetStartDate())
            Dim controller As ServiceMasterController = New ServiceMasterController()
            Return controller.FindSampleService(condition)
        End Function

        ''' <summary>
        ''' 更新結果を取得する
        ''' </summary>
        ''' <returns>更新結果</returns>
        Public Function GetUpdateResult() As Integer
            ' The update result lives in the ServiceMaster singleton, so a value set through one
            ' controller instance is seen through any other.
            Return Business.Master.ServiceMaster.GetInstance().GetUpdateResult()
        End Function

        ''' <summary>
        ''' 更新結果を設定する
        ''' </summary>
        ''' <param name="updateResult">更新結果</param>
        Public Sub SetUpdateResult(ByVal updateResult As Integer)
            Business.Master.ServiceMaster.GetInstance().SetUpdateResult(updateResult)
        End Sub

        ''' <summary>
        ''' コンボボックスからサンプルサービス用の区分を取り除く
        ''' </summary>
        ''' <param name="combox">対象のコンボボックス</param>
        Public Sub clearSample(ByVal combox As GrapeCity.Win.Editors.GcComboBox)
            ' The upper bound is fixed when the loop starts while removals shrink the list, and
            ' any exception inside the body ends the scan instead of propagating.
            For index As Integer = 0 To combox.Items.Count - 1
                Try
                    Dim item As GrapeCity.Win.Editors.ListItem = combox.Items(index)
                    Select Case CStr(item.SubItems(1).Value)
                        Case "01", "10", "11", "17", "14", "15", "16"
                            combox.Items.Remove(combox.Items(index))
                            ' Stepping the index back after a removal makes the loop re-examine
                            ' the slot the next item has moved into, so adjacent sample entries
                            ' are both removed.
                            index = index - 1
                    End Select
                Catch ex As Exception
                    Exit For
                End Try
            Next
            ' The combo box is enabled only if entries remain, and it is never disabled here, so a
            ' box that was already enabled stays enabled even when left empty.
            If combox.Items.Count > 0 Then
                combox.Enabled = True
            End If
        End Sub

    End Class

End Namespace
