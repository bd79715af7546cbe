Imports Business.Master.DAO
Imports Business.Master.TO
Imports Util.Logger
Imports Util.Resource

Namespace Master

    ''' <summary>
    ''' 公費マスタ（公費と、その公費適用サービス種類）の業務クラス
    ''' </summary>
    ''' <remarks>
    ''' 各メソッドは自分のコネクションを開き、Finally で閉じる。DAOException（EntityNotFoundException を含む）は
    ''' そのメッセージの BusinessException に、それ以外の例外はログに書いて EKB301 の BusinessException にして投げる。
    ''' </remarks>
    Public Class PublicExpenseMaster

        ''' <summary>シングルトンパターン用インスタンス</summary>
        Private Shared singleton As New PublicExpenseMaster()

        ''' <summary>
        ''' インスタンス取得メソッド
        ''' </summary>
        ''' <returns>シングルトンパターンのインスタンス</returns>
        Public Shared Function GetInstance() As PublicExpenseMaster
            ' The shared field creates this object once, and all callers share it.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 法別番号ごとの最新の公費一覧を返す
        ''' </summary>
        ''' <returns>PublicExpense の一覧</returns>
        Public Function GetAllRecentPublicExpenses() As IList
            ' The DAO call runs inside Find, which supplies one open connection and closes it
            ' whatever the outcome.
            Return Find(Function(con) PublicExpenseDAO.GetInstance().FindRecentPublicExpenses(con))
        End Function

        ''' <summary>
        ''' 全ての公費一覧を返す
        ''' </summary>
        ''' <returns>PublicExpense の一覧</returns>
        Public Function GetAllPublicExpenses() As IList
            ' This differs from the previous method only in the DAO query passed to Find.
            Return Find(Function(con) PublicExpenseDAO.GetInstance().FindAllPublicExpenses(con))
        End Function

        ''' <summary>
        ''' 1件の公費を、サービス種類名称を入れた公費適用サービス種類とともに返す
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月（yyyyMM）</param>
        ''' <returns>公費</returns>
        Public Function GetPublicExpense(ByVal lawNo As String, ByVal startMonth As String) As PublicExpense
            ' The public expense is read on its own connection, and GetServiceKinds then opens a
            ' separate one, so the two reads are not on the same connection. DirectCast throws if
            ' Find returns an object that is not a PublicExpense.
            Dim publicExpense As PublicExpense = DirectCast(Find(Function(con) PublicExpenseDAO.GetInstance().FindPublicExpense(con, lawNo, startMonth)), PublicExpense)
            ' The code-to-name table lets every applied service get its name from a single service
            ' kind query. If two kinds share a code, the one later in the list overwrites the
            ' earlier one.
            Dim names As New Hashtable()
            For Each kind As ServiceKind In ServiceKindMaster.GetInstance().GetServiceKinds()
                names(kind.GetServiceKindCode()) = kind.GetServiceKindName()
            Next
            For Each service As PublicExpenseService In publicExpense.GetPublicExpenseServices()
                ' A code with no entry in the table makes the Hashtable return Nothing, and CStr
                ' passes that on, so the service's name becomes Nothing.
                service.SetServiceKindName(CStr(names(service.GetServiceKindCode())))
            Next
            Return publicExpense
        End Function

        ''' <summary>
        ''' 公費と公費適用サービス種類を登録する（1トランザクション）
        ''' </summary>
        ''' <param name="publicExpense">公費</param>
        Public Sub RegistPublicExpense(ByVal publicExpense As PublicExpense)
            ' Write first copies the parent's law number and start month onto each child service,
            ' so the DAO receives children that carry their parent's key.
            Write(Sub(tx) PublicExpenseDAO.GetInstance().InsertPublicExpense(tx, publicExpense), publicExpense)
        End Sub

        ''' <summary>
        ''' 公費を更新し、公費適用サービス種類を入れ替える（1トランザクション）
        ''' </summary>
        ''' <param name="publicExpense">公費</param>
        Public Sub ModifyPublicExpense(ByVal publicExpense As PublicExpense)
            Write(Sub(tx) PublicExpenseDAO.GetInstance().UpdatePublicExpense(tx, publicExpense), publicExpense)
        End Sub

        ''' <summary>
        ''' 公費と公費適用サービス種類を削除する（1トランザクション）
        ''' </summary>
        ''' <param name="publicExpense">公費</param>
        Public Sub RemovePublicExpense(ByVal publicExpense As PublicExpense)
            Write(Sub(tx) PublicExpenseDAO.GetInstance().DeletePublicExpense(tx, publicExpense), publicExpense)
        End Sub

        ''' <summary>
        ''' 公費適用サービス種類に公費の法別番号と適用開始年月を入れ、書き込みを1トランザクションで行う
        ''' </summary>
        Private Sub Write(ByVal action As Action(Of IDbTransaction), ByVal publicExpense As PublicExpense)
            ' The keys are copied onto the caller's service objects before any database work, so
            ' these objects stay changed even if the write later fails and is rolled back.
            For Each service As PublicExpenseService In publicExpense.GetPublicExpenseServices()
                service.SetLawNo(publicExpense.GetLawNo())
                service.SetStartMonth(publicExpense.GetStartMonth())
            Next
            ' The connection is opened outside the Try. If opening fails, the exception reaches
            ' the caller unwrapped and unlogged, and neither Rollback nor Close runs.
            Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
            ' tx stays Nothing if BeginTransaction throws, which is why each Catch checks it
            ' before calling Rollback.
            Dim tx As IDbTransaction = Nothing
            Try
                tx = con.BeginTransaction()
                action(tx)
                ' Commit is reached only when the action returns normally. An exception thrown by
                ' Commit itself also lands in a Catch and triggers Rollback.
                tx.Commit()
            Catch ex As Global.DAO.DAOException
                If tx IsNot Nothing Then tx.Rollback()
                Throw New BusinessException(ex.Message, ex)
            Catch ex As Exception
                If tx IsNot Nothing Then tx.Rollback()
                ' Only the general path logs, and it passes the public expense along with the
                ' exception. The DAOException path rethrows without logging.
                LogUtil.WriteLog(ex, publicExpense)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB301").GetMessage(), ex)
            Finally
                ' Close runs after a commit, after a rollback, and while an exception is being
                ' rethrown.
                con.Close()
            End Try
        End Sub

        ''' <summary>
        ''' 検索を1つのコネクションで行う
        ''' </summary>
        Private Function Find(ByVal query As Func(Of IDbConnection, Object)) As Object
            ' As in Write, opening happens outside the Try, so a failure to connect propagates
            ' without translation.
            Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
            Try
                Return query(con)
            Catch ex As Global.DAO.DAOException
                Throw New BusinessException(ex.Message, ex)
            Catch ex As Exception
                ' Find has no domain object to report, so the log gets Nothing alongside the
                ' exception.
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB301").GetMessage(), ex)
            Finally
                con.Close()
            End Try
        End Function

    End Class

End Namespace
