Imports Business.ControlMaster.DAO
Imports Business.ControlMaster.TO
Imports Business.Master.DAO
Imports Business.Master.TO
Imports Util.Resource

Namespace Master

    ''' <summary>
    ''' 単位数マスタのビジネスクラス。介護サービスと総合事業のサービス、見本のサービス、未送信の請求明細、
    ''' サービスマスタの取込状態を扱います。データアクセスの失敗は BusinessException になります。
    ''' </summary>
    Public Class ServiceMaster

        ''' <summary>取込状態を持つバージョン管理マスタのオブジェクトID</summary>
        Private Const VersionObjectID As String = "SERVICEMASTER"
        ''' <summary>オブジェクト区分：正規のサービスマスタ</summary>
        Private Const SeikiType As String = "1"
        ''' <summary>オブジェクト区分：控えに移したサービスマスタ</summary>
        Private Const HikaeType As String = "2"
        ''' <summary>オブジェクト区分：試行のサービスマスタ</summary>
        Private Const TryType As String = "9"

        ''' <summary>メッセージコード：取得の失敗</summary>
        Private Const FindError As String = "EKB201"
        ''' <summary>メッセージコード：登録の失敗</summary>
        Private Const RegistError As String = "EKB202"
        ''' <summary>メッセージコード：変更の失敗</summary>
        Private Const ModifyError As String = "EKB203"
        ''' <summary>メッセージコード：削除の失敗</summary>
        Private Const RemoveError As String = "EKB204"

        ''' <summary>シングルトンインスタンス</summary>
        Private Shared singleton As ServiceMaster = New ServiceMaster()

        ''' <summary>取込エラー数（取込処理が設定し、後で読む）</summary>
        Private updateResult As Integer

        ''' <summary>
        ''' シングルトンインスタンスを返します。
        ''' </summary>
        Public Shared Function GetInstance() As ServiceMaster
            ' The instance is created once when the class is first used, and every caller shares
            ' it, including the import error count held in updateResult.
            Return singleton
        End Function

        ''' <summary>
        ''' 外部からのインスタンス生成を禁止します。
        ''' </summary>
        Private Sub New()
        End Sub

#Region "介護サービス"

        ''' <summary>
        ''' サービス提供種別の介護サービスを、種類、項目、適用開始の順に取得します。
        ''' </summary>
        Public Function GetCareServiceMaster(ByVal serviceType As ServiceType) As IList
            ' Find opens a connection, runs this DAO call, and closes the connection even when the
            ' call throws; DAO failures reach the caller as BusinessException.
            Return Find(Function(con) ServiceMasterDAO.GetInstance().FindCareServices(con, serviceType))
        End Function

        ''' <summary>
        ''' サービス提供種別と種類の介護サービスのうち、画面で登録したもの（input が True）か取り込んだものを取得します。
        ''' </summary>
        Public Function GetCareServiceMaster(ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal input As Boolean) As IList
            ' The input flag is passed through unchanged, so the DAO decides which rows count as
            ' entered on screen and which as imported.
            Return Find(Function(con) ServiceMasterDAO.GetInstance().FindCareServicesByKind(con, serviceType, serviceKindCode, input))
        End Function

        ''' <summary>
        ''' 種類、項目、適用開始年月日（yyyyMMdd）の介護サービスを取得します。
        ''' </summary>
        Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As CareService
            ' A not-found exception from the DAO does not come back as Nothing: Find turns it into
            ' a BusinessException with message EKD010.
            Return Find(Function(con) ServiceMasterDAO.GetInstance().FindCareService(con, serviceKindCode, serviceItemCode, startDate))
        End Function

        ''' <summary>
        ''' 種類と項目の介護サービスのうち、年月（yyyyMM）に適用されるものを取得します。
        ''' </summary>
        ''' <param name="input">画面で登録したもの（True）か、取り込んだもの（False）か</param>
        ''' <param name="required">True なら、無いとき BusinessException。False なら、無いとき空の CareService を返す。</param>
        Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal input As Boolean, ByVal required As Boolean) As CareService
            ' The month query can return several rows, and only the first is used, so the DAO's
            ' row order decides which one wins.
            Dim list As IList = Find(Function(con) ServiceMasterDAO.GetInstance().FindCareServicesInMonth(con, serviceKindCode, serviceItemCode, yyyymm, input))
            If list.Count > 0 Then Return DirectCast(list(0), CareService)
            ' This uses the same EKD010 message that Find gives for a not-found exception, so
            ' callers see one message for both kinds of absence.
            If required Then Throw New BusinessException(Message("EKD010"), Nothing)
            ' A fresh CareService has empty strings and zero numbers, so callers can detect "not
            ' found" by an empty kind code.
            Return New CareService()
        End Function

        ''' <summary>
        ''' 種類と項目が取り込んだサービスマスタにあるかを返します。
        ''' </summary>
        Public Function IsExistsServiceMaster(ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Boolean
            ' Passing False limits the check to imported rows, so a service entered only on screen
            ' makes this return False.
            Return Find(Function(con) ServiceMasterDAO.GetInstance().FindCareServicesByItem(con, serviceKindCode, serviceItemCode, False)).Count > 0
        End Function

        ''' <summary>
        ''' 介護サービスを登録します（新規と複写）。
        ''' </summary>
        Public Sub RegistCareService(ByVal careService As CareService)
            ' 新しい適用開始を期間に含む前のサービスは、その前日で打ち切る（画面は IK0007 で知らせる）
            Write(Sub(tx)
                      ' The cut-off and the insert share one transaction, so if the insert fails
                      ' Write rolls back the cut-off as well and earlier periods are not left
                      ' shortened.
                      ServiceMasterDAO.GetInstance().CutOffCareServices(tx, careService)
                      ServiceMasterDAO.GetInstance().InsertCareService(tx, careService)
                  End Sub, RegistError)
        End Sub

        ''' <summary>
        ''' 介護サービスを変更します。
        ''' </summary>
        Public Sub ModifyCareService(ByVal careService As CareService)
            ' Unlike registration, there is no cut-off step, so the periods of neighbouring rows
            ' are left as they are.
            Write(Sub(tx) ServiceMasterDAO.GetInstance().UpdateCareService(tx, careService), ModifyError)
        End Sub

        ''' <summary>
        ''' 介護サービスを削除します。
        ''' </summary>
        Public Sub RemoveCareService(ByVal careService As CareService)
            ' The delete runs in its own transaction; a DAO failure rolls it back and is reported
            ' with EKB204.
            Write(Sub(tx) ServiceMasterDAO.GetInstance().DeleteCareService(tx, careService), RemoveError)
        End Sub

