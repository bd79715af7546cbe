Imports Business.ControlMaster.DAO
Imports Util.Resource

Namespace ControlMaster

    ''' <summary>
    ''' コード名称マスタのビジネスクラス。各リストはコード種別ごとの CodeName を順位の順に返します。
    ''' </summary>
    Public Class CodeNameMaster

        ''' <summary>コード種別：算定単位</summary>
        Private Const CalcUnitType As String = "K001"
        ''' <summary>コード種別：算定期間</summary>
        Private Const CalcPriodType As String = "K002"
        ''' <summary>コード種別：施設類型</summary>
        Private Const ShisetuRukeiType As String = "K003"
        ''' <summary>コード種別：期間設定</summary>
        Private Const KikanSettingType As String = "K004"
        ''' <summary>コード種別：回数制限期間</summary>
        Private Const KaisuuLmtTrmType As String = "K005"
        ''' <summary>コード種別の頭（後にサービス種類コード）：備考条件</summary>
        Private Const RemarksConditionPrefix As String = "K1"
        ''' <summary>コード種別の頭（後にサービス種類コード）：特別設定</summary>
        Private Const SpecialSettingPrefix As String = "K2"

        ''' <summary>シングルトンインスタンス</summary>
        Private Shared singleton As CodeNameMaster = New CodeNameMaster()

        ''' <summary>
        ''' シングルトンインスタンスを返します。
        ''' </summary>
        Public Shared Function GetInstance() As CodeNameMaster
            ' Built once by the shared field initializer when the class is first used. The class
            ' holds only constants, so every caller shares this instance, and each list call still
            ' opens its own connection through Find.
            Return singleton
        End Function

        ''' <summary>
        ''' 外部からのインスタンス生成を禁止します。
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>算定単位のリストを取得します。</summary>
        Public Function GetCalcUnits() As IList
            ' Each of the five fixed-type getters passes one type constant to Find and returns the
            ' DAO's list as it is, with nothing cached here.
            Return Find(CalcUnitType)
        End Function

        ''' <summary>算定期間のリストを取得します。</summary>
        Public Function GetCalcPriods() As IList
            Return Find(CalcPriodType)
        End Function

        ''' <summary>施設類型のリストを取得します。</summary>
        Public Function GetShisetuRukeis() As IList
            Return Find(ShisetuRukeiType)
        End Function

        ''' <summary>期間設定のリストを取得します。</summary>
        Public Function GetKikanSettings() As IList
            Return Find(KikanSettingType)
        End Function

        ''' <summary>回数制限期間のリストを取得します。</summary>
        Public Function GetKaisuuLmtTrms() As IList
            Return Find(KaisuuLmtTrmType)
        End Function

        ''' <summary>サービス種類の備考条件のリストを取得します。</summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        Public Function GetRemarksConditions(ByVal serviceKindCode As String) As IList
            ' The type id is the prefix followed by the caller's code, so serviceKindCode "11"
            ' searches type "K111".
            Return Find(RemarksConditionPrefix & serviceKindCode)
        End Function

        ''' <summary>サービス種類の特別設定（区分）のリストを取得します。</summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        Public Function GetSpecialSettings(ByVal serviceKindCode As String) As IList
            ' Same composition with the "K2" prefix, so "2A" searches type "K22A".
            Return Find(SpecialSettingPrefix & serviceKindCode)
        End Function

        ''' <summary>
        ''' 接続を開いてコード種別のリストを検索し、閉じます。データアクセスの失敗は BusinessException にします。
        ''' </summary>
        Private Function Find(ByVal type As String) As IList
            ' Declared before Try so that Finally can see it. It stays Nothing when
            ' GetOpenConnection itself throws, and the Finally check relies on that.
            Dim con As IDbConnection = Nothing
            Try
                con = Global.DAO.ConnectionFactory.GetOpenConnection()
                Return CodeNameMasterDAO.GetInstance().FindByTypeId(con, type)
            Catch ex As Global.DAO.DAOException
                ' Only DAOException is wrapped, with the message looked up by id "EKB201" and the
                ' original kept as the inner exception. Any other exception passes through
                ' unchanged.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB201").GetMessage(), ex)
            Finally
                If con IsNot Nothing Then
                    ' Runs after success, after the wrapped failure and after any other exception,
                    ' so no path leaves the connection open.
                    con.Close()
                End If
            End Try
        End Function

    End Class

End Namespace
