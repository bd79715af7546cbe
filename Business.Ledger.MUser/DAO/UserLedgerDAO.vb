#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Imports System.Data.OleDb
Imports DAO
Imports Util.Logger
Imports Util.Resource
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser.TO

Namespace DAO

    ''' <summary>
    ''' 利用者台帳DAO。利用者（T2RYS01）と、利用者連番で結ばれた要介護認定（T2RYS02）、保険給付（T2RYS03）、
    ''' 公費（T2RYS04）、サービス（T2RYS05）、食費・居住費（T2RYS06）、社会福祉法人等軽減（T2RYS07）、
    ''' 住所地特例（T2RYS08）を読み書きします。
    ''' </summary>
    Public Class UserLedgerDAO
        Implements IUserLedgerDAO

        ''' <summary>利用者連番で結ばれた表</summary>
        Private Shared ReadOnly recordTables As String() = {"T2RYS02", "T2RYS03", "T2RYS04", "T2RYS05", "T2RYS06", "T2RYS07", "T2RYS08"}

        ''' <summary>UserLedgerDAOのインスタンス</summary>
        Private Shared singleton As UserLedgerDAO = New UserLedgerDAO()

        ''' <summary>
        ''' インスタンスを返します。
        ''' </summary>
        ''' <returns>UserLedgerDAOのインスタンス</returns>
        Public Shared Function GetInstance() As UserLedgerDAO
            ' There is one shared instance. The class has no instance fields, so concurrent
            ' callers share nothing but the read-only table list.
            Return singleton
        End Function

        ''' <summary>
        ''' 外部からのインスタンス生成を防ぎます。
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 利用者とその全ての情報を登録します。
        ''' </summary>
        Public Sub InsertUser(ByRef trn As IDbTransaction, ByVal user As User) Implements IUserLedgerDAO.InsertUser
            ' The sequence number is not generated here; it comes from user.GetSeqNo(), so the
            ' caller must set it before calling. The parent row is written first.
            Execute(trn, "INSERT INTO T2RYS01 (DB_RYS_SEQ, DB_HHK_BAN, DB_PWI_BAN) VALUES (?, ?, ?)",
                New OleDbParameter("DB_RYS_SEQ", user.GetSeqNo()),
                New OleDbParameter("DB_HHK_BAN", user.GetInsuredNo()),
                New OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo()))
            ' Child rows are written only after the parent row, all with the same sequence number.
            ' If any insert fails, a DAOException is thrown, and rolling back the transaction is
            ' left to the caller.
            InsertUserRecords(trn, user)
        End Sub

        ''' <summary>
        ''' 利用者の被保険者番号と保険者番号を更新し、その全ての情報を削除してから登録し直します。
        ''' </summary>
        Public Sub UpdateUser(ByRef trn As IDbTransaction, ByVal user As User) Implements IUserLedgerDAO.UpdateUser
            ' The sequence number is only the WHERE key and is never changed, so child rows stay
            ' linked to it. Parameters follow the ? order, which is why DB_RYS_SEQ comes last here
            ' but first in the INSERT.
            Execute(trn, "UPDATE T2RYS01 SET DB_HHK_BAN = ?, DB_PWI_BAN = ? WHERE DB_RYS_SEQ = ?",
                New OleDbParameter("DB_HHK_BAN", user.GetInsuredNo()),
                New OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo()),
                New OleDbParameter("DB_RYS_SEQ", user.GetSeqNo()))
            ' Updating replaces rather than merges. All seven child tables are cleared for this
            ' sequence number and rewritten from the user object, so a list left empty on the
            ' object ends up with no rows.
            DeleteUserRecords(trn, user)
            InsertUserRecords(trn, user)
        End Sub

        ''' <summary>
        ''' 利用者とその全ての情報を削除します。
        ''' </summary>
        Public Sub DeleteUser(ByRef trn As IDbTransaction, ByVal user As User) Implements IUserLedgerDAO.DeleteUser
            ' Child rows are removed before the parent row, which is the reverse of the InsertUser
            ' order.
            DeleteUserRecords(trn, user)
            Execute(trn, "DELETE FROM T2RYS01 WHERE DB_RYS_SEQ = ?", New OleDbParameter("DB_RYS_SEQ", user.GetSeqNo()))
        End Sub

        Public Function FindAllUsers(ByRef con As IDbConnection) As IList Implements IUserLedgerDAO.FindAllUsers
            ' Only the T2RYS01 columns are filled. Child lists are loaded separately through the
            ' FindUser* methods, using the returned sequence number.
            Return Find(con, "SELECT * FROM T2RYS01 ORDER BY DB_RYS_SEQ", AddressOf AssembleUser)
        End Function

        Public Function FindAllListViewUsers(ByRef con As IDbConnection) As IList Implements IUserLedgerDAO.FindAllListViewUsers
            ' These are the same rows as FindAllUsers, sorted by insurer number and then insured
            ' number for list display.
            Return Find(con, "SELECT * FROM T2RYS01 ORDER BY DB_PWI_BAN, DB_HHK_BAN", AddressOf AssembleUser)
        End Function

        Public Function GetPrintUsers(ByRef con As IDbConnection, ByVal userChoiceFlag As Boolean, ByVal jyohoYMD As String, ByVal userCareState As UserCareState, ByVal hokensyaNo As String, ByVal benefitRate As Short) As IList Implements IUserLedgerDAO.GetPrintUsers
            ' When no filter is requested, the remaining arguments are ignored, so userCareState
            ' may be Nothing. When the filter is requested, userCareState is dereferenced and must
            ' be set.
            If Not userChoiceFlag Then
                Return GetPrintUsers(con, jyohoYMD)
            End If
            ' The seven parameters fill the seven ? in the filtered SQL, in this order: the date
            ' twice for the care-state period, the care-state code, the insurer number, the date
            ' twice for the benefit period, and the benefit rate. The repeated names do not matter
            ' because binding is positional, but reordering these lines would bind values to the
            ' wrong columns.
            Return Find(con, CreateGetPrintUsersSql(True), AddressOf AssembleUser,
                New OleDbParameter("DB_TKYSTA_YMD", jyohoYMD),
                New OleDbParameter("DB_TKYEND_YMD", jyohoYMD),
                New OleDbParameter("DB_YKGJTI_KBN", userCareState.GetCareStateCode()),
                New OleDbParameter("DB_PWI_BAN", hokensyaNo),
                New OleDbParameter("DB_TKYSTA_YMD", jyohoYMD),
                New OleDbParameter("DB_TKYEND_YMD", jyohoYMD),
                New OleDbParameter("DB_KYF_PER", benefitRate))
        End Function

        Public Function GetPrintUsers(ByRef con As IDbConnection, ByVal jyohoYMD As String) As IList Implements IUserLedgerDAO.GetPrintUsers
            ' The unfiltered SQL has only the two date placeholders of the T2RYS02 subquery. A
            ' user matches when some care-state row has start <= jyohoYMD <= end, compared as
            ' strings.
            Return Find(con, CreateGetPrintUsersSql(False), AddressOf AssembleUser,
                New OleDbParameter("DB_TKYSTA_YMD", jyohoYMD),
                New OleDbParameter("DB_TKYEND_YMD", jyohoYMD))
        End Function

        Public Function GetUsePublicExpensesCount(ByRef con As IDbConnection, ByVal lawNo As String) As Integer Implements IUserLedgerDAO.GetUsePublicExpensesCount
            ' The IN subquery makes a user count once, even when the user has several T2RYS04 rows
            ' with the same law number.
            Return ReadInteger(con, "SELECT COUNT(*) AS CNT FROM T2RYS01 WHERE DB_RYS_SEQ IN (SELECT DB_RYS_SEQ FROM T2RYS04 WHERE DB_HBT_BAN = ?)",
                New OleDbParameter("DB_HBT_BAN", lawNo))
        End Function

        Public Function GetAllUserCount(ByRef con As IDbConnection) As Integer Implements IUserLedgerDAO.GetAllUserCount
            ' This counts parent rows only. With no users, COUNT still returns one row, holding 0.
            Return ReadInteger(con, "SELECT COUNT(*) AS CNT FROM T2RYS01")
        End Function

        Public Function GetUserCount(ByRef con As IDbConnection, ByVal insuranceNo As String) As Integer Implements IUserLedgerDAO.GetUserCount
            ' DB_PWI_BAN is matched exactly, so the insurer number must be passed in the same form
            ' as it is stored.
            Return ReadInteger(con, "SELECT COUNT(*) AS CNT FROM T2RYS01 WHERE DB_PWI_BAN = ?", New OleDbParameter("DB_PWI_BAN", insuranceNo))
        End Function

        Public Function GetUserCount(ByRef con As IDbConnection, ByVal office As Office) As Integer Implements IUserLedgerDAO.GetUserCount
            ' This counts T2RYS05 rows for the office number. InsertUserRecords writes at most one
            ' T2RYS05 row per user, so for rows written here the count equals the number of users.
            Return ReadInteger(con, "SELECT COUNT(*) AS CNT FROM T2RYS05 WHERE DB_JGY_BAN = ?", New OleDbParameter("DB_JGY_BAN", office.GetOfficeNo()))
        End Function

        Public Function GetUserAdressCount(ByRef con As IDbConnection, ByVal insuranceNo As String) As Integer Implements IUserLedgerDAO.GetUserAdressCount
            ' DISTINCT is needed because a user can have several T2RYS08 rows with the same
            ' facility insurer number, one per period. A plain COUNT(*) would count that user once
            ' per row.
            Return ReadInteger(con, "SELECT COUNT(DISTINCT DB_RYS_SEQ) AS CNT FROM T2RYS08 WHERE DB_SSZPWI_BAN = ?", New OleDbParameter("DB_SSZPWI_BAN", insuranceNo))
        End Function

        Public Function GetUserSocialWelfareReductionsCount(ByRef con As IDbConnection, ByVal insuranceNo As String) As Integer Implements IUserLedgerDAO.GetUserSocialWelfareReductionsCount
            ' Both conditions apply: the user's own insurer number must match, and the user needs
            ' at least one T2RYS07 row. The reduction's period dates are not checked.
            Return ReadInteger(con, "SELECT COUNT(*) AS CNT FROM T2RYS01 WHERE DB_PWI_BAN = ? AND DB_RYS_SEQ IN (SELECT DB_RYS_SEQ FROM T2RYS07)",
                New OleDbParameter("DB_PWI_BAN", insuranceNo))
        End Function

        Public Function GetMaxSeqNo(ByRef con As IDbConnection) As Integer Implements IUserLedgerDAO.GetMaxSeqNo
            ' On an empty table, MAX yields one row containing NULL rather than no row.
            ' ReadInteger converts that row like any other value.
            Return ReadInteger(con, "SELECT MAX(DB_RYS_SEQ) AS MAX_SEQ FROM T2RYS01")
        End Function

        Public Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal insuredNo As String, ByVal insuranceNo As String) As User Implements IUserLedgerDAO.FindByPrimaryKey
            Dim users As IList = Find(con, "SELECT * FROM T2RYS01 WHERE DB_HHK_BAN = ? AND DB_PWI_BAN = ?", AddressOf AssembleUser,
                New OleDbParameter("DB_HHK_BAN", insuredNo),
                New OleDbParameter("DB_PWI_BAN", insuranceNo))
            ' No match raises EntityNotFoundException with message EKD010 instead of returning
            ' Nothing.
            If users.Count = 0 Then
                Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD010").GetMessage())
            End If
            ' If several rows share the two numbers, only the first row the database returns is
            ' used. The query has no ORDER BY.
            Return CType(users(0), User)
        End Function

        Public Function FindUserCareStates(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserCareStates
            ' Rows for the sequence number come back in start-date order, or as an empty list when
            ' the user has none.
            Return FindBySeqNo(con, "T2RYS02", seqNo, AddressOf AssembleUserCareState)
        End Function

        Public Function FindUserInsurances(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserInsurances
            Return FindBySeqNo(con, "T2RYS03", seqNo, AddressOf AssembleUserInsurance)
        End Function

        Public Function FindUserPublicExpenses(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserPublicExpenses
            Return FindBySeqNo(con, "T2RYS04", seqNo, AddressOf AssembleUserPublicExpense)
        End Function

        Public Function FindUserService(ByRef con As IDbConnection, ByVal seqNo As Integer) As UserService Implements IUserLedgerDAO.FindUserService
            ' T2RYS05 is queried without FindBySeqNo because that helper orders by DB_TKYSTA_YMD,
            ' and the INSERT into T2RYS05 sets no start date.
            Dim services As IList = Find(con, "SELECT * FROM T2RYS05 WHERE DB_RYS_SEQ = ?", AddressOf AssembleUserService, New OleDbParameter("DB_RYS_SEQ", seqNo))
            If services.Count = 0 Then
                Return Nothing
            End If
            ' Only the first row is returned, and InsertUserRecords writes at most one.
            Return CType(services(0), UserService)
        End Function

        Public Function FindUserFoodResidenceCosts(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserFoodResidenceCosts
            Return FindBySeqNo(con, "T2RYS06", seqNo, AddressOf AssembleUserFoodResidenceCost)
        End Function

        Public Function FindUserSocialWelfareReductons(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserSocialWelfareReductons
            Return FindBySeqNo(con, "T2RYS07", seqNo, AddressOf AssembleUserSocialWelfareReduction)
        End Function

        Public Function FindUserJusyochiInfos(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserJusyochiInfos
            Return FindBySeqNo(con, "T2RYS08", seqNo, AddressOf AssembleUserJusyochi)
        End Function

        ''' <summary>
        ''' 利用者の全ての情報を利用者連番で登録します。
        ''' </summary>
        Private Sub InsertUserRecords(ByRef trn As IDbTransaction, ByVal user As User)
            ' Every child row is keyed by this one value. It is read once so that all seven tables
            ' get the same number.
            Dim seqNo As Integer = user.GetSeqNo()
            ' Each list is iterated directly, so the getters must return a collection, empty when
            ' there are no entries, and not Nothing.
            For Each state As UserCareState In user.GetUserCareStates()
                Execute(trn, "INSERT INTO T2RYS02 (DB_RYS_SEQ, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_YKGJTI_KBN) VALUES (?, ?, ?, ?)",
                    New OleDbParameter("DB_RYS_SEQ", seqNo), New OleDbParameter("DB_TKYSTA_YMD", state.GetStartDate()),
                    New OleDbParameter("DB_TKYEND_YMD", state.GetEndDate()), New OleDbParameter("DB_YKGJTI_KBN", state.GetCareStateCode()))
            Next
            For Each insurance As UserInsurance In user.GetUserInsurances()
                Execute(trn, "INSERT INTO T2RYS03 (DB_RYS_SEQ, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_KYF_PER) VALUES (?, ?, ?, ?)",
                    New OleDbParameter("DB_RYS_SEQ", seqNo), New OleDbParameter("DB_TKYSTA_YMD", insurance.GetStartDate()),
                    New OleDbParameter("DB_TKYEND_YMD", insurance.GetEndDate()), New OleDbParameter("DB_KYF_PER", insurance.GetBenefitRate()))
            Next
            For Each publicExpense As UserPublicExpense In user.GetUserPublicExpenses()
                Execute(trn, "INSERT INTO T2RYS04 (DB_RYS_SEQ, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_HBT_BAN) VALUES (?, ?, ?, ?)",
                    New OleDbParameter("DB_RYS_SEQ", seqNo), New OleDbParameter("DB_TKYSTA_YMD", publicExpense.GetStartDate()),
                    New OleDbParameter("DB_TKYEND_YMD", publicExpense.GetEndDate()), New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo()))
            Next
            ' The service is single and optional. Nothing means no T2RYS05 row is written, and
            ' FindUserService later reports that case as Nothing.
            If Not user.GetUserService() Is Nothing Then
                Execute(trn, "INSERT INTO T2RYS05 (DB_RYS_SEQ, DB_JGY_BAN) VALUES (?, ?)",
                    New OleDbParameter("DB_RYS_SEQ", seqNo), New OleDbParameter("DB_JGY_BAN", user.GetUserService().GetOfficeNo()))
            End If
            For Each cost As UserFoodResidenceCost In user.GetUserFoodResidenceCosts()
                Execute(trn, "INSERT INTO T2RYS06 (DB_RYS_SEQ, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_SYKHI_GAK, DB_KYJHI_GAK) VALUES (?, ?, ?, ?, ?)",
                    New OleDbParameter("DB_RYS_SEQ", seqNo), New OleDbParameter("DB_TKYSTA_YMD", cost.GetStartDate()),
                    New OleDbParameter("DB_TKYEND_YMD", cost.GetEndDate()), New OleDbParameter("DB_SYKHI_GAK", cost.GetFoodCost()),
                    New OleDbParameter("DB_KYJHI_GAK", cost.GetResidenceCost()))
            Next
            For Each reduction As UserSocialWelfareReduction In user.GetUserSocialWelfareReductions()
                Execute(trn, "INSERT INTO T2RYS07 (DB_RYS_SEQ, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_KGN_PER) VALUES (?, ?, ?, ?)",
                    New OleDbParameter("DB_RYS_SEQ", seqNo), New OleDbParameter("DB_TKYSTA_YMD", reduction.GetStartDate()),
                    New OleDbParameter("DB_TKYEND_YMD", reduction.GetEndDate()), New OleDbParameter("DB_KGN_PER", reduction.GetReductionRate()))
            Next
            For Each jusyochi As UserJusyochi In user.GetUserJusyochiInfos()
                Execute(trn, "INSERT INTO T2RYS08 (DB_RYS_SEQ, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_SSZPWI_BAN) VALUES (?, ?, ?, ?)",
                    New OleDbParameter("DB_RYS_SEQ", seqNo), New OleDbParameter("DB_TKYSTA_YMD", jusyochi.GetStartDate()),
                    New OleDbParameter("DB_TKYEND_YMD", jusyochi.GetEndDate()), New OleDbParameter("DB_SSZPWI_BAN", jusyochi.GetInsuranceNo()))
            Next
        End Sub

        ''' <summary>
        ''' 利用者の全ての情報を利用者連番で削除します。
        ''' </summary>
        Private Sub DeleteUserRecords(ByRef trn As IDbTransaction, ByVal user As User)
            ' Table names come from the fixed recordTables array and are concatenated into the
            ' SQL, because a ? parameter can stand only for a value, not a table name. The array
            ' must list the same tables that InsertUserRecords writes, or an update would leave
            ' old rows or duplicate rows behind.
            For Each table As String In recordTables
                Execute(trn, "DELETE FROM " & table & " WHERE DB_RYS_SEQ = ?", New OleDbParameter("DB_RYS_SEQ", user.GetSeqNo()))
            Next
        End Sub

        ''' <summary>
        ''' 印刷対象の利用者を検索するSQLを作成します。
        ''' </summary>
        ''' <param name="isFiltered">True：要介護状態区分、保険者番号、給付率でも絞り込む</param>
        Private Function CreateGetPrintUsersSql(ByVal isFiltered As Boolean) As String
            Dim strSql As New System.Text.StringBuilder()

            strSql.Append("SELECT * FROM T2RYS01 ")
            strSql.Append("WHERE DB_RYS_SEQ IN (SELECT DB_RYS_SEQ FROM T2RYS02 ")
            strSql.Append("    WHERE DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?")
            If isFiltered Then
                strSql.Append(" AND DB_YKGJTI_KBN = ?) ")
                strSql.Append("AND DB_PWI_BAN = ? ")
                strSql.Append("AND DB_RYS_SEQ IN (SELECT DB_RYS_SEQ FROM T2RYS03 ")
                strSql.Append("    WHERE DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_KYF_PER = ?")
            End If
            ' Both variants sort by insurer number, then insured number.
            strSql.Append(") ORDER BY DB_PWI_BAN, DB_HHK_BAN")

            Return strSql.ToString()
        End Function

        ''' <summary>
        ''' トランザクションの中で更新系のSQLを実行します。
        ''' </summary>
        Private Sub Execute(ByRef trn As IDbTransaction, ByVal strSql As String, ByVal ParamArray parameters As OleDbParameter())
            Try
                ' The command is created on the transaction's connection and given the
                ' transaction. OLE DB rejects a command on a connection with a pending transaction
                ' unless its Transaction is set.
                Dim command As IDbCommand = trn.Connection.CreateCommand()
                command.CommandText = strSql
                command.Transaction = trn
                ' Parameters are added in array order, which must match the ? order in strSql.
                ' Each caller builds new OleDbParameter objects, because one parameter cannot
                ' belong to two commands' collections.
                For Each parameter As OleDbParameter In parameters
                    command.Parameters.Add(parameter)
                Next

                command.ExecuteNonQuery()
                command.Dispose()
            Catch oleEx As OleDbException
                ' Only OleDbException is logged and wrapped as a DAOException with message EKD002.
                ' The transaction is not rolled back here.
                LogUtil.WriteLog(oleEx, strSql, ToLogValues(parameters))
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
            End Try
        End Sub

        ''' <summary>
        ''' 検索SQLを実行し、各行を組み立てたリストを返します。
        ''' </summary>
        Private Function Find(ByRef con As IDbConnection, ByVal strSql As String, ByVal assemble As Func(Of IDataReader, Object), ByVal ParamArray parameters As OleDbParameter()) As IList
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = strSql
                command.Connection = con
                For Each parameter As OleDbParameter In parameters
                    command.Parameters.Add(parameter)
                Next

                Dim result As IList = New ArrayList()
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    ' assemble receives the reader already positioned on the current row. It
                    ' should only read columns and must not call Read itself.
                    result.Add(assemble(dataReader))
                End While
                dataReader.Close()
                command.Dispose()

                Return result
            Catch oleEx As OleDbException
                LogUtil.WriteLog(oleEx, strSql, ToLogValues(parameters))
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
            End Try
        End Function

        ''' <summary>
        ''' 利用者連番で結ばれた表の行を適用開始年月日順に返します。
        ''' </summary>
        Private Function FindBySeqNo(ByRef con As IDbConnection, ByVal table As String, ByVal seqNo As Integer, ByVal assemble As Func(Of IDataReader, Object)) As IList
            ' The table name is concatenated for the same reason as in DeleteUserRecords. Callers
            ' pass only literal table names.
            Return Find(con, "SELECT * FROM " & table & " WHERE DB_RYS_SEQ = ? ORDER BY DB_TKYSTA_YMD", assemble, New OleDbParameter("DB_RYS_SEQ", seqNo))
        End Function

        ''' <summary>
        ''' 集計SQLを実行し、1行目の1列目を整数で返します（NULL は 0）。
        ''' </summary>
        Private Function ReadInteger(ByRef con As IDbConnection, ByVal strSql As String, ByVal ParamArray parameters As OleDbParameter()) As Integer
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = strSql
                command.Connection = con
                For Each parameter As OleDbParameter In parameters
                    command.Parameters.Add(parameter)
                Next

                Dim value As Integer = 0
                ' SingleResult limits the reader to the first result set. Only the first column of
                ' the first row is read, and value stays 0 if no row comes back.
                Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read() Then
                    value = DBUtil.ToInt(dataReader(0))
                End If
                dataReader.Close()
                command.Dispose()

                Return value
            Catch oleEx As OleDbException
                LogUtil.WriteLog(oleEx, strSql, ToLogValues(parameters))
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
            End Try
        End Function

        ''' <summary>
        ''' ログに書くパラメータの値を返します。
        ''' </summary>
        Private Function ToLogValues(ByVal parameters As OleDbParameter()) As String()
            ' Convert.ToString turns the integer and short parameter values into text, so they are
            ' logged alongside the string values.
            Return Array.ConvertAll(parameters, Function(parameter As OleDbParameter) Convert.ToString(parameter.Value))
        End Function

        Private Function AssembleUser(ByVal dataReader As IDataReader) As User
            Dim user As New User()
            ' Only the three T2RYS01 columns are read here; the user's child lists are left
            ' untouched.
            user.SetSeqNo(DBUtil.ToInt(dataReader("DB_RYS_SEQ")))
            user.SetInsuredNo(DBUtil.ToStr(dataReader("DB_HHK_BAN")))
            user.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            Return user
        End Function

        Private Function AssembleUserCareState(ByVal dataReader As IDataReader) As UserCareState
            Dim state As New UserCareState()
            ' Dates stay as strings. GetPrintUsers compares them as text, so they must keep a
            ' fixed-width yyyyMMdd form.
            state.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            state.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            state.SetCareStateCode(DBUtil.ToStr(dataReader("DB_YKGJTI_KBN")))
            Return state
        End Function

        Private Function AssembleUserInsurance(ByVal dataReader As IDataReader) As UserInsurance
            Dim insurance As New UserInsurance()
            insurance.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            insurance.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            ' The benefit rate is read as a Short, matching the Short benefitRate that
            ' GetPrintUsers uses to filter on DB_KYF_PER.
            insurance.SetBenefitRate(DBUtil.ToShort(dataReader("DB_KYF_PER")))
            Return insurance
        End Function

        Private Function AssembleUserPublicExpense(ByVal dataReader As IDataReader) As UserPublicExpense
            Dim publicExpense As New UserPublicExpense()
            publicExpense.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            publicExpense.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            publicExpense.SetLawNo(DBUtil.ToStr(dataReader("DB_HBT_BAN")))
            Return publicExpense
        End Function

        Private Function AssembleUserService(ByVal dataReader As IDataReader) As UserService
            Dim service As New UserService()
            service.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGY_BAN")))
            Return service
        End Function

        Private Function AssembleUserFoodResidenceCost(ByVal dataReader As IDataReader) As UserFoodResidenceCost
            Dim cost As New UserFoodResidenceCost()
            cost.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            cost.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            ' Both amounts are read as Integer, matching the values InsertUserRecords writes from
            ' GetFoodCost and GetResidenceCost.
            cost.SetFoodCost(DBUtil.ToInt(dataReader("DB_SYKHI_GAK")))
            cost.SetResidenceCost(DBUtil.ToInt(dataReader("DB_KYJHI_GAK")))
            Return cost
        End Function

        Private Function AssembleUserSocialWelfareReduction(ByVal dataReader As IDataReader) As UserSocialWelfareReduction
            Dim reduction As New UserSocialWelfareReduction()
            reduction.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            reduction.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            ' The reduction rate is read as a Short, like the benefit rate.
            reduction.SetReductionRate(DBUtil.ToShort(dataReader("DB_KGN_PER")))
            Return reduction
        End Function

        Private Function AssembleUserJusyochi(ByVal dataReader As IDataReader) As UserJusyochi
            Dim jusyochi As New UserJusyochi()
            jusyochi.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            jusyochi.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            ' The insurer number here is the facility's, from DB_SSZPWI_BAN, not the user's
            ' DB_PWI_BAN.
            jusyochi.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_SSZPWI_BAN")))
            Return jusyochi
        End Function

    End Class

End Namespace
