Imports Business.Master
Imports Business.Master.TO

Namespace Global.Controller.Master

    ''' <summary>
    ''' 公費マスタ登録画面のコントローラー
    ''' </summary>
    Public Class PublicExpenseMasterController

        ''' <summary>
        ''' 法別番号ごとの最新の公費一覧を取得します.
        ''' </summary>
        ''' <returns>PublicExpense の一覧</returns>
        Public Function GetAllRecentPublicExpenses() As IList
            ' Each call asks PublicExpenseMaster.GetInstance for its instance and returns its list
            ' unchanged. This controller adds no caching, filtering or error handling.
            Return PublicExpenseMaster.GetInstance.GetAllRecentPublicExpenses()
        End Function

        ''' <summary>
        ''' 全ての公費一覧を取得します.
        ''' </summary>
        ''' <returns>PublicExpense の一覧</returns>
        Public Function GetAllPublicExpenses() As IList
            ' Unlike the method above, this returns every public expense, not only the latest per
            ' law number.
            Return PublicExpenseMaster.GetInstance.GetAllPublicExpenses()
        End Function

        ''' <summary>
        ''' 公費を、その公費適用サービス種類とともに取得します.
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月（yyyyMM）</param>
        ''' <returns>公費</returns>
        Public Function GetPublicExpense(ByVal lawNo As String, ByVal startMonth As String) As PublicExpense
            ' The lookup needs both law number and start month, so the same law number can have
            ' several entries that differ by start month.
            Return PublicExpenseMaster.GetInstance.GetPublicExpense(lawNo, startMonth)
        End Function

        ''' <summary>
        ''' 公費を登録します.
        ''' </summary>
        ''' <param name="publicExpense">公費</param>
        Public Sub RegistPublicExpense(ByVal publicExpense As PublicExpense)
            ' Registration is passed straight through. Any checks or exceptions come from the
            ' business layer.
            PublicExpenseMaster.GetInstance.RegistPublicExpense(publicExpense)
        End Sub

        ''' <summary>
        ''' 公費を変更します.
        ''' </summary>
        ''' <param name="publicExpense">公費</param>
        Public Sub ModifyPublicExpense(ByVal publicExpense As PublicExpense)
            ' Changes are passed through unchanged. Exceptions from the business layer reach the
            ' screen as they are.
            PublicExpenseMaster.GetInstance.ModifyPublicExpense(publicExpense)
        End Sub

        ''' <summary>
        ''' 公費を削除します.
        ''' </summary>
        ''' <param name="publicExpense">公費</param>
        Public Sub RemovePublicExpense(ByVal publicExpense As PublicExpense)
            ' Removal does not check usage here. The screen can call IsUsePublicExpenses first.
            PublicExpenseMaster.GetInstance.RemovePublicExpense(publicExpense)
        End Sub

        ''' <summary>
        ''' 公費が利用者に使われているかを返します.
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>使っている利用者がいるとき True</returns>
        Public Function IsUsePublicExpenses(ByVal lawNo As String) As Boolean
            ' This asks the user ledger, not the public expense master. Any count above 0 means
            ' the public expense is in use.
            Return Business.Ledger.MUser.UserLedger.GetInstance.GetUsePublicExpensesCount(lawNo) > 0
        End Function

        ''' <summary>
        ''' 全てのサービス提供種別のサービス種類を取得します.
        ''' </summary>
        ''' <returns>ServiceKind の一覧</returns>
        Public Function GetServiceKinds() As IList
            ' Service kinds come from ServiceKindMaster for the screen's service choices.
            Return ServiceKindMaster.GetInstance.GetServiceKinds()
        End Function

    End Class

End Namespace
