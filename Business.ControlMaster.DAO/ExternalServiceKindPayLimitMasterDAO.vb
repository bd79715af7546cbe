' Loads every row of the external service kind pay-limit table T0LMT02 as
' ExternalServiceKindPayLimit objects. Callers obtain the single instance through GetInstance and
' pass an open connection. FindAllExternalServiceKindPayLimit runs the SQL built by
' CreateFindAllExternalServiceKindPayLimitSql and maps each row through
' AssembleExternalServiceKindPayLimitTO. An OleDbException is logged and rethrown as a
' DAOException.
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.ControlMaster.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO


''' <summary>
''' 外部サービス種類別マスタDAO
''' </summary>
''' <remarks></remarks>
Public Class ExternalServiceKindPayLimitMasterDAO
    Implements IExternalServiceKindPayLimitMasterDAO

    ''' <summary>シングルトンパターン用インスタンス</summary>
    Private Shared singleton As ExternalServiceKindPayLimitMasterDAO

    ''' <summary>
    ''' The shared constructor creates the only instance once, before first use. The private
    ''' constructor prevents any other instance.
    ''' </summary>
    Shared Sub New()
        singleton = New ExternalServiceKindPayLimitMasterDAO
    End Sub

    ''' <summary>
    ''' インスタンス取得メソッド
    ''' </summary>
    ''' <returns>シングルトンパターンのインスタンス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetInstance() As ExternalServiceKindPayLimitMasterDAO

        Return singleton

    End Function


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()

    End Sub


    ''' <summary>
    ''' 外部サービス種類別マスタの検索を行う
    ''' </summary>
    ''' <param name="con">データベースコネクション</param>
    ''' <returns>外部サービス種類別オブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindAllExternalServiceKindPayLimit(ByRef con As IDbConnection) As IList Implements IExternalServiceKindPayLimitMasterDAO.FindAllExternalServiceKindPayLimit

        Dim sql As String = CreateFindAllExternalServiceKindPayLimitSql()

        ' The command is not in a Using block here. Only the reader is released, through the inner
        ' Finally.
        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con

            Dim dataReader As IDataReader = command.ExecuteReader()
            ' The Finally closes the reader whether the loop completes, returns, or throws. This
            ' frees the connection for the next command.
            Try
                Dim list As IList = New ArrayList

                ' An empty table yields an empty list.
                While dataReader.Read()
                    list.Add(AssembleExternalServiceKindPayLimitTO(dataReader))
                End While

                Return list
            Finally
                dataReader.Close()
            End Try
        Catch ex As OleDbException
            ' Nothing is passed as the argument slot because this query binds no parameters.
            LogUtil.WriteLog(ex, sql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function

    ''' <summary>
    ''' 外部サービス種類別マスタ検索SQL生成メソッド
    ''' </summary>
    ''' <returns>外部サービス種類別マスタ検索SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateFindAllExternalServiceKindPayLimitSql() As String

        Dim builder As New StringBuilder
        builder.Append("SELECT * FROM T0LMT02 ")
        ' Rows are ordered by service code and then by start month, so each code's periods come
        ' out in ascending start order.
        builder.Append("ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM")

        Return builder.ToString

    End Function

    ''' <summary>
    ''' 外部サービス種類別TOオブジェクトの生成を行う
    ''' </summary>
    ''' <param name="dataReader">検索行</param>
    ''' <returns>外部サービス種類別オブジェクト</returns>
    ''' <remarks></remarks>
    Private Function AssembleExternalServiceKindPayLimitTO(ByRef dataReader As IDataReader) As ExternalServiceKindPayLimit

        Dim payLimit As New ExternalServiceKindPayLimit(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")), DBUtil.ToStr(dataReader("DB_YKGJTI_KBN")), DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
        payLimit.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
        ' Unlike the division DAO, the limit value is converted through DBUtil.ToInt rather than
        ' CInt.
        payLimit.SetLimitUnitage(DBUtil.ToInt(dataReader("DB_SRISKUGND_TNI")))

        Return payLimit

    End Function

End Class
