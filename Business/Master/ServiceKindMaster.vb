Imports Business.Master.DAO
Imports Business.Master.TO
Imports DAO

Namespace Master

    ''' <summary>
    ''' サービス種類マスタのビジネスクラス
    ''' </summary>
    Public Class ServiceKindMaster

        ''' <summary>シングルトンインスタンス</summary>
        Private Shared singleton As ServiceKindMaster = New ServiceKindMaster()

        ''' <summary>
        ''' シングルトンインスタンスを返します。
        ''' </summary>
        Public Shared Function GetInstance() As ServiceKindMaster
            ' The shared initializer builds the instance once, and every caller shares it.
            Return singleton
        End Function

        ''' <summary>
        ''' 外部からのインスタンス生成を禁止します。
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' すべてのサービス提供種別のサービス種類を取得します。
        ''' </summary>
        ''' <returns>サービス種類のリスト</returns>
        Public Function GetServiceKinds() As IList
            ' Each call opens and closes its own connection. GetPublicExpense in
            ' PublicExpenseMaster calls this method to fill in service kind names by code.
            Return Find(Function(con) ServiceKindMasterDAO.GetInstance().FindAllServiceKinds(con))
        End Function

        ''' <summary>
        ''' サービス提供種別のサービス種類を取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス提供種別</param>
        ''' <returns>サービス種類のリスト</returns>
        Public Function GetServiceKinds(ByVal serviceType As ServiceType) As IList
            ' T is inferred from the DAO method's return type, and that value is returned as this
            ' method's IList.
            Return Find(Function(con) ServiceKindMasterDAO.GetInstance().FindByServiceType(con, serviceType))
        End Function

        ''' <summary>
        ''' サービス種類コードの最新のサービス種類を取得します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービス種類（無いときは Nothing）</returns>
        Public Function GetRecentServiceKind(ByVal serviceKindCode As String) As ServiceKind
            ' The service kind code is passed to the DAO unchanged. Which row counts as most
            ' recent is decided there, not here.
            Return Find(Function(con) ServiceKindMasterDAO.GetInstance().FindRecentServiceKind(con, serviceKindCode))
        End Function

        ''' <summary>
        ''' 利用開始年月に有効なサービス種類を取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス提供種別</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startMonth">利用開始年月（yyyyMM）</param>
        ''' <returns>サービス種類（無いときは Nothing）</returns>
        Public Function GetServiceKind(ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal startMonth As String) As ServiceKind
            ' None of the three arguments is checked here. For example, a startMonth that is not
            ' in yyyyMM form reaches the DAO as given.
            Return Find(Function(con) ServiceKindMasterDAO.GetInstance().FindServiceKind(con, serviceType, serviceKindCode, startMonth))
        End Function

        ''' <summary>
        ''' サービス種類が利用できる外部サービス種類を取得します。
        ''' </summary>
        ''' <param name="serviceKindCode">親サービス種類コード</param>
        ''' <returns>外部サービス種類のリスト</returns>
        Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As IList
            ' The parent service kind code goes straight to the DAO on a fresh connection.
            Return Find(Function(con) ServiceKindMasterDAO.GetInstance().FindExternalServiceKinds(con, serviceKindCode))
        End Function

        ''' <summary>
        ''' 接続を開いて検索し、閉じます。データアクセスの失敗は BusinessException にします。
        ''' </summary>
        Private Function Find(Of T)(ByVal finder As Func(Of IDbConnection, T)) As T
            ' The connection starts as Nothing and is opened inside the Try. Because of this, a
            ' DAOException from GetOpenConnection is also wrapped, and Finally skips Close when no
            ' connection was obtained.
            Dim con As IDbConnection = Nothing
            Try
                con = ConnectionFactory.GetOpenConnection()
                Return finder(con)
            Catch ex As DAOException
                ' Only DAOException is wrapped, and it keeps its own message. Other exceptions
                ' propagate unwrapped and unlogged, unlike in PublicExpenseMaster.Find.
                Throw New BusinessException(ex.Message, ex)
            Finally
                If con IsNot Nothing Then
                    ' Close runs after the finder's result has been computed, on both the success
                    ' path and the failure path.
                    con.Close()
                End If
            End Try
        End Function

    End Class

End Namespace
