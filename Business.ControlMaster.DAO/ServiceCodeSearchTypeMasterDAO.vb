' Looks up service code search-type entries in table T0SEL01 for one code kind, one grouping kind
' and code, and one effective date. Callers use the single instance from GetInstance. FindByType
' builds the SQL, binds five positional parameters through SetFindByTypeParameters, and maps each
' row with AssembleServiceCodeSearchType into a list sorted by DB_SORT_SEQ. An OleDbException is
' logged with all four arguments and rethrown as a DAOException.
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.ControlMaster.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO


''' <summary>
''' サービスコード検索タイプマスタDAO
''' </summary>
''' <remarks></remarks>
Public Class ServiceCodeSearchTypeMasterDAO
    Implements IServiceCodeSearchTypeMasterDAO

    ''' <summary>シングルトンパターン用インスタンス</summary>
    Private Shared singleton As ServiceCodeSearchTypeMasterDAO

    ''' <summary>
    ''' The shared constructor creates the only instance once. The private constructor prevents any
    ''' other instance.
    ''' </summary>
    Shared Sub New()
        singleton = New ServiceCodeSearchTypeMasterDAO
    End Sub

    ''' <summary>
    ''' インスタンス取得メソッド
    ''' </summary>
    ''' <returns>シングルトンパターンのインスタンス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetInstance() As ServiceCodeSearchTypeMasterDAO

        Return singleton

    End Function


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()

    End Sub


    ''' <summary>
    ''' サービスコードマスタの検索を行う
    ''' </summary>
    ''' <param name="con">データベースコネクション</param>
    ''' <param name="codeKindNo">コード種別NO</param>
    ''' <param name="groupingCodeKindNo">グループ化コード種別NO</param>
    ''' <param name="groupingCode">グループ化コード</param>
    ''' <param name="startDate">有効年月</param>
    ''' <returns>サービスコード検索タイプオブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindByType(ByRef con As IDbConnection, ByVal codeKindNo As String, _
                    ByVal groupingCodeKindNo As String, ByVal groupingCode As String, _
                    ByVal startDate As String) As IList Implements IServiceCodeSearchTypeMasterDAO.FindByType

        ' searchType only carries each assembled row to list.Add; its value after the loop is not
        ' used.
        Dim searchType As ServiceCodeSearchType = Nothing
        Dim sql As String = CreateFindByTypeSql()

        Try
            ' The connection must be open. Only the reader is disposed by a Using block here; the
            ' command is not.
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            SetFindByTypeParameters(command, codeKindNo, groupingCodeKindNo, groupingCode, startDate)

            Using dataReader As IDataReader = command.ExecuteReader()
                Dim list As IList = New ArrayList

                ' A query with no matching rows returns an empty list.
                While dataReader.Read()
                    searchType = AssembleServiceCodeSearchType(dataReader)
                    list.Add(searchType)
                End While
                dataReader.Close()

                Return list
            End Using
        Catch ex As OleDbException
            ' The arguments are logged in their binding order, matching the placeholders in the
            ' SQL.
            LogUtil.WriteLog(ex, sql, New String() {codeKindNo, groupingCodeKindNo, groupingCode, startDate})
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function

    ''' <summary>
    ''' サービスコード検索タイプ検索SQL生成メソッド
    ''' </summary>
    ''' <returns>サービスコード検索タイプ検索SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateFindByTypeSql() As String

        Dim builder As New StringBuilder
        builder.Append("SELECT *  ")
        builder.Append("FROM ")
        builder.Append("    T0SEL01 ")
        builder.Append("WHERE ")
        ' A row matches only if all three key columns equal the arguments exactly and the date
        ' falls within the row's validity range. For example, with startDate bound to both
        ' comparisons, a row is kept only if its start is no later than the date and its end is no
        ' earlier.
        builder.Append("    DB_CODSYB_SEQ = ? ")
        builder.Append("    AND DB_BRICODSYB_SEQ = ? ")
        builder.Append("    AND DB_BRI_COD = ? ")
        builder.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
        builder.Append("ORDER BY ")
        builder.Append("    DB_SORT_SEQ ")

        Return builder.ToString

    End Function

    ''' <summary>
    ''' サービスコード検索タイプ検索パラメータを設定する
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="codeKindNo">コード種別NO</param>
    ''' <param name="groupingCodeKindNo">グループ化コード種別NO</param>
    ''' <param name="groupingCode">グループ化コード</param>
    ''' <param name="startDate">有効年月</param>
    ''' <remarks></remarks>
    Private Sub SetFindByTypeParameters(ByRef command As IDbCommand, ByVal codeKindNo As String, _
                    ByVal groupingCodeKindNo As String, ByVal groupingCode As String, _
                    ByVal startDate As String)

        ' OleDb binds '?' placeholders by position, not by name. These five Adds must keep the
        ' same order as the conditions in CreateFindByTypeSql, and startDate is deliberately bound
        ' twice for the two range comparisons.
        command.Parameters.Add(New OleDbParameter("DB_CODSYB_SEQ", codeKindNo))
        command.Parameters.Add(New OleDbParameter("DB_BRICODSYB_SEQ", groupingCodeKindNo))
        command.Parameters.Add(New OleDbParameter("DB_BRI_COD", groupingCode))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", startDate))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", startDate))

    End Sub

    ''' <summary>
    ''' サービスコード検索タイプTOオブジェクトの生成を行う
    ''' </summary>
    ''' <param name="dataReader">検索行</param>
    ''' <returns>サービスコード検索タイプオブジェクト</returns>
    ''' <remarks></remarks>
    Private Function AssembleServiceCodeSearchType(ByVal dataReader As IDataReader) As ServiceCodeSearchType

        ' CStr(...).Trim() strips surrounding spaces from the code, so a padded value such as "11
        ' " becomes "11". CStr on a DBNull value throws InvalidCastException, while the name
        ' column goes through DBUtil.ToStr instead.
        Return New ServiceCodeSearchType(CStr(dataReader("DB_COD_COD")).Trim(), DBUtil.ToStr(dataReader("DB_CODRYK_KNJ")))

    End Function

End Class
