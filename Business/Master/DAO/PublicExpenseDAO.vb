Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.Master.TO
Imports Util.Logger
Imports Util.Resource

Namespace Master.DAO

    ''' <summary>
    ''' 公費マスタDAO（T0KHI01：公費、T0KHI02：公費適用サービス種類）
    ''' </summary>
    ''' <remarks>
    ''' OleDbException はログに書き、EKD002 の DAOException にして投げる。
    ''' 公費適用サービス種類は、公費の法別番号と適用開始年月で書き込む。
    ''' </remarks>
    Public Class PublicExpenseDAO

        ''' <summary>シングルトンパターン用インスタンス</summary>
        Private Shared singleton As New PublicExpenseDAO()

        ''' <summary>
        ''' インスタンス取得メソッド
        ''' </summary>
        ''' <returns>シングルトンパターンのインスタンス</returns>
        Public Shared Function GetInstance() As PublicExpenseDAO
            ' Returns the one instance built at type initialisation; the class keeps no instance
            ' fields, so it carries no state between calls.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 全ての公費を返す（優先順位、法別番号、適用開始年月の順）
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <returns>PublicExpense の一覧（公費適用サービス種類は持たない）</returns>
        Public Function FindAllPublicExpenses(ByRef con As IDbConnection) As IList
            ' Rows are sorted by priority first, so callers see the list in priority order; law
            ' number and start month only break ties.
            Return FindPublicExpenses(con, "SELECT * FROM T0KHI01 ORDER BY DB_YSN_SEQ, DB_HBT_BAN, DB_TKYSTA_YMM")
        End Function

        ''' <summary>
        ''' 法別番号ごとに適用開始年月の最も新しい公費を返す（優先順位、法別番号の順）
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <returns>PublicExpense の一覧（公費適用サービス種類は持たない）</returns>
        Public Function FindRecentPublicExpenses(ByRef con As IDbConnection) As IList
            ' The derived table gives each law number its largest start month, and joining on both
            ' law number and start month keeps only the row holding that latest month. Example: a
            ' law number with start months A and B, where B sorts later, yields only the B row.
            Dim builder As New StringBuilder
            builder.Append("SELECT * FROM T0KHI01, ")
            builder.Append("(SELECT DB_HBT_BAN AS HBT_BAN, MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM FROM T0KHI01 GROUP BY DB_HBT_BAN) ")
            builder.Append("WHERE DB_HBT_BAN = HBT_BAN AND DB_TKYSTA_YMM = TKYSTA_YMM ")
            builder.Append("ORDER BY DB_YSN_SEQ, DB_HBT_BAN")
            Return FindPublicExpenses(con, builder.ToString)
        End Function

        ''' <summary>
        ''' 1件の公費を、公費適用サービス種類（サービス種類コード順）とともに返す
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月（yyyyMM）</param>
        ''' <returns>公費</returns>
        ''' <exception cref="Global.DAO.EntityNotFoundException">該当する公費が無いとき</exception>
        Public Function FindPublicExpense(ByRef con As IDbConnection, ByVal lawNo As String, ByVal startMonth As String) As PublicExpense
            ' sql is reassigned before the second query, so the Catch logs whichever statement was
            ' running when it failed.
            Dim sql As String = "SELECT * FROM T0KHI01 WHERE DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ?"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
                command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
                Dim reader As IDataReader = command.ExecuteReader()
                ' With no header row, the reader and command are released and
                ' EntityNotFoundException is thrown; it is not an OleDbException, so it leaves the
                ' method as it is instead of being wrapped as EKD002.
                If Not reader.Read() Then
                    reader.Close()
                    command.Dispose()
                    Throw New Global.DAO.EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD010").GetMessage())
                End If
                Dim publicExpense As PublicExpense = AssemblePublicExpense(reader)
                ' Closing here lets the same command, with its two parameters still attached, be
                ' executed again for the service rows.
                reader.Close()

                ' The service query keeps the same two placeholders in the same order, so the law
                ' number and start month parameters already on the command bind again without
                ' being re-added.
                sql = "SELECT * FROM T0KHI02 WHERE DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ? ORDER BY DB_SVSSYU_COD"
                command.CommandText = sql
                reader = command.ExecuteReader()
                While reader.Read()
                    Dim service As New PublicExpenseService()
                    ' Law number and start month come from the arguments rather than the row; they
                    ' equal the row's values because the WHERE matched on them.
                    service.SetLawNo(lawNo)
                    service.SetStartMonth(startMonth)
                    service.SetServiceKindCode(Global.DAO.DBUtil.ToStr(reader("DB_SVSSYU_COD")))
                    ' Each flag column becomes True only for "1" (see IsOn).
                    service.SetDetails(IsOn(reader("DB_MSI_KBN")))
                    service.SetUrgent(IsOn(reader("DB_KNK_KBN")))
                    service.SetSpecificMedical(IsOn(reader("DB_TKTSRY_KBN")))
                    service.SetMeal(IsOn(reader("DB_SKJ_KBN")))
                    service.SetSpecificEntrance(IsOn(reader("DB_TKTNYS_KBN")))
                    ' Services are appended in DB_SVSSYU_COD order; if no rows match, nothing is
                    ' added and the header is still returned.
                    publicExpense.AddPublicExpenseService(service)
                End While
                reader.Close()
                command.Dispose()
                Return publicExpense
            Catch ex As OleDbException
                ' Both key values are logged with the statement that failed.
                LogUtil.WriteLog(ex, sql, New String() {lawNo, startMonth})
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function

        ''' <summary>
        ''' 公費と公費適用サービス種類を登録する
        ''' </summary>
        ''' <param name="tx">データベーストランザクション</param>
        ''' <param name="publicExpense">登録する公費</param>
        Public Sub InsertPublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As PublicExpense)
            Dim builder As New StringBuilder
            ' The column order mirrors the parameter order in ExecuteHeader: seven value columns,
            ' then DB_SKJFK_KBN (insert only), then the two key columns last. Changing one without
            ' the other shifts values into the wrong columns, because OleDb binds "?" by position.
            builder.Append("INSERT INTO T0KHI01 (DB_TKYEND_YMM, DB_YSN_SEQ, DB_KHIRYK_KNJ, DB_KHINAM_KNJ, DB_KYF_PER, DB_HNNFTN_KBN, ")
            builder.Append("DB_SHOTNDK_KBN, DB_SKJFK_KBN, DB_HBT_BAN, DB_TKYSTA_YMM) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            ' The header is written first and then the services, both on the caller's transaction,
            ' so the caller's commit or rollback covers them as one unit.
            ExecuteHeader(tx, builder.ToString, publicExpense, True)
            InsertPublicExpenseServices(tx, publicExpense)
        End Sub

        ''' <summary>
        ''' 公費を更新し、公費適用サービス種類を入れ替える
        ''' </summary>
        ''' <param name="tx">データベーストランザクション</param>
        ''' <param name="publicExpense">更新する公費（法別番号と適用開始年月がキー）</param>
        Public Sub UpdatePublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As PublicExpense)
            Dim builder As New StringBuilder
            ' DB_SKJFK_KBN is not in the SET list, so the undeletable flag keeps the value written
            ' at insert time.
            builder.Append("UPDATE T0KHI01 SET DB_TKYEND_YMM = ?, DB_YSN_SEQ = ?, DB_KHIRYK_KNJ = ?, DB_KHINAM_KNJ = ?, DB_KYF_PER = ?, ")
            builder.Append("DB_HNNFTN_KBN = ?, DB_SHOTNDK_KBN = ? WHERE DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ?")
            ' Passing False drops the DB_SKJFK_KBN parameter, so nine values match the nine
            ' placeholders.
            ExecuteHeader(tx, builder.ToString, publicExpense, False)
            ' Services are replaced rather than merged: every existing row for the key is deleted
            ' and the current list is re-inserted, so an empty list removes them all.
            DeletePublicExpenseServices(tx, publicExpense)
            InsertPublicExpenseServices(tx, publicExpense)
        End Sub

        ''' <summary>
        ''' 公費と公費適用サービス種類を削除する
        ''' </summary>
        ''' <param name="tx">データベーストランザクション</param>
        ''' <param name="publicExpense">削除する公費（法別番号と適用開始年月がキー）</param>
        Public Sub DeletePublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As PublicExpense)
            ' Service rows are deleted before their header; both deletes are keyed on law number
            ' and start month within the same transaction.
            DeletePublicExpenseServices(tx, publicExpense)
            ExecuteByKey(tx, "DELETE FROM T0KHI01 WHERE DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ?", publicExpense)
        End Sub

        ''' <summary>
        ''' 公費の一覧を検索する
        ''' </summary>
        Private Function FindPublicExpenses(ByRef con As IDbConnection, ByVal sql As String) As IList
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' Each row becomes a header-only PublicExpense; services are loaded only by
                ' FindPublicExpense.
                Dim list As IList = New ArrayList()
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    list.Add(AssemblePublicExpense(reader))
                End While
                reader.Close()
                command.Dispose()
                Return list
            Catch ex As OleDbException
                ' These queries have no parameters, so Nothing is logged in their place.
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function

        ''' <summary>
        ''' 公費の登録または更新を実行する（キーの2つは最後に渡す）
        ''' </summary>
        Private Sub ExecuteHeader(ByRef tx As IDbTransaction, ByVal sql As String, ByVal publicExpense As PublicExpense, ByVal isInsert As Boolean)
            Try
                ' The command is created on the transaction's connection and enlisted in the
                ' transaction before it runs.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                ' Parameters are added in the exact order of the "?" placeholders in both the
                ' INSERT and the UPDATE text; the names play no part in binding.
                command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", publicExpense.GetEndMonth()))
                command.Parameters.Add(New OleDbParameter("DB_YSN_SEQ", publicExpense.GetPriority()))
                command.Parameters.Add(New OleDbParameter("DB_KHIRYK_KNJ", publicExpense.GetName()))
                command.Parameters.Add(New OleDbParameter("DB_KHINAM_KNJ", publicExpense.GetFullName()))
                command.Parameters.Add(New OleDbParameter("DB_KYF_PER", publicExpense.GetBenefitsRate()))
                command.Parameters.Add(New OleDbParameter("DB_HNNFTN_KBN", ToKbn(publicExpense.IsBurden())))
                command.Parameters.Add(New OleDbParameter("DB_SHOTNDK_KBN", ToKbn(publicExpense.IsOnlyLifeInsuranceWithPublicExpense())))
                ' Only the INSERT lists DB_SKJFK_KBN, so adding it on update would push the key
                ' values off by one.
                If isInsert Then
                    command.Parameters.Add(New OleDbParameter("DB_SKJFK_KBN", ToKbn(publicExpense.IsUndeletable())))
                End If
                ' Keys go last in both statements: at the end of VALUES for insert and in the
                ' WHERE clause for update.
                command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo()))
                command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth()))
                command.ExecuteNonQuery()
                command.Dispose()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, publicExpense)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 公費適用サービス種類を、公費の法別番号と適用開始年月で登録する
        ''' </summary>
        Private Sub InsertPublicExpenseServices(ByRef tx As IDbTransaction, ByVal publicExpense As PublicExpense)
            Dim builder As New StringBuilder
            builder.Append("INSERT INTO T0KHI02 (DB_HBT_BAN, DB_TKYSTA_YMM, DB_SVSSYU_COD, DB_MSI_KBN, DB_KNK_KBN, DB_TKTSRY_KBN, DB_SKJ_KBN, DB_TKTNYS_KBN) ")
            builder.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?)")
            Dim sql As String = builder.ToString
            Try
                ' One command serves every service row; its parameters are cleared and re-added on
                ' each pass, so exactly eight values bind per execution.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                ' An empty service list runs no INSERT.
                For Each service As PublicExpenseService In publicExpense.GetPublicExpenseServices()
                    command.Parameters.Clear()
                    ' Every service row takes the header's law number and start month, not any key
                    ' stored on the service itself.
                    command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo()))
                    command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth()))
                    command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", service.GetServiceKindCode()))
                    command.Parameters.Add(New OleDbParameter("DB_MSI_KBN", ToKbn(service.IsDetails())))
                    command.Parameters.Add(New OleDbParameter("DB_KNK_KBN", ToKbn(service.IsUrgent())))
                    command.Parameters.Add(New OleDbParameter("DB_TKTSRY_KBN", ToKbn(service.IsSpecificMedical())))
                    command.Parameters.Add(New OleDbParameter("DB_SKJ_KBN", ToKbn(service.IsMeal())))
                    command.Parameters.Add(New OleDbParameter("DB_TKTNYS_KBN", ToKbn(service.IsSpecificEntrance())))
                    command.ExecuteNonQuery()
                Next
                command.Dispose()
            Catch ex As OleDbException
                ' The whole PublicExpense is logged, since the row being written when the error
                ' occurred is not tracked.
                LogUtil.WriteLog(ex, sql, publicExpense)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 公費の公費適用サービス種類を全て削除する
        ''' </summary>
        Private Sub DeletePublicExpenseServices(ByRef tx As IDbTransaction, ByVal publicExpense As PublicExpense)
            ' Removes all service rows for the header's key; finding no matching rows is not an
            ' error.
            ExecuteByKey(tx, "DELETE FROM T0KHI02 WHERE DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ?", publicExpense)
        End Sub

        ''' <summary>
        ''' 法別番号と適用開始年月を条件に SQL を実行する
        ''' </summary>
        Private Sub ExecuteByKey(ByRef tx As IDbTransaction, ByVal sql As String, ByVal publicExpense As PublicExpense)
            ' Both DELETEs use this method, so each statement must contain exactly two
            ' placeholders: law number, then start month.
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo()))
                command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth()))
                ' The affected row count is ignored, so deleting a key that does not exist
                ' completes silently.
                command.ExecuteNonQuery()
                command.Dispose()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, publicExpense)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 検索行から公費を組み立てる
        ''' </summary>
        Private Function AssemblePublicExpense(ByVal reader As IDataReader) As PublicExpense
            ' Every T0KHI01 column is read by name, so the reader must come from a SELECT * or
            ' otherwise include all of these columns.
            Dim publicExpense As New PublicExpense()
            publicExpense.SetLawNo(Global.DAO.DBUtil.ToStr(reader("DB_HBT_BAN")))
            publicExpense.SetStartMonth(Global.DAO.DBUtil.ToStr(reader("DB_TKYSTA_YMM")))
            publicExpense.SetEndMonth(Global.DAO.DBUtil.ToStr(reader("DB_TKYEND_YMM")))
            ' Priority and benefits rate are read as Short.
            publicExpense.SetPriority(Global.DAO.DBUtil.ToShort(reader("DB_YSN_SEQ")))
            publicExpense.SetName(Global.DAO.DBUtil.ToStr(reader("DB_KHIRYK_KNJ")))
            publicExpense.SetFullName(Global.DAO.DBUtil.ToStr(reader("DB_KHINAM_KNJ")))
            publicExpense.SetBenefitsRate(Global.DAO.DBUtil.ToShort(reader("DB_KYF_PER")))
            publicExpense.SetBurden(IsOn(reader("DB_HNNFTN_KBN")))
            publicExpense.SetOnlyLifeInsuranceWithPublicExpense(IsOn(reader("DB_SHOTNDK_KBN")))
            publicExpense.SetUndeletable(IsOn(reader("DB_SKJFK_KBN")))
            Return publicExpense
        End Function

        ''' <summary>区分値 "1" を True にする</summary>
        Private Shared Function IsOn(ByVal value As Object) As Boolean
            ' Only the exact string "1" counts as on; "0", blank or any other value reads as
            ' False.
            Return Global.DAO.DBUtil.ToStr(value) = "1"
        End Function

        ''' <summary>True を区分値 "1"、False を "0" にする</summary>
        Private Shared Function ToKbn(ByVal value As Boolean) As String
            ' This is the inverse of IsOn for writing: every Boolean is stored as "1" or "0".
            Return If(value, "1", "0")
        End Function

    End Class

End Namespace