#End Region

#Region "総合事業のサービス"

        ''' <summary>
        ''' 条件の分類（SogoServiceCategoryType）の総合事業のサービスを、保険者、種類、項目、適用開始の順に取得します。
        ''' </summary>
        Public Function GetEnterpriseServiceMaster(ByVal condition As EnterpriseService) As IList
            ' Only the category is taken from the condition; its other fields play no part in this
            ' query.
            Return Find(Function(con) ServiceMasterDAO.GetInstance().FindEnterpriseServicesByCategory(con, condition.GetSogoServiceCategoryType()))
        End Function

        ''' <summary>
        ''' 条件の保険者、種類、項目、適用開始年月日、略称の総合事業のサービスを取得します。
        ''' </summary>
        Public Function GetOneEnterpriseServiceMaster(ByVal condition As EnterpriseService) As EnterpriseService
            ' The whole condition object goes to the DAO, which reads the key fields from it.
            Return Find(Function(con) ServiceMasterDAO.GetInstance().FindEnterpriseService(con, condition))
        End Function

        ''' <summary>
        ''' 条件の種類の総合事業のサービスを取得します（マスタから選ぶ一覧）。
        ''' </summary>
        Public Function GetEnterpriseServiceByType(ByVal condition As EnterpriseService) As IList
            ' Only the kind code is used here; filtering by item code is left to callers such as
            ' GetEnterpriseServiceByTypeAndItem.
            Return Find(Function(con) ServiceMasterDAO.GetInstance().FindEnterpriseServicesByKind(con, condition.GetServiceKindCode()))
        End Function

        ''' <summary>
        ''' 条件の種類と項目の総合事業のサービスのうち、適用開始が最も新しいものを取得します。無いときは空のサービスです。
        ''' </summary>
        Public Function GetEnterpriseServiceByTypeAndItem(ByVal condition As EnterpriseService) As EnterpriseService
            ' This reuses the kind-only query and filters by item in memory, so it costs one
            ' query, not one per item.
            Dim list As IList = GetEnterpriseServiceByType(condition)
            ' The seed is an empty service whose start date is an empty string, so any matching
            ' row compares as at least as new and replaces it.
            Dim found As New EnterpriseService()
            For Each service As EnterpriseService In list
                ' Start dates are compared as yyyyMMdd strings, whose text order matches date
                ' order; for matches dated 20210401, 20240401 and 20220401 the result is 20240401.
                ' With >=, a later row with an equal date replaces an earlier one.
                If service.GetServiceItemCode() = condition.GetServiceItemCode() AndAlso service.GetStartDate() >= found.GetStartDate() Then
                    found = service
                End If
            Next
            ' When no row matches, this is still the seed service, with empty kind code and start
            ' date.
            Return found
        End Function

        ''' <summary>
        ''' 条件の保険者、種類、項目で既にある総合事業のサービスのうち、適用開始が最も新しいものを取得します（変更区分を引き継ぐため）。
        ''' 無いときは種類コードが空のサービスです。
        ''' </summary>
        Public Function GetEnterpriseServiceForChangeType(ByVal condition As EnterpriseService) As EnterpriseService
            ' The three key values are copied out of the condition; nothing else in it is used.
            Dim list As IList = GetExistingEnterpriseServiceForKindCode(condition.GetServiceKindCode(), condition.GetServiceItemCode(), condition.GetInsuranceNo())
            If list.Count = 0 Then Return New EnterpriseService()
            ' The last row is taken because the list arrives in start-date order, so the last one
            ' is the newest.
            Return DirectCast(list(list.Count - 1), EnterpriseService)
        End Function

        ''' <summary>
        ''' 保険者、種類、項目で既にある総合事業のサービスを、適用開始の順に取得します。
        ''' </summary>
        Public Function GetExistingEnterpriseServiceForKindCode(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String) As IList
            ' Reads one connection's worth of rows; the insurer number is part of the match, so
            ' the same kind and item under another insurer is not returned.
            Return Find(Function(con) ServiceMasterDAO.GetInstance().FindEnterpriseServicesByItem(con, serviceKindCode, serviceItemCode, insuranceNo))
        End Function

        ''' <summary>
        ''' 総合事業のサービスを登録します（新規と複写）。
        ''' </summary>
        Public Sub RegistEnterpriseService(ByVal enterpriseService As EnterpriseService)
            Write(Sub(tx)
                      ' As with care services, the cut-off runs before the insert and both commit
                      ' or roll back together.
                      ServiceMasterDAO.GetInstance().CutOffEnterpriseServices(tx, enterpriseService)
                      ServiceMasterDAO.GetInstance().InsertEnterpriseService(tx, enterpriseService)
                  End Sub, RegistError)
        End Sub

        ''' <summary>
        ''' 総合事業のサービスを変更します。略称も変えられるので、保険者、種類、項目、適用開始年月日の行を書き換えます。
        ''' </summary>
        Public Sub ModifyEnterpriseService(ByVal enterpriseService As EnterpriseService)
            ' The key fields of the given object pick the row to rewrite; a failure is reported
            ' with EKB203.
            Write(Sub(tx) ServiceMasterDAO.GetInstance().UpdateEnterpriseService(tx, enterpriseService), ModifyError)
        End Sub

        ''' <summary>
        ''' 総合事業のサービスを削除します。
        ''' </summary>
        Public Sub RemoveEnterpriseService(ByVal enterpriseService As EnterpriseService)
            ' The delete is undone in full on a DAO failure, and EKB204 is raised.
            Write(Sub(tx) ServiceMasterDAO.GetInstance().DeleteEnterpriseService(tx, enterpriseService), RemoveError)
        End Sub

