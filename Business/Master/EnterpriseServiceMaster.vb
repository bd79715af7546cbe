Imports Business.Master.DAO
Imports Util.Resource

Namespace Master

    ''' <summary>
    ''' 見本のサービスのビジネスクラス
    ''' </summary>
    Public Class EnterpriseServiceMaster

        ''' <summary>シングルトンインスタンス</summary>
        Private Shared singleton As EnterpriseServiceMaster = New EnterpriseServiceMaster()

        ''' <summary>
        ''' シングルトンインスタンスを返します。
        ''' </summary>
        Public Shared Function GetInstance() As EnterpriseServiceMaster
            ' The shared field initializer creates the only instance, so every caller gets the
            ' same object, and that object holds no state between calls.
            Return singleton
        End Function

        ''' <summary>
        ''' 外部からのインスタンス生成を禁止します。
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' すべての見本のサービスを種類、項目、適用開始の順に取得します（要素は CareService として読めます）。
        ''' </summary>
        Public Function FindAllSampleService() As IList
            ' The connection starts as Nothing so that the Finally block can skip Close when
            ' GetOpenConnection itself throws.
            Dim con As IDbConnection = Nothing
            Try
                con = Global.DAO.ConnectionFactory.GetOpenConnection()
                Return ServiceMasterDAO.GetInstance().FindAllSampleServices(con)
            Catch ex As Global.DAO.DAOException
                ' Only DAOException is turned into a BusinessException with the EKB201 message. A
                ' DAOException thrown while opening the connection is turned the same way. Any
                ' other exception passes through unwrapped, but the connection is still closed.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB201").GetMessage(), ex)
            Finally
                If con IsNot Nothing Then
                    ' The Return expression has already been evaluated by the time Finally runs,
                    ' so the DAO result is obtained before the connection closes.
                    con.Close()
                End If
            End Try
        End Function

    End Class

End Namespace
