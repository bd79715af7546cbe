' Fetches the unit-price rows from T0TNK01 that are in effect for a given service month, as
' ServiceUnitPrice objects. Callers get the single instance from GetInstance and pass an open
' connection. FindByServiceMonth builds the SQL, binds the month twice, and maps each row through
' AssembleServiceUnitPrice into a list. An OleDbException is logged with the month and rethrown as
' a DAOException.
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.ControlMaster.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO


''' <summary>
''' 単位数単価マスタDAO
''' </summary>
''' <remarks></remarks>
Public Class ServiceUnitPriceMasterDAO
    Implements IServiceUnitPriceMasterDAO

    ''' <summary>シングルトンパターン用インスタンス</summary>
    Private Shared singleton As ServiceUnitPriceMasterDAO

    ''' <summary>
    ''' The shared constructor creates the only instance before first use. The private constructor
    ''' prevents any other instance.
    ''' </summary>
    Shared Sub New()
        singleton = New ServiceUnitPriceMasterDAO
    End Sub

    ''' <summary>
    ''' インスタンス取得メソッド
    ''' </summary>
    ''' <returns>シングルトンパターンのインスタンス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetInstance() As ServiceUnitPriceMasterDAO

        Return singleton

    End Function


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()

    End Sub


    ''' <summary>
    ''' サービス提供年月による単位数単価マスタの検索を行う
    ''' </summary>
    ''' <param name="con">データベースコネクション</param>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <returns>単位数単価TOのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindByServiceMonth(ByRef con As IDbConnection, ByVal serviceYmm As String) As IList Implements IServiceUnitPriceMasterDAO.FindByServiceMonth

        ' unitPrice only carries each assembled row to list.Add.
        Dim unitPrice As ServiceUnitPrice = Nothing
        Dim sql As String = CreateFindByServiceMonthSql()

        Try
            ' The command is not disposed here; only the reader is released, through its Using
            ' block.
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            SetFindByServiceMonthParameters(command, serviceYmm)

            Using dataReader As IDataReader = command.ExecuteReader()
                Dim list As IList = New ArrayList

                ' A month that matches no rows returns an empty list.
                While dataReader.Read()
                    unitPrice = AssembleServiceUnitPrice(dataReader)
                    list.Add(unitPrice)
                End While
                dataReader.Close()

                Return list
            End Using
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, New String() {serviceYmm})
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function

    ''' <summary>
    ''' 単位数単価マスタ検索SQL生成メソッド
    ''' </summary>
    ''' <returns>単位数単価マスタ検索SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateFindByServiceMonthSql() As String

        Dim builder As New StringBuilder
        builder.Append("SELECT *  ")
        builder.Append("FROM ")
        builder.Append("    T0TNK01 ")
        builder.Append("WHERE ")
        ' A row applies when its start month is at or before the given month and its end month is
        ' at or after it. Results are ordered by DB_SVSSYU_COD and then DB_TIK_KBN, so rows for
        ' the same code stay together.
        builder.Append("    DB_TKYSTA_YMM <= ? ")
        builder.Append("    AND DB_TKYEND_YMM >= ? ")
        builder.Append("ORDER BY ")
        builder.Append("    DB_SVSSYU_COD, DB_TIK_KBN")

        Return builder.ToString

    End Function

    ''' <summary>
    ''' 単位数単価マスタ検索パラメータを設定する
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <remarks></remarks>
    Private Sub SetFindByServiceMonthParameters(ByRef command As IDbCommand, ByVal serviceYmm As String)

        ' The placeholders are positional, so this order must match the two '?' marks in the SQL.
        ' The same month fills both.
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", serviceYmm))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", serviceYmm))

    End Sub

    ''' <summary>
    ''' 単位数単価TOオブジェクトの生成を行う
    ''' </summary>
    ''' <param name="dataReader">検索行</param>
    ''' <returns>単位数単価オブジェクト</returns>
    ''' <remarks></remarks>
    Private Function AssembleServiceUnitPrice(ByVal dataReader As IDataReader) As ServiceUnitPrice

        ' CInt throws InvalidCastException on DBNull. If DB_TNI_TNK holds a fractional value, CInt
        ' rounds ties to even, so 10.5 becomes 10 and 11.5 becomes 12.
        Return New ServiceUnitPrice(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")), DBUtil.ToStr(dataReader("DB_TIK_KBN")), CInt(dataReader("DB_TNI_TNK")))

    End Function

End Class