#End Region

#Region "見本のサービス"

        ''' <summary>
        ''' 条件の種類、項目の見本のサービスのうち、条件の適用開始年月日に適用されるものを取得します。無いときは種類コードが空のサービスです。
        ''' </summary>
        Public Function FindSampleService(ByVal condition As CareService) As EnterpriseService
            ' The condition's start date is the date the sample must apply to; of the rows
            ' returned, only the first is kept.
            Return FirstSample(Find(Function(con) ServiceMasterDAO.GetInstance().FindSampleServices(con, condition.GetServiceKindCode(), condition.GetServiceItemCode(), condition.GetStartDate())))
        End Function

        ''' <summary>
        ''' 条件の種類と処遇改善加算の区分（Syoguksn）の見本のサービスのうち、条件の適用開始年月日に適用されるものを取得します。
        ''' 無いときは種類コードが空のサービスです。
        ''' </summary>
        Public Function FindSampleServiceBySyoguksnKbn(ByVal condition As EnterpriseService) As EnterpriseService
            ' EnterpriseService inherits CareService, so it can go straight to the shared helper
            ' that takes a CareService.
            Return FindSampleBySyoguksn(condition)
        End Function

        ''' <summary>
        ''' FindSampleServiceBySyoguksnKbn(EnterpriseService) と同じ見本を介護サービスの条件で取得します。
        ''' </summary>
        Public Function FindSampleServiceBySyoguksnKbn(ByVal condition As CareService) As CareService
            ' The helper returns an EnterpriseService, and it is widened to CareService here; the
            ' object itself is unchanged.
            Return FindSampleBySyoguksn(condition)
        End Function

        ''' <summary>
        ''' 種類と処遇改善加算の区分で見本のサービスを探します。
        ''' </summary>
        Private Function FindSampleBySyoguksn(ByVal condition As CareService) As EnterpriseService
            ' The improvement-addition class is read from the condition's search configuration,
            ' not from its own fields, so callers must set it there before calling.
            Return FirstSample(Find(Function(con) ServiceMasterDAO.GetInstance().FindSampleServicesBySyoguksn(con, condition.GetServiceKindCode(), condition.GetSearchConfiguration().GetSyoguksn(), condition.GetStartDate())))
        End Function

        ''' <summary>
        ''' 見本のリストの先頭（空のときは空のサービス）を返します。
        ''' </summary>
        Private Function FirstSample(ByVal list As IList) As EnterpriseService
            ' An empty list gives a new service whose kind code is empty, which is how callers
            ' recognise "no sample".
            If list.Count = 0 Then Return New EnterpriseService()
            Return DirectCast(list(0), EnterpriseService)
        End Function

#End Region

#Region "請求明細"

        ''' <summary>
        ''' 条件のサービスを使う、開始～終了年月の未送信の請求明細を取得します。
        ''' </summary>
        Public Function SeyikyuuMeyisayisyo(ByVal condition As ServiceCondition) As IList
            ' The condition object goes to the DAO whole; the only conversion done here is the
            ' error mapping in Find.
            Return Find(Function(con) ServiceMasterDAO.GetInstance().FindUnsentClaims(con, condition))
        End Function

#End Region

#Region "取込状態"

        ''' <summary>正規のサービスマスタが取り込まれているかを返します。</summary>
        Public Function IsLoaded() As Boolean
            ' Whether the regular master is loaded depends only on its version row having a
            ' version number.
            Return HasVersion(FindVersion(SeikiType))
        End Function

        ''' <summary>試行のサービスマスタが取り込まれているかを返します。</summary>
        Public Function IsLoadedForTry() As Boolean
            Return HasVersion(FindVersion(TryType))
        End Function

        ''' <summary>試行のサービスマスタが取り込まれているかを返し、ttkymd にその取込日を入れます。</summary>
        Public Function IsLoadedForTry2(ByRef ttkymd As String) As Boolean
            ' The row is read once, so the returned date and the loaded flag come from the same
            ' read.
            Dim version As Version = FindVersion(TryType)
            ' ttkymd is assigned before the check, so the caller gets the row's date field whether
            ' the result is True or False.
            ttkymd = version.GetVersionDate()
            Return HasVersion(version)
        End Function

        ''' <summary>正規のサービスマスタの取込日（yyyyMMdd、未取込なら空）を返します。</summary>
        Public Function GetLoadedDate() As String
            Return FindVersion(SeikiType).GetVersionDate()
        End Function

        ''' <summary>正規のサービスマスタが取り込まれていた（控えに移したものを含む）かを返します。</summary>
        Public Function IsSeikiMasterTorigomi() As Boolean
            ' OrElse reads the backup row only when the regular row shows no version, so this
            ' makes one or two reads.
            Return HasVersion(FindVersion(SeikiType)) OrElse HasVersion(FindVersion(HikaeType))
        End Function

        ''' <summary>正規のサービスマスタの取込状態を控えに移し、正規を未取込にします。</summary>
        Public Sub MoveSeikiMasterIntoHikae()
            ' This is the inverse of MoveHikaeMasterIntoSeiki; calling the two in turn puts the
            ' status back into the regular slot.
            MoveVersion(SeikiType, HikaeType)
        End Sub

        ''' <summary>控えの取込状態を正規に戻し、控えを空にします。</summary>
        Public Sub MoveHikaeMasterIntoSeiki()
            MoveVersion(HikaeType, SeikiType)
        End Sub

        ''' <summary>取込エラー数を返します（0 なら正常）。</summary>
        Public Function GetUpdateResult() As Integer
            ' The value lives on the shared singleton: it starts at 0 and stays until the next
            ' SetUpdateResult from any caller.
            Return Me.updateResult
        End Function

        ''' <summary>取込エラー数を設定します。</summary>
        Public Sub SetUpdateResult(ByVal updateResult As Integer)
            Me.updateResult = updateResult
        End Sub

        ''' <summary>バージョン番号があれば取込済み</summary>
        Private Function HasVersion(ByVal version As Version) As Boolean
            ' Only the version number is tested; the version date plays no part in deciding
            ' whether a master is loaded.
            Return version.GetVersionNo().Length > 0
        End Function

        ''' <summary>区分の取込状態を読みます。</summary>
        Private Function FindVersion(ByVal objectType As String) As Version
            ' If the DAO reports that the row is not found, Find turns this into a
            ' BusinessException with EKD010.
            Return Find(Function(con) VersionManageMasterDAO.GetInstance().FindByPrimaryKey(con, VersionObjectID, objectType))
        End Function

        ''' <summary>取込状態を from から to へ移し、from を空にします。</summary>
        Private Sub MoveVersion(ByVal fromType As String, ByVal toType As String)
            ' The retype and the emptying run in one transaction, so either both rows change or
            ' neither does.
            Write(Sub(tx)
                      Dim dao As VersionManageMasterDAO = VersionManageMasterDAO.GetInstance()
                      ' The source row is read through the for-update finder inside the same
                      ' transaction that then rewrites it.
                      Dim source As Version = dao.FindByPrimaryKeyForUpdate(tx, VersionObjectID, fromType)
                      source.SetObjectType(toType)
                      ' The source row's contents are written back under the target type, carrying
                      ' its version number and date into that slot.
                      dao.UpdateVersionManage(tx, source)
                      Dim emptied As New Version()
                      emptied.SetObjectID(VersionObjectID)
                      emptied.SetObjectType(fromType)
                      ' A new Version with only the object ID and source type set is written, so
                      ' the source slot keeps no version values from before.
                      dao.UpdateVersionManage(tx, emptied)
                  End Sub, ModifyError)
        End Sub

#End Region

        ''' <summary>
        ''' 接続を開いて検索し、閉じます。データが無いときとデータアクセスの失敗は BusinessException にします。
        ''' </summary>
        Private Function Find(Of T)(ByVal finder As Func(Of IDbConnection, T)) As T
            ' Starting as Nothing lets Finally tell whether the connection was ever opened.
            Dim con As IDbConnection = Nothing
            Try
                con = Global.DAO.ConnectionFactory.GetOpenConnection()
                ' Returning inside Try still runs Finally, so the connection is closed before the
                ' result reaches the caller.
                Return finder(con)
            Catch ex As Global.DAO.EntityNotFoundException
                ' VB takes the first Catch that matches, so not-found is given EKD010 before the
                ' general DAO handler below can take it.
                Throw New BusinessException(Message("EKD010"), ex)
            Catch ex As Global.DAO.DAOException
                ' Only these two exception types are translated; any other exception leaves
                ' unchanged after Finally closes the connection.
                Throw New BusinessException(Message(FindError), ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 接続を開いて一つのトランザクションで書き込み、閉じます。失敗したら戻して BusinessException にします。
        ''' </summary>
        Private Sub Write(ByVal writer As Action(Of IDbTransaction), ByVal errorCode As String)
            Dim con As IDbConnection = Nothing
            Dim tx As IDbTransaction = Nothing
            Try
                con = Global.DAO.ConnectionFactory.GetOpenConnection()
                ' The transaction is begun on the connection just opened, and the writer does all
                ' its DAO calls through it.
                tx = con.BeginTransaction()
                writer(tx)
                ' Commit is reached only when every step in the writer has returned without
                ' throwing.
                tx.Commit()
            Catch ex As Global.DAO.DAOException
                ' tx is still Nothing when opening the connection or beginning the transaction
                ' failed, and then there is nothing to roll back.
                If tx IsNot Nothing Then tx.Rollback()
                ' The caller passes the message code, so the same failure path reports EKB202,
                ' EKB203 or EKB204 depending on the operation.
                Throw New BusinessException(Message(errorCode), ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        ''' <summary>メッセージコードの文言</summary>
        Private Function Message(ByVal code As String) As String
            ' The code is looked up in the shared UI message resource, and its text becomes the
            ' BusinessException message.
            Return UIMessageResource.GetInstance().GetUIMessage(code).GetMessage()
        End Function

    End Class

End Namespace
