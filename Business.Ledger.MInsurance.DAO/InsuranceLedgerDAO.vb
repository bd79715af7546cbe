' Reads and writes insurer ledger records kept in three tables: T2HKN01 holds one row per insurer
' number and start month, while T2HKN02 (service kinds) and T2HKN03 (area prices) hang off that
' same two-part key. Callers take the one shared instance from GetInstance and pass an open
' connection for reads or a transaction for writes, and the class never commits, so each write
' stays inside the caller's transaction. Each data method builds its SQL with a Create...Sql
' helper and binds positional '?' values with a matching Set... helper in placeholder order. It
' then either executes the SQL or turns each reader row into an object through an Assemble...
' helper. Writes to an insurer row also delete and reinsert the dependent T2HKN02 and T2HKN03 rows
' for the same key, and FindInsuranceMaxAreaPrice also reads T0TNK02 and T0COD01. Each
' OleDbException is logged with the SQL and some context, then rethrown as a DAOException carrying
' the EKD002 UI message.
Imports System.Text
Imports System.Data.OleDb
Imports Business.Ledger.MInsurance.TO
Imports DAO
Imports Util.Logger
Imports Util.Resource
Imports Business.Master.TO

''' <summary>
''' ấ́NX
''' </summary>
Public Class InsuranceLedgerDAO
    Implements IInsuranceLedgerDAO

    ''' <summary>InsuranceLedgerDAÕCX^X</summary>
    Private Shared singleton As InsuranceLedgerDAO = New InsuranceLedgerDAO()

    ''' <summary>
    ''' AgbfAプpCX^XԂ܂
    ''' </summary>
    ''' <returns>AgbfAprCX^X</returns>
    Public Shared Function GetInstance() As InsuranceLedgerDAO
        ' The instance is built once by the shared field initializer and returned unchanged on
        ' every call; the class has no instance fields, so one object serves all callers without
        ' carrying per-call state.
        Return singleton
    End Function

    ''' <summary>
    ''' InsuranceLedgerDAO̓RXgN^邱͂ƂɂAprCX^X𐶐邱Ƃh~܂B
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' ấyя̑SʃwbhbZ[WANAWB[vbgAbvgւдRAڍׂȂǂnbh_~[IuWFNgɂۑs܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    ''' <param name="insurances">ۑΏۂ̕ppێC</param>
    Public Sub InsertInsurances(ByRef tx As IDbTransaction, ByVal insurances As IList) Implements IInsuranceLedgerDAO.InsertInsurances
        ' ⌏ҁyѓɕtSwbhbZ[WANAWB[vbgAbvgւдRAڍׂȂǂnbh_~[IuWFNgɂۑ폜
        DeleteAllInsurances(tx)
        ' Service rows are cleared after the insurer rows and before the area prices, all under
        ' tx; if any delete fails, a DAOException reaches the caller and rollback is left to it.
        DeleteAllInsuranceServices(tx)
        ' DeleteAllInsuranceAreaPrices is private and is called only here, so InsertInsurances is
        ' the only path that empties T2HKN03 completely.
        DeleteAllInsuranceAreaPrices(tx)

        ' Every row of T2HKN01, T2HKN02 and T2HKN03 has been deleted by this point, so the
        ' loop rebuilds all three tables from the list, and InsertInsurance adds area-price
        ' rows for each record. An empty list leaves all three tables empty.
        Dim iInsurance As Insurance
        ' For Each casts each element to Insurance; an element of another type raises
        ' InvalidCastException, which is not an OleDbException and so reaches the caller without
        ' any logging.
        For Each iInsurance In insurances
            ' ⌏҂o^
            InsertInsurance(tx, iInsurance)
        Next
    End Sub

    ''' <summary>
    ''' yѓwbhbZ[WANAWB[vbgAbvgւдRAڍׂȂǂnbh_~[IuWFNgɂVKcǂ܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    ''' <param name="insurance">o^Ώۂ̕ppێIuWFNg</param>
    Public Sub InsertInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance) Implements IInsuranceLedgerDAO.InsertInsurance
        ' Writes the T2HKN01 row first, then its service rows, then its area-price rows, all under
        ' tx. The Catch only rethrows DAOException, so a failure reaches the caller as raised by
        ' InsertOnlyInsurance, InsertInsuranceServices or InsertInsuranceAreaPrice.
        Try
            ' Insurance^ێI uWFNg̊e֓ÑI VKcǂ܂B
            InsertOnlyInsurance(tx, insurance)
            ' The service list goes straight to InsertInsuranceServices, which reads its Count, so
            ' it must not be Nothing; an empty list inserts no T2HKN02 rows.
            Dim iInsuranceService As IList = insurance.GetInsuranceServices()
            InsertInsuranceServices(tx, insurance, iInsuranceService)

            '' ̈敪e^ێI uWFNg̊e֓ÑI VKcǂ܂B
            If Not (insurance.GetInsuranceAreaPriceList() Is Nothing) AndAlso (insurance.GetInsuranceAreaPriceList().Count <> 0) Then
                ' Area prices are written only when the list exists and has at least one element,
                ' so an insurer without district costs leaves T2HKN03 untouched. Each
                ' InsuranceDistrictCost carries its own insurer number and months, and nothing
                ' here overwrites them with this insurance's key.
                InsertInsuranceAreaPrice(tx, insurance.GetInsuranceAreaPriceList())
            End If

        Catch ex As DAOException
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' ganInsert̎sԂ܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    ''' <param name="insurance">pێI</param>
    Private Sub InsertOnlyInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance)
        ' The command is created from tx.Connection and enlisted in tx; OleDb requires a command
        ' on a connection with a pending local transaction to reference that transaction.
        Dim strSql As String = CreateInsertInsuranceSql()
        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx
            ' Fifteen values are added in the column order of the INSERT. OleDb binds '?' markers
            ' by position, so reordering either side shifts every later value into the wrong
            ' column.
            SetInsertInsuranceParameters(command, insurance)

            ' The affected row count is ignored; a database error such as a key violation comes
            ' back as an OleDbException and is converted below.
            command.ExecuteNonQuery()
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, insurance)
            ' The OleDbException is kept as the inner exception, while the message callers see
            ' comes from the EKD002 entry of UIMessageResource.
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Sub

    ''' <summary>
    ''' ganInsert̎sԂ܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    ''' <param name="insurance">XVΏۂ̕ppێI</param>
    Public Sub UpdateInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance) Implements IInsuranceLedgerDAO.UpdateInsurance
        ' Rewrites the T2HKN01 row identified by insurer number and start month, then replaces its
        ' dependent rows: T2HKN02 and T2HKN03 rows with that key are deleted and reinserted from
        ' the object. The start month appears only in the WHERE clause, so it cannot be changed
        ' here; UpdateOldInsurance covers that case.
        Dim strSql As String = CreateUpdateInsuranceSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx
            SetUpdateInsuranceParameters(command, insurance)

            ' A match of zero rows is not treated as an error, so the dependent rows are still
            ' deleted and reinserted even when no T2HKN01 row had this key.
            command.ExecuteNonQuery()
            ' The delete must come before the insert; in the other order the new service rows
            ' would sit next to, or clash with, the old rows for the same number and start month.
            DeleteInsuranceServices(tx, insurance.GetInsuranceNo(), insurance.GetStartMonth())
            InsertInsuranceServices(tx, insurance, insurance.GetInsuranceServices())
            DeleteInsuranceAreaPrice(tx, insurance.GetInsuranceNo(), insurance.GetStartMonth())
            ' Unlike InsertInsurance, this passes the area-price list with no Nothing or empty
            ' check; an empty list inserts nothing after the delete, so the key is left with no
            ' area prices.
            InsertInsuranceAreaPrice(tx, insurance.GetInsuranceAreaPriceList())
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, insurance)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Sub

    ''' <summary>
    ''' ganDelete̎sԂ܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    ''' <param name="insurance">Ώۂ̕ppێI</param>
    Public Sub DeleteInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance) Implements IInsuranceLedgerDAO.DeleteInsurance
        ' Deletes the T2HKN01 row for the object's number and start month, then the T2HKN02 and
        ' T2HKN03 rows that share the key, all in tx. Only GetInsuranceNo and GetStartMonth are
        ' read from the object.
        Dim strSql As String = CreateDeleteInsuranceSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx
            SetDeleteInsuranceParameters(command, insurance)

            ' If no row matches, nothing fails; the two dependent deletes still run and may also
            ' remove zero rows.
            command.ExecuteNonQuery()
            DeleteInsuranceServices(tx, insurance.GetInsuranceNo(), insurance.GetStartMonth())
            DeleteInsuranceAreaPrice(tx, insurance.GetInsuranceNo(), insurance.GetStartMonth())
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, insurance)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Sub

    ''' <summary>
    ''' SẴI uWFNgjXgʂ܂B
    ''' </summary>
    ''' <param name="con">RlNV</param>
    ''' <returns>SẴI uWFNgjX</returns>
    Public Function FindAllInsurances(ByRef con As System.Data.IDbConnection) As System.Collections.IList Implements IInsuranceLedgerDAO.FindAllInsurances
        ' Returns every T2HKN01 row as an Insurance, sorted by insurer number with the newest
        ' start month first inside each number. Only what AssembleInsurance maps from the row is
        ' filled in, with no services or area prices. An empty table yields an empty list, not
        ' Nothing.
        Dim strSql As String = CreateFindAllInsurancesSql()

        Try
            ' No Transaction is set, so this read needs a connection without a pending OleDb
            ' transaction; reads inside a transaction go through the methods that take tx.
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = strSql
            command.Connection = con

            Dim result As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                Dim iInsurance As Insurance = AssembleInsurance(dataReader)
                result.Add(iInsurance)
            End While
            ' The reader is closed before returning, which frees the connection for its next
            ' command.
            dataReader.Close()

            Return result
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' Sƕppɗ̕ShiŐVN̂݁jŐVppXgʂ܂B
    ''' </summary>
    ''' <param name="con">RlNV</param>
    ''' <returns>Sƕppɗ̕ShiŐVN̂݁jŐVppXg</returns>
    Public Function FindRecentInsurances(ByRef con As System.Data.IDbConnection) As System.Collections.IList Implements IInsuranceLedgerDAO.FindRecentInsurances
        ' Returns one Insurance per insurer number, the row with the greatest start month, sorted
        ' by number. For example, if number X has rows starting at months A and B, with B the
        ' larger value, the join against the grouped subquery keeps only the B row. Two rows of
        ' one number that both held that greatest start month would both be returned.
        Dim strSql As String = CreateFindRecentInsurancesSql()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = strSql
            command.Connection = con

            Dim insurances As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                Dim insurance As Insurance = AssembleInsurance(dataReader)
                insurances.Add(insurance)
            End While
            dataReader.Close()

            Return insurances
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' Ɏx̕Ship_j
    ''' </summary>
    ''' <param name="yyyymm">B</param>
    ''' <returns>̈ꍇ͋̃Xg</returns>
    Public Function FindInsurances(ByRef con As IDbConnection, ByVal yyyymm As String) As IList Implements IInsuranceLedgerDAO.FindInsurances
        ' Returns every insurer row whose validity range contains yyyymm, meaning DB_TKYSTA_YMM <=
        ' yyyymm and DB_TKYEND_YMM >= yyyymm, sorted by insurer number. The database compares the
        ' stored values directly, so yyyymm must use the same format as those columns for the
        ' range test to hold.
        Dim strSql As String = CreateFindInsurancesSql()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = strSql
            command.Connection = con

            SetFindInsurancesParameters(command, yyyymm)

            Dim result As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                Dim iInsurance As Insurance = AssembleInsurance(dataReader)
                result.Add(iInsurance)
            End While
            dataReader.Close()

            Return result
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' uIDɂIuWFNgstED̎ɍwЃGbVWEsǂW̓f[^vWNgł͂܂̂ŗDǂꈵvCʌ݂ɋ
    ''' </summary>
    ''' <param name="con">Rlk</param>
    ''' <param name="insuranceNo">ppԍێ</param>
    ''' <returns>IuWFNgXg</returns>
    Public Function FindInsuranceServices(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String, ByVal startMonth As String) As System.Collections.IList Implements IInsuranceLedgerDAO.FindInsuranceServices
        ' Loads the T2HKN02 rows for insuranceNo whose validity range contains startMonth, as
        ' InsuranceService objects sorted by service kind code. startMonth acts as a point in
        ' time, not an exact key, so a service row that began earlier but is still valid that
        ' month is returned.
        Dim strSql As String = CreateFindInsuranceServicesSql()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = strSql
            command.Connection = con

            ' Binds three values: the number, then startMonth twice for the <= and >= tests, in
            ' the placeholder order of CreateFindInsuranceServicesSql.
            SetFindInsuranceServicesParameters(command, insuranceNo, startMonth)

            Dim result As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                Dim iService As InsuranceService = AssembleInsuranceService(dataReader)
                result.Add(iService)
            End While
            dataReader.Close()

            Return result
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, insuranceNo)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' yIuWFNgjXgɃbN擾܂B
    ''' </summary>
    ''' <param name="tx">gNUVIuWFNg</param>
    ''' <param name="insuranceNo">ppԍ</param>
    ''' <returns>IuWFNgXg</returns>
    Public Function FindInsuranceServiceForUpdate(ByRef tx As IDbTransaction, ByVal insuranceNo As String, ByVal startMonth As String) As System.Collections.IList Implements IInsuranceLedgerDAO.FindInsuranceServiceForUpdate
        ' Runs the same SELECT as FindInsuranceServices, but through tx, so it works while the
        ' transaction is pending and sees that transaction's own changes; the SQL text has no
        ' locking clause.
        Dim strSql As String = CreateFindInsuranceServicesSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx
            SetFindInsuranceServicesParameters(command, insuranceNo, startMonth)

            Dim result As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                Dim iService As InsuranceService = AssembleInsuranceService(dataReader)
                result.Add(iService)
            End While
            dataReader.Close()

            Return result
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, insuranceNo)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' uIDɂIuWFNgstED̎ɍwЃGbVWEsǂW̓f[^vWNgł͂܂̂ŗDǂꈵvCʌ݂ɋ
    ''' </summary>
    ''' <param name="con">ResТRlNV</param>
    ''' <param name="insuranceNo">ppԍێ</param>
    ''' <returns>IuWFNgXg</returns>
    Public Function FindInsurance(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String, ByVal startMonth As String) As Insurance Implements IInsuranceLedgerDAO.FindInsurance
        ' Returns the T2HKN01 row for insuranceNo whose validity range contains startMonth, or
        ' throws EntityNotFoundException when no row does. Only the first row read is used, and
        ' the SQL has no ORDER BY, so when several periods of one number all cover startMonth, the
        ' database decides which comes first.
        Dim strSql As String = CreateFindInsuranceSql()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = strSql
            command.Connection = con

            SetFindInsuranceParameters(command, insuranceNo, startMonth)

            ' SingleResult limits the reader to one result set, not to one row, which is why only
            ' a single Read call decides the outcome.
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            If dataReader.Read() Then
                Dim result As Insurance = AssembleInsurance(dataReader)
                dataReader.Close()
                Return result
            Else
                dataReader.Close()
                ' Getting here means no period of this insurer covers startMonth; the reader is
                ' closed first because the throw skips any later Close.
                Throw New EntityNotFoundException("該当する保険者は存在しません。")
            End If
        Catch enfEx As EntityNotFoundException
            ' The not-found exception passes through unchanged and unlogged, so callers can tell a
            ' missing insurer from a database failure wrapped in DAOException.
            Throw enfEx
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, "証記載保険者番号：" + insuranceNo + ", 開始年月：" + startMonth)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function


    ''' <summary>
    ''' yIuWFNgjXgɃbN擾܂B
    ''' </summary>
    ''' <param name="tx">gNUVIuWFNg</param>
    ''' <param name="insuranceNo">Sے҈ԍ</param>
    ''' <returns>IuWFNg</returns>
    Public Function FindInsuranceForUpdate(ByRef tx As IDbTransaction, ByVal insuranceNo As String, ByVal startMonth As String) As Insurance Implements IInsuranceLedgerDAO.FindInsuranceForUpdate
        ' Same lookup and not-found behaviour as FindInsurance, but executed within tx for callers
        ' that already hold a transaction on the connection.
        Dim strSql As String = CreateFindInsuranceSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx
            SetFindInsuranceParameters(command, insuranceNo, startMonth)

            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            If dataReader.Read() Then
                Dim result As Insurance = AssembleInsurance(dataReader)
                dataReader.Close()
                Return result
            Else
                dataReader.Close()
                Throw New EntityNotFoundException("該当する保険者は存在しません。")
            End If
        Catch enfEx As EntityNotFoundException
            Throw enfEx
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, "証記載保険者番号：" + insuranceNo + ", 開始年月：" + startMonth)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' IuWFNg̑Ԃ܂B
    ''' </summary>
    ''' <param name="con">Rlk</param>
    ''' <returns>IuWFNg̑</returns>
    Public Function GetInsuranceCount(ByRef con As System.Data.IDbConnection) As Integer Implements IInsuranceLedgerDAO.GetInsuranceCount
        ' Counts all T2HKN01 rows, one per insurer number and start month, so an insurer with
        ' three periods counts three times. If the reader returns no row, the result is 0.
        Dim strSql As String = CreateGetInsuranceCountSql()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = strSql
            command.Connection = con

            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim count As Integer = 0
            If dataReader.Read() Then
                ' CNT is the alias set in CreateGetInsuranceCountSql. CType converts whatever
                ' numeric type the provider returns, and a count above Integer.MaxValue would
                ' raise OverflowException.
                count = CType(dataReader.Item("CNT"), Integer)
            End If
            dataReader.Close()

            Return count
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' SẴ̈敪eI uWFNgjXgʂ܂B
    ''' </summary>
    ''' <param name="con">Rlk</param>
    ''' <returns>SẴ̈敪eI uWFNgjX</returns>
    Public Function FindInsuranceAreaPricesByStartYM(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String, ByVal startMonth As String) As System.Collections.IList Implements IInsuranceLedgerDAO.FindInsuranceAreaPricesByStartYM
        ' Returns the T2HKN03 rows whose insurer number and start month both equal the arguments
        ' exactly. FindInsuranceAreaPriceForUpdate instead matches any row whose range contains
        ' the month. These are the rows DeleteInsuranceAreaPrice would remove for the same
        ' arguments.
        Dim strSql As String = CreateFindInsuranceAreaPriceSqlByYM()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = strSql
            command.Connection = con
            SetFindInsuranceAreaPrice(command, insuranceNo, startMonth)
            Dim result As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                Dim iInsuranceAreaPrice As InsuranceDistrictCost = AssembleInsuranceAreaPrice(dataReader)
                result.Add(iInsuranceAreaPrice)
            End While
            dataReader.Close()
            command.Dispose()
            Return result
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, "証記載保険者番号：" + insuranceNo)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' SẴ̈敪eI uWFNgjXgʂ܂B
    ''' </summary>
    ''' <param name="con">Rlk</param>
    ''' <returns>SẴ̈敪eI uWFNgjX</returns>
    Public Function FindInsuranceAreaPrice(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String) As System.Collections.IList Implements IInsuranceLedgerDAO.FindInsuranceAreaPrice
        ' Returns every T2HKN03 row for insuranceNo, whatever its period, in no set order because
        ' the SQL has no ORDER BY. Rows of several start months are mixed in one list, and each
        ' InsuranceDistrictCost keeps its own start and end month to tell them apart.
        Dim strSql As String = CreateFindInsuranceAreaPriceSql()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = strSql
            command.Connection = con
            ' The one-argument overload of SetFindInsuranceAreaPrice binds only the number,
            ' matching the single placeholder of this query.
            SetFindInsuranceAreaPrice(command, insuranceNo)
            Dim result As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            While dataReader.Read()
                Dim iInsuranceAreaPrice As InsuranceDistrictCost = AssembleInsuranceAreaPrice(dataReader)
                result.Add(iInsuranceAreaPrice)
            End While
            dataReader.Close()
            command.Dispose()
            Return result
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, "証記載保険者番号：" + insuranceNo)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    '''  n敪wiɑΉɂ郁njithNULÍuJ[lƉƎjsҕÈqPW̒PPɍőP\́ijAStƕÈq̕@ƂɋẤct܂B
    '''  \1:iAćÈq1̍ő
    '''  \2:iAćÈq3̍ő
    '''  \3:iAćÈq5̍ő
    ''' </summary>
    ''' <param name="con">Rlk</param>
    ''' <param name="chiikiKubun">ĎHbVWĂCh̒nNo</param>
    ''' <param name="startYM">Jn</param>
    ''' <returns>̈敪eIuWFNgXg</returns>
    Public Function FindInsuranceMaxAreaPrice(ByRef con As System.Data.IDbConnection, ByVal chiikiKubun As String, ByVal startYM As String) As System.Collections.IList Implements IInsuranceLedgerDAO.FindInsuranceMaxAreaPrice
        ' For a district and month, runs one query per code group A042 to A047. Each query picks
        ' the DB_JKHWI_KBN whose DB_TNI_TNK is highest in T0TNK02, and that code is mapped onto
        ' one or more fixed service kind codes. The entries carry no insurer number and no months,
        ' only service kind and payroll type code. A group with no matching row adds nothing, so
        ' the list holds 0 to 15 entries (1+1+3+3+6+1).
        Dim strSql As String = CreateFindInsuranceMaxAreaPriceSql()
        Dim cmd As IDbCommand = Nothing
        Dim iDataReader As IDataReader = Nothing
        Try
            Dim iOutList As IList = New ArrayList()
            cmd = con.CreateCommand()
            cmd.Connection = con
            cmd.CommandText = strSql
            ' Each group gets a new command because SetFindInsuranceMaxAreaPrice appends eight
            ' parameters without clearing; reusing one command would put sixteen values against
            ' eight markers.
            SetFindInsuranceMaxAreaPrice(cmd, chiikiKubun, "A042", startYM)
            Dim iDistrictCosts As InsuranceDistrictCost
            ' The outer TOP 1 in the SQL returns at most one row, so each While body runs zero or
            ' one time per group.
            iDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            While iDataReader.Read()
                ' One payroll type code can serve several service kinds. The row read here
                ' becomes one entry, as do the A043 (A5) and A047 (AF) rows; each A044 and A045
                ' row becomes three entries (A2-A4, A6-A8) and each A046 row six (A9-AE), all
                ' carrying the same DB_JKHWI_KBN value.
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "A1")
                iOutList.Add(iDistrictCosts)
            End While
            ' The reader is released before the next ExecuteReader on the same connection, which
            ' cannot run while a reader is still open on it.
            iDataReader.Dispose()
            cmd.Dispose()

            cmd = con.CreateCommand()
            cmd.Connection = con
            cmd.CommandText = strSql
            SetFindInsuranceMaxAreaPrice(cmd, chiikiKubun, "A043", startYM)
            iDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            While iDataReader.Read()
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "A5")
                iOutList.Add(iDistrictCosts)
            End While
            iDataReader.Dispose()
            cmd.Dispose()

            cmd = con.CreateCommand()
            cmd.Connection = con
            cmd.CommandText = strSql
            SetFindInsuranceMaxAreaPrice(cmd, chiikiKubun, "A044", startYM)
            iDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            While iDataReader.Read()
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "A2")
                iOutList.Add(iDistrictCosts)
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "A3")
                iOutList.Add(iDistrictCosts)
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "A4")
                iOutList.Add(iDistrictCosts)
            End While
            iDataReader.Dispose()
            cmd.Dispose()

            cmd = con.CreateCommand()
            cmd.Connection = con
            cmd.CommandText = strSql
            SetFindInsuranceMaxAreaPrice(cmd, chiikiKubun, "A045", startYM)
            iDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            While iDataReader.Read()
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "A6")
                iOutList.Add(iDistrictCosts)
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "A7")
                iOutList.Add(iDistrictCosts)
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "A8")
                iOutList.Add(iDistrictCosts)
            End While
            iDataReader.Dispose()
            cmd.Dispose()

            cmd = con.CreateCommand()
            cmd.Connection = con
            cmd.CommandText = strSql
            SetFindInsuranceMaxAreaPrice(cmd, chiikiKubun, "A046", startYM)
            iDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            While iDataReader.Read()
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "A9")
                iOutList.Add(iDistrictCosts)
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "AA")
                iOutList.Add(iDistrictCosts)
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "AB")
                iOutList.Add(iDistrictCosts)
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "AC")
                iOutList.Add(iDistrictCosts)
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "AD")
                iOutList.Add(iDistrictCosts)
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "AE")
                iOutList.Add(iDistrictCosts)
            End While
            iDataReader.Dispose()
            cmd.Dispose()

            cmd = con.CreateCommand()
            cmd.Connection = con
            cmd.CommandText = strSql
            SetFindInsuranceMaxAreaPrice(cmd, chiikiKubun, "A047", startYM)
            iDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            While iDataReader.Read()
                iDistrictCosts = AssembleInsuranceMaxAreaPrice(iDataReader, "AF")
                iOutList.Add(iDistrictCosts)
            End While
            iDataReader.Dispose()
            cmd.Dispose()

            ' With all six groups matching, the order is A1, A5, A2, A3, A4, A6, A7, A8, A9, AA,
            ' AB, AC, AD, AE, AF: group order first, then the listed order within each group.
            Return iOutList
        Catch oleEx As OleDbException
            ' Only the district is logged; the month and the code group that failed are not in the
            ' message.
            LogUtil.WriteLog(oleEx, strSql, "地域区分：" + chiikiKubun)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        Finally
            ' Finally also runs on success, so the last reader and command get Dispose a second
            ' time after their explicit calls above.
            If Not (iDataReader Is Nothing) Then iDataReader.Dispose()
            If Not (cmd Is Nothing) Then cmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' uIDɂIuWFNgsEpET[rXƎx̊֌WEȂǂgۂ̋@\Ƃ
    ''' cێꂽI uWFNgmۑ܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    ''' <param name="insuranceAreaPriceList">Ώۂ̕ppێIXgiWj</param>
    Private Sub InsertInsuranceAreaPrice(ByRef tx As IDbTransaction, ByVal insuranceAreaPriceList As System.Collections.IList)
        ' Inserts one T2HKN03 row per InsuranceDistrictCost, taking number, service kind, months
        ' and payroll code from each object. A new command is created per element because
        ' SetInsertInsuranceAreaPriceParameters adds parameters without clearing them. An empty
        ' list runs no SQL.
        Dim strSql As String = CreateInsertInsuranceAreaPriceSql()
        Dim iPrice As InsuranceDistrictCost = Nothing
        Dim command As IDbCommand
        Try
            For Each areaPrice As InsuranceDistrictCost In insuranceAreaPriceList
                command = tx.Connection.CreateCommand()
                command.Transaction = tx
                command.CommandText = strSql
                ' iPrice tracks the element being written, so the Catch logs the failing element
                ' rather than the whole list.
                iPrice = areaPrice

                SetInsertInsuranceAreaPriceParameters(command, areaPrice)
                command.ExecuteNonQuery()
                command.Dispose()
            Next
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, iPrice)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Sub

    ''' <summary>
    ''' ãÑAżAŜNVǋSł́sB
    ''' </summary>
    ''' <param name="tx">gNV</param>
    ''' <param name="insurance">NVσo^ΏۂI</param>
    ''' <param name="updatableInsurance">VʂɍX_ΏۂI</param>
    Public Sub UpdateOldInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance, ByVal updatableInsurance As Insurance) Implements IInsuranceLedgerDAO.UpdateOldInsurance
        ' Rewrites the T2HKN01 row keyed by updatableInsurance's number and start month, and the
        ' start months decide whose data goes in. When updatableInsurance starts at or after
        ' insurance, the row takes insurance's start month and values; otherwise it keeps
        ' updatableInsurance's own. The service and area-price rows are then rebuilt from that
        ' same source. For equal-length all-digit strings, CompareTo follows numeric order.
        Dim strSql As String = CreateUpdateOldInsuranceSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx
            ' The three-argument overload is needed because CreateUpdateOldInsuranceSql also sets
            ' DB_TKYSTA_YMM and so has sixteen markers, one more than the two-argument overload
            ' supplies.
            SetUpdateInsuranceParameters(command, updatableInsurance, insurance)
            command.ExecuteNonQuery()
            '  JnNɓ  NVJñvܥꍇ
            If updatableInsurance.GetStartMonth().CompareTo(insurance.GetStartMonth()) >= 0 Then
                '  ΏۂNVǂɃf[^o^
                DeleteInsuranceServices(tx, updatableInsurance.GetInsuranceNo(), updatableInsurance.GetStartMonth())
                ' Example: updatableInsurance is keyed (N, M2) and insurance (N, M1), with M2 >=
                ' M1. The T2HKN01 row (N, M2) is moved to start at M1, the services under (N, M2)
                ' are deleted, and insurance's services are inserted under insurance's key (N,
                ' M1). Both tables therefore end up keyed by M1.
                InsertInsuranceServices(tx, insurance, insurance.GetInsuranceServices())
                '  Af[^폜
                DeleteInsuranceAreaPrice(tx, updatableInsurance.GetInsuranceNo(), updatableInsurance.GetStartMonth())
                '  NVf[^o^
                InsertInsuranceAreaPrice(tx, insurance.GetInsuranceAreaPriceList())
            Else
                ' =========================== NV=============================================
                '  ΏۂNVǂɃf[^o^
                ' updatableInsurance̊X^[_[Ńf[^o^
                DeleteInsuranceServices(tx, updatableInsurance.GetInsuranceNo(), updatableInsurance.GetStartMonth())
                ' When M2 is earlier than M1, the row keeps its key and is rewritten from
                ' updatableInsurance, and its services come from updatableInsurance too. Apart
                ' from the comparison, insurance contributes nothing to the stored data.
                InsertInsuranceServices(tx, updatableInsurance, updatableInsurance.GetInsuranceServices())
                '  Af[^폜
                DeleteInsuranceAreaPrice(tx, updatableInsurance.GetInsuranceNo(), updatableInsurance.GetStartMonth())
                '  NVf[^o^
                InsertInsuranceAreaPrice(tx, updatableInsurance.GetInsuranceAreaPriceList())
            End If
        Catch oleEx As OleDbException
            ' insurance is logged even when the failing statement was built from
            ' updatableInsurance's values.
            LogUtil.WriteLog(oleEx, strSql, insurance)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Sub

    ''' <summary>
    ''' ganDeleteOLeDbExceptionɁADAOExceptionccĂяo܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    Private Sub DeleteAllInsurances(ByRef tx As IDbTransaction)
        ' Removes every T2HKN01 row within tx; InsertInsurances is its only caller and runs it
        ' just before the table-wide deletes of T2HKN02 and T2HKN03.
        Dim strSql As String = "DELETE FROM T2HKN01"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx

            command.ExecuteNonQuery()
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Sub


    ''' <summary>
    ''' yѓwbhbZ[WANAWB[vbgAbvgւдRAڍׂȂǂnbh_~[IuWFNgɂۑ܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    ''' <param name="insurance">ۑΏۂ̕ppێIuWFNg</param>
    ''' <param name="insuranceServices">ە҂};邖</param>
    Private Function InsertInsuranceServices(ByRef tx As IDbTransaction, ByVal insurance As Insurance, ByVal insuranceServices As IList) As Integer
        ' Inserts one T2HKN02 row per InsuranceService, keyed by insurance's number and start
        ' month plus the service's kind code, and returns how many were inserted. One command is
        ' reused for every element, which is why SetInsertInsuranceServicesParameters clears the
        ' parameters first.
        Dim iService As InsuranceService = Nothing
        Dim strSql As String = CreateInsertInsuranceServicesSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx

            Dim count As Integer = 0
            ' With Count - 1 as the upper bound, an empty list runs zero iterations and returns 0;
            ' an element that is not an InsuranceService fails the CType with
            ' InvalidCastException, which the OleDbException handler does not catch.
            For i As Integer = 0 To insuranceServices.Count - 1 Step 1
                iService = CType(insuranceServices(i), InsuranceService)
                SetInsertInsuranceServicesParameters(command, insurance, iService)
                command.ExecuteNonQuery()
                count += 1
            Next

            ' Whenever this line is reached, count equals insuranceServices.Count, since a failed
            ' insert leaves through the Catch instead.
            Return count
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, iService)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' yѓwbhψXZvg̈敪rf[^vւсyѓIuWFNgťX܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    ''' <param name="insurance">ۑΏۂ̕ppێIuWFNg</param>
    ''' <param name="insuranceServices">ە҂}邖</param>
    Private Function UpdateInsuranceServices(ByRef tx As IDbTransaction, ByVal insurance As Insurance, ByVal insuranceServices As IList) As Integer
        ' Updates T2HKN02 rows in place, matched by insurer number, service kind code and start
        ' month, and returns the number of statements run rather than rows changed. A service with
        ' no matching row is not inserted.
        Dim iService As InsuranceService = Nothing
        Dim strSql As String = CreateUpdateInsuranceServicesSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx

            Dim count As Integer = 0
            For i As Integer = 0 To insuranceServices.Count - 1 Step 1
                iService = CType(insuranceServices(i), InsuranceService)
                ' SetUpdateInsuranceServicesParameters clears and rebinds for every element, so
                ' one command serves the whole loop. The ten SET values come first and the three
                ' key values last, in placeholder order.
                SetUpdateInsuranceServicesParameters(command, insurance, iService)
                command.ExecuteNonQuery()
                count += 1
            Next

            ' ExecuteNonQuery's row count is discarded, so an element that matched no row still
            ' adds 1 to count.
            Return count
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, iService)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' ganDeleteOLeDbExceptionɁADAOExceptionccĂяo܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    Private Sub DeleteAllInsuranceServices(ByRef tx As IDbTransaction)
        ' Empties T2HKN02 inside tx; it is called only from InsertInsurances, right after
        ' DeleteAllInsurances.
        Dim strSql As String = "DELETE FROM T2HKN02"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx

            command.ExecuteNonQuery()
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Sub

    ''' <summary>
    ''' ńIuWFNgɐڑ鐶Ѱێ폜s܂B
    ''' </summary>
    ''' <param name="tx">gNUV</param>
    ''' <param name="insuranceNo">ppԍێ</param>
    Private Function DeleteInsuranceServices(ByRef tx As IDbTransaction, ByVal insuranceNo As String, ByVal startMonth As String) As Integer
        ' Deletes the T2HKN02 rows whose number and start month equal the arguments exactly, and
        ' returns the row count the provider reports. Rows for other periods of the same insurer
        ' stay; FindInsuranceServices, by contrast, matches by range.
        Dim strSql As String = CreateDeleteInsuranceServicesSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx

            SetDeleteInsuranceServicesParameters(command, insuranceNo, startMonth)
            Return command.ExecuteNonQuery()
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, insuranceNo)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' Only InsertInsurances calls this, as the last of its three table-wide deletes, so the other
    ''' write paths never empty T2HKN03 as a whole.
    ''' </summary>
    Private Sub DeleteAllInsuranceAreaPrices(ByRef tx As IDbTransaction)
        ' There is no WHERE clause, so every area-price row in T2HKN03 is removed within tx.
        Dim strSql As String = "DELETE FROM T2HKN03"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx

            command.ExecuteNonQuery()
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the T2HKN03 rows that exactly match insuranceNo and startMonth. Unlike
    ''' DeleteInsuranceServices, it returns nothing, and its log call passes only the exception and
    ''' the SQL, without the key.
    ''' </summary>
    Private Sub DeleteInsuranceAreaPrice(ByRef tx As IDbTransaction, ByVal insuranceNo As String, ByVal startMonth As String)
        Dim strSql As String = CreateDeleteInsuranceAreaPriceSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx

            SetDeleteInsuranceAreaPriceParameters(command, insuranceNo, startMonth)
            command.ExecuteNonQuery()
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Sub

    ''' <summary>
    ''' uIDɂÏ敪eI uWFNgsEpET[rXƎx̊֌WEȂǂgۂ̋@\Ƃ
    ''' cێꂽI uWFNgmۑ܂B
    ''' </summary>
    ''' <param name="tx">ResŰgN</param>
    ''' <param name="insuranceNo">ppԍ</param>
    ''' <returns>I uWFNgXg</returns>
    Public Function FindInsuranceAreaPriceForUpdate(ByRef tx As System.Data.IDbTransaction, ByVal insuranceNo As String, ByVal startMonth As String) As System.Collections.IList Implements IInsuranceLedgerDAO.FindInsuranceAreaPriceForUpdate
        ' Returns the T2HKN03 rows for insuranceNo whose validity range contains startMonth,
        ' sorted by service kind code and read through tx. Unlike
        ' FindInsuranceAreaPricesByStartYM, it includes a row that began before startMonth but is
        ' still valid then.
        Dim strSql As String = CreateFindInsuranceAreaPriceForUpdateSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = strSql
            command.Transaction = tx
            SetFindInsuranceAreaPriceForUpdateParameters(command, insuranceNo, startMonth)
            Dim result As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                Dim iInsuranceAreaPrice As InsuranceDistrictCost = AssembleInsuranceAreaPrice(dataReader)
                result.Add(iInsuranceAreaPrice)
            End While
            dataReader.Close()

            Return result
        Catch oleEx As OleDbException
            LogUtil.WriteLog(oleEx, strSql, insuranceNo)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
        End Try
    End Function

    ''' <summary>
    ''' yѓT[rXt@Cfڂɕtslp̐ڑ荇gǉ܂B
    ''' </summary>
    ''' <returns>}sڑXyѓT[rXt@Cfڂof[^񍐃Ozq̐ڑ荇</returns>
    Private Function CreateInsertInsuranceSql() As String
        ' Lists fifteen columns and fifteen '?' markers, so SetInsertInsuranceParameters must add
        ' exactly fifteen values in this column order.
        Dim strSql As New StringBuilder()

        strSql.Append("INSERT INTO T2HKN01 (")
        strSql.Append("    DB_PWI_BAN, ") 'iEvWEC_
        strSql.Append("    DB_TKYSTA_YMM, ") 'KJn_
        strSql.Append("    DB_TKYEND_YMM, ") 'KI_
        strSql.Append("    DB_HKSNAM_KNJ, ") 'ۖ(Kj)
        strSql.Append("    DB_HKN_KBN, ") 'ۋ敪
        strSql.Append("    DB_SKULMTYSN_TNI, ") '(UolRl)1Zp
        strSql.Append("    DB_SKULMTYSN1_TNI, ") '(UolRl)1~(UPj)
        strSql.Append("    DB_SKULMTYSN2_TNI, ") '(UolRl)1}(URj)
        strSql.Append("    DB_SKULMTKG1_TNI, ") 'sko^pеqPiUj
        strSql.Append("    DB_SKULMTKG2_TNI, ") 'sko^pеqQiUj
        strSql.Append("    DB_SKULMTKG3_TNI, ") 'sko^pеqRiUj
        strSql.Append("    DB_SKULMTKG4_TNI, ") 'sko^pеqSiUj
        strSql.Append("    DB_SKULMTKG5_TNI, ") 'sko^pеqTiUj
        strSql.Append("    DB_SKULMTJTS_TNI, ") '(ՂTX)1Zp
        strSql.Append("    DB_TIK_KBN) ")  'ĭ敪
        strSql.Append(" VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?) ")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' ͌n[^W̃xs܂B(iEvWEC_,KJn_,sls̐ڑ荇g)0
    ''' </summary>
    ''' <returns>}sڑvf[^̌n[^Wxdl̐ڑ荇</returns>
    Private Function CreateInsertInsuranceServicesSql() As String
        ' Thirteen columns and markers. DB_SVSSYU_COD is second, so the service kind code is bound
        ' between the insurer number and the start month.
        Dim strSql As New StringBuilder()

        strSql.Append("INSERT INTO T2HKN02 (")
        strSql.Append("    DB_PWI_BAN, ") 'iEvWEC_
        strSql.Append("    DB_SVSSYU_COD, ") 'T[rXނR[h
        strSql.Append("    DB_TKYSTA_YMM, ") 'KJn_
        strSql.Append("    DB_TKYEND_YMM, ") 'KI_
        strSql.Append("    DB_KJNSVSTNI_PER, ") 'ISxZN[rXPʐ[
        strSql.Append("    DB_SYULMTYSN_TNI, ") '(TVA)1Zp
        strSql.Append("    DB_SYULMTYSN1_TNI, ") '(TVA)1~(YPj)
        strSql.Append("    DB_SYULMTYSN2_TNI, ") '(TVA)1}(YQj)
        strSql.Append("    DB_SYULMTKG1_TNI, ") 'sko^pêsPiYj
        strSql.Append("    DB_SYULMTKG2_TNI, ") 'sko^pêsQiYj
        strSql.Append("    DB_SYULMTKG3_TNI, ") 'sko^pêsRiYj
        strSql.Append("    DB_SYULMTKG4_TNI, ") 'sko^pêsSiYj
        strSql.Append("    DB_SYULMTKG5_TNI)") 'sko^pêsTiYj
        strSql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

        Return strSql.ToString()
    End Function


    ''' <summary>
    ''' Sets thirteen columns and filters on number plus start month, fifteen markers in all;
    ''' DB_TKYSTA_YMM is not in the SET list, so this statement cannot move a row to another start
    ''' month.
    ''' </summary>
    Private Function CreateUpdateInsuranceSql() As String
        Dim strSql As New StringBuilder()

        strSql.Append("UPDATE T2HKN01 SET ")
        strSql.Append("    DB_TKYEND_YMM = ?, ")
        strSql.Append("    DB_HKSNAM_KNJ = ?, ") 'ۖ(Kj)
        strSql.Append("    DB_HKN_KBN = ?, ") 'ۋ敪
        strSql.Append("    DB_SKULMTYSN_TNI = ?, ") '(UolRl)1Zp
        strSql.Append("    DB_SKULMTYSN1_TNI = ?, ") '(UolRl)1~(UPj)
        strSql.Append("    DB_SKULMTYSN2_TNI = ?, ") '(UolRl)1}(URj)
        strSql.Append("    DB_SKULMTKG1_TNI = ?, ") 'sko^pеqPiUj
        strSql.Append("    DB_SKULMTKG2_TNI = ?, ") 'sko^pеqQiUj
        strSql.Append("    DB_SKULMTKG3_TNI = ?, ") 'sko^pеqRiUj
        strSql.Append("    DB_SKULMTKG4_TNI = ?, ") 'sko^pеqSiUj
        strSql.Append("    DB_SKULMTKG5_TNI = ?, ") 'sko^pеqTiUj
        strSql.Append("    DB_SKULMTJTS_TNI = ?, ") '(ՂTX)1Zp
        strSql.Append("    DB_TIK_KBN = ? ") 'ĭ敪
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND DB_TKYSTA_YMM = ?")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' Same as the plain update except that DB_TKYSTA_YMM is set as well. It has sixteen markers:
    ''' the first is the new start month, and the last is the current one used in the WHERE.
    ''' </summary>
    Private Function CreateUpdateOldInsuranceSql() As String
        Dim strSql As New StringBuilder()

        strSql.Append("UPDATE T2HKN01 SET ")
        strSql.Append("    DB_TKYSTA_YMM = ?, ")
        strSql.Append("    DB_TKYEND_YMM = ?, ")
        strSql.Append("    DB_HKSNAM_KNJ = ?, ") 'ۖ(Kj)
        strSql.Append("    DB_HKN_KBN = ?, ") 'ۋ敪
        strSql.Append("    DB_SKULMTYSN_TNI = ?, ") '(UolRl)1Zp
        strSql.Append("    DB_SKULMTYSN1_TNI = ?, ") '(UolRl)1~(UPj)
        strSql.Append("    DB_SKULMTYSN2_TNI = ?, ") '(UolRl)1}(URj)
        strSql.Append("    DB_SKULMTKG1_TNI = ?, ") 'sko^pеqPiUj
        strSql.Append("    DB_SKULMTKG2_TNI = ?, ") 'sko^pеqQiUj
        strSql.Append("    DB_SKULMTKG3_TNI = ?, ") 'sko^pеqRiUj
        strSql.Append("    DB_SKULMTKG4_TNI = ?, ") 'sko^pеqSiUj
        strSql.Append("    DB_SKULMTKG5_TNI = ?, ") 'sko^pеqTiUj
        strSql.Append("    DB_SKULMTJTS_TNI = ?, ") '(ՂTX)1Zp
        strSql.Append("    DB_TIK_KBN = ? ") 'ĭ敪
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND DB_TKYSTA_YMM = ?")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' Ten SET markers, then three key markers in the order number, service kind code, start month;
    ''' the end month can change here but the start month cannot.
    ''' </summary>
    Private Function CreateUpdateInsuranceServicesSql() As String
        Dim strSql As New StringBuilder()

        strSql.Append("UPDATE T2HKN02 SET ")
        strSql.Append("    DB_TKYEND_YMM = ?, ")
        strSql.Append("    DB_KJNSVSTNI_PER = ?, ") 'sxZN[rXPʐ[
        strSql.Append("    DB_SYULMTYSN_TNI = ?, ") '(TVA)1Zp
        strSql.Append("    DB_SYULMTYSN1_TNI = ?, ") '(TVA)1~(YPj)
        strSql.Append("    DB_SYULMTYSN2_TNI = ?, ") '(TVA)1}(YQj)
        strSql.Append("    DB_SYULMTKG1_TNI = ?, ") 'sko^pêsPiYj
        strSql.Append("    DB_SYULMTKG2_TNI = ?, ") 'sko^pêsQiYj
        strSql.Append("    DB_SYULMTKG3_TNI = ?, ") 'sko^pêsRiYj
        strSql.Append("    DB_SYULMTKG4_TNI = ?, ") 'sko^pêsSiYj
        strSql.Append("    DB_SYULMTKG5_TNI = ? ") 'sko^pêsTiYj
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND DB_SVSSYU_COD = ?")
        strSql.Append("    AND DB_TKYSTA_YMM = ? ")

        Return strSql.ToString()
    End Function


    ''' <summary>
    ''' yѓT[rXt@Cf̗ڂɕtslp̐ڑ荇g폜܂B
    ''' </summary>
    ''' <returns>ppΏۍsڑXyѓT[rXt@Cf̗ڂof[^񍐃Ozq̐ڑ荇</returns>
    Private Function CreateDeleteInsuranceSql() As String
        ' Deletes exactly one insurer period by its two-part key; DeleteInsurance removes the
        ' dependent rows with separate statements.
        Dim strSql As New StringBuilder()

        strSql.Append("DELETE FROM T2HKN01 ")
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND DB_TKYSTA_YMM = ?")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' Matches the start month exactly, so service rows stored under another start month of the
    ''' same insurer are left in place.
    ''' </summary>
    Private Function CreateDeleteInsuranceServicesSql() As String
        Dim strSql As New StringBuilder()

        strSql.Append("DELETE FROM T2HKN02 ")
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND DB_TKYSTA_YMM = ?")

        Return strSql.ToString()
    End Function


    ''' <summary>
    ''' SẴI uWFNglAN^Zq擾s܂B
    ''' </summary>
    ''' <returns>SẴI uWFNglAN^Zq</returns>
    Private Function CreateFindAllInsurancesSql() As String
        ' DESC applies only to DB_TKYSTA_YMM; insurer numbers stay ascending, so within each
        ' number the newest period comes first.
        Dim strSql As New StringBuilder()

        strSql.Append("SELECT * FROM T2HKN01 ")
        strSql.Append("ORDER BY DB_PWI_BAN, DB_TKYSTA_YMM DESC")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' Sƕppɗ̕ShiŐVN̂݁jŐVppXgZbg壈qSoܤB
    ''' </summary>
    ''' <returns>SoܤZbg&\d̂I uWFNglAN^Zq</returns>
    Private Function CreateFindRecentInsurancesSql() As String
        ' The derived table reduces T2HKN01 to one (TMP_BAN, MAX_YMM) pair per number, and the
        ' WHERE joins back to fetch the full row at that month. SELECT * also returns TMP_BAN and
        ' MAX_YMM, which AssembleInsurance ignores because it reads columns by name.
        Dim strSql As New StringBuilder()

        strSql.Append("SELECT * FROM ")
        strSql.Append("    T2HKN01, ")
        strSql.Append("    (SELECT DB_PWI_BAN AS TMP_BAN, MAX(DB_TKYSTA_YMM) AS MAX_YMM ")
        strSql.Append("     FROM T2HKN01 ")
        strSql.Append("     GROUP BY DB_PWI_BAN) ")
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = TMP_BAN ")
        strSql.Append("    AND DB_TKYSTA_YMM = MAX_YMM ")
        strSql.Append("ORDER BY DB_PWI_BAN")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' Ɏx̕ShiłA,Nǂݍ݁jŐVppXgZbg@B
    ''' </summary>
    ''' <returns>SoܤZbg&\d̂I uWFNglAN^Zq</returns>
    Private Function CreateFindInsurancesSql() As String
        ' Both markers get the same month and both bounds are inclusive: a row whose start or end
        ' equals the month is included.
        Dim strSql As New StringBuilder()

        strSql.Append("SELECT * FROM T2HKN01 ")
        strSql.Append("    WHERE DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ? ")
        strSql.Append("ORDER BY DB_PWI_BAN")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' w肳ꂽI uWFNgłT[rXtB[hXg邽߂̌n[^Wxs܂B
    ''' </summary>
    ''' <returns>w肳ꂽI uWFNgłT[rXSẴfl</returns>
    Private Function CreateFindInsuranceServicesSql() As String
        ' The HKN alias is declared, but columns are named without it; this resolves because
        ' T2HKN02 is the only table in the FROM clause.
        Dim strSql As New StringBuilder()

        strSql.Append("SELECT * ")
        strSql.Append("FROM ")
        strSql.Append("    T2HKN02 AS HKN ")
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND (DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ?) ")
        strSql.Append("ORDER BY DB_SVSSYU_COD")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' wL[ɊYsԂ܂B
    ''' </summary>
    ''' <returns>wL[ɊYs</returns>
    Private Function CreateFindByPrimaryKeySql() As String
        ' Selects by exact number and start month; SetFindByPrimaryKeyParameters binds those two
        ' values in that order.
        Dim strSql As New StringBuilder()

        strSql.Append("SELECT * FROM T2HKN01 ")
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND DB_TKYSTA_YMM = ?")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' ۖւB
    ''' </summary>
    ''' <returns>؉</returns>
    Private Function CreateFindInsuranceSql() As String
        ' Matches by range rather than exact key, finding the insurer's period in force in the
        ' given month, with three markers: number, month, month. There is no ORDER BY in the text.
        Dim strSql As New StringBuilder()

        '' ՍőVf[^Ԃ悤Ƀ\[gŕׂĂB
        strSql.Append("SELECT * FROM T2HKN01 ")
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND (DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ?)")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' S̓`ԂƂɃX݂܂B
    ''' </summary>
    ''' <returns>S̓`</returns>
    Private Function CreateGetInsuranceCountSql() As String
        ' Produces one row with a single column, CNT, which GetInsuranceCount reads by that name.
        Dim strSql As New StringBuilder()

        strSql.Append("SELECT COUNT(*) AS CNT ")
        strSql.Append("FROM T2HKN01")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' Same shape as CreateFindInsuranceServicesSql but against T2HKN03, so area prices are picked
    ''' by validity range and sorted by service kind code.
    ''' </summary>
    Private Function CreateFindInsuranceAreaPriceForUpdateSql() As String
        Dim strSql As New StringBuilder()

        strSql.Append("SELECT * ")
        strSql.Append("FROM ")
        strSql.Append("    T2HKN03 ")
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND (DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ?) ")
        strSql.Append("ORDER BY DB_SVSSYU_COD")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' ̈敪e擾܂B
    ''' </summary>
    ''' <returns>̈敪e</returns>
    Private Function CreateFindInsuranceAreaPriceSql() As String
        ' Filters on insurer number only, so the area prices of every period of that insurer are
        ' returned.
        Dim strSql As New StringBuilder()

        strSql.Append("SELECT * FROM T2HKN03 ")
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' jJnڂXXV̎gpBڂǉB
    ''' </summary>
    Private Function CreateFindInsuranceAreaPriceSqlByYM() As String
        ' Exact start-month match, the same WHERE as CreateDeleteInsuranceAreaPriceSql.
        Dim strSql As New StringBuilder()

        strSql.Append("SELECT * FROM T2HKN03 ")
        strSql.Append("WHERE ")
        strSql.Append("     DB_PWI_BAN = ? ")
        strSql.Append(" AND DB_TKYSTA_YMM = ? ")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' ̈敪e擾Sql̍쐬ATѬMZ[ṼTXڎ×Ǉ݂͌₢킹܂BƂ
    ''' </summary>
    Private Function CreateFindInsuranceMaxAreaPriceSql() As String
        ' The innermost query joins T0TNK02 to T0COD01 where DB_JKHWI_KBN equals DB_COD1XX_COD,
        ' keeping rows for the district that are valid in the month and in the code group. T1
        ' groups those rows by district and takes MAX(DB_TNI_TNK). The outer query returns the
        ' DB_JKHWI_KBN of a T0TNK02 row in that district, group and month whose DB_TNI_TNK equals
        ' that maximum, the first by DB_IDX_SEQ.
        Dim sb As New System.Text.StringBuilder()
        sb.Append(" SELECT TOP 1 T2.DB_JKHWI_KBN FROM T0TNK02 AS T2, ( ") ' ĭ敪Aő̎x͋QXgpB
        sb.Append(" SELECT TOP 1 T3.DB_TIK_KBN AS TIK_KBN, MAX(T3.DB_TNI_TNK) AS TNI_TNK FROM ( ")
        ' The eight markers run as district, month, month and code group in the inner query, then
        ' district, month, month and code group in the outer WHERE; SetFindInsuranceMaxAreaPrice
        ' adds them in exactly that sequence.
        sb.Append(" SELECT * FROM T0TNK02, T0COD01 WHERE DB_TIK_KBN = ? AND DB_JKHWI_KBN = DB_COD1XX_COD ")
        sb.Append(" AND T0TNK02.DB_TKYSTA_YMM <= ? AND T0TNK02.DB_TKYEND_YMM >= ? ")
        sb.Append(" AND DB_COD1XX_KBN = ? ORDER BY DB_IDX_SEQ ASC )  AS T3 GROUP BY T3.DB_TIK_KBN ) AS T1 , T0COD01 ")
        sb.Append(" WHERE DB_TIK_KBN = ? AND T1.TIK_KBN = T2.DB_TIK_KBN ")
        ' Example: if the district's rows in the group have DB_TNI_TNK values 10, 12 and 12, T1
        ' yields 12. The outer query keeps the two rows at 12 and returns the one with the smaller
        ' DB_IDX_SEQ.
        sb.Append("   AND T1.TNI_TNK = T2.DB_TNI_TNK ")
        sb.Append("   AND T2.DB_TKYSTA_YMM <= ? AND T2.DB_TKYEND_YMM >= ? AND DB_JKHWI_KBN = DB_COD1XX_COD AND  DB_COD1XX_KBN = ?  ")
        sb.Append("   ORDER BY DB_IDX_SEQ ASC ")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' ̈敪ei󂵂܂B
    ''' </summary>
    ''' <returns>es</returns>
    Private Function CreateInsertInsuranceAreaPriceSql() As String
        Dim strSql As New StringBuilder()

        strSql.Append(" INSERT INTO T2HKN03 ")
        ' No column list is given, so the five markers fill T2HKN03's columns in table order. The
        ' table's column order must match the binding order: number, service kind, start month,
        ' end month, DB_JKHWI_KBN.
        strSql.Append(" VALUES (?, ?, ?, ?, ?) ")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' ̈敪e폜܂
    ''' </summary>
    ''' <returns>폜s</returns>
    Private Function CreateDeleteInsuranceAreaPriceSql() As String
        Dim strSql As New StringBuilder()

        ' Removes every service-kind row of one insurer period in a single statement.
        strSql.Append("DELETE FROM T2HKN03 ")
        strSql.Append("WHERE ")
        strSql.Append("    DB_PWI_BAN = ? ")
        strSql.Append("    AND DB_TKYSTA_YMM = ?")

        Return strSql.ToString()
    End Function

    ''' <summary>
    ''' ganĂ΂CplXgɑΏە̒l܂B
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    ''' <param name="insurance">Ώۂ̕ppێI</param>
    Private Sub SetInsertInsuranceParameters(ByRef command As IDbCommand, ByVal insurance As Insurance)
        ' Parameter names are labels only; OleDb binds by position, so this sequence must follow
        ' the column list of CreateInsertInsuranceSql. The optional text fields go through
        ' DBUtil.ToObj, while the number and start month that form the key are passed as they are.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insurance.GetInsuranceNo())) 'iEvWEC_
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", insurance.GetStartMonth())) 'KJn_
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(insurance.GetEndMonth()))) 'KI_
        command.Parameters.Add(New OleDbParameter("DB_HKSNAM_KNJ", DBUtil.ToObj(insurance.GetInsuranceName()))) 'ۖ(Kj)
        command.Parameters.Add(New OleDbParameter("DB_HKN_KBN", DBUtil.ToObj(insurance.GetInsuranceTypeCode()))) 'ۋ敪

        ' The limit amounts come from the object returned by GetInsuranceDivisionPayLimitBase; if
        ' that is Nothing, the first amount call raises NullReferenceException.
        Dim payLimit As InsuranceDivisionPayLimitBase = insurance.GetInsuranceDivisionPayLimitBase()

        ' DB_SKULMTYSN_TNI is always written as 0, whatever the object's NeedOfSupport amount
        ' holds. AssembleInsurance reads this column back into SetNeedOfSupportAmount, so after a
        ' round trip that amount is 0.
        command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN_TNI", 0))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN1_TNI", payLimit.GetNeedOfSupport1Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN2_TNI", payLimit.GetNeedOfSupport2Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG1_TNI", payLimit.GetNeedOfCare1Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG2_TNI", payLimit.GetNeedOfCare2Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG3_TNI", payLimit.GetNeedOfCare3Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG4_TNI", payLimit.GetNeedOfCare4Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG5_TNI", payLimit.GetNeedOfCare5Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTJTS_TNI", payLimit.GetNeedOfJigyoAmount()))
        command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", DBUtil.ToObj(insurance.GetDistrictTypeCode()))) 'ĭ敪
    End Sub

    ''' <summary>
    ''' ganĂ΂CplXgɑΏۂ̕ppێIΐl܂B
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    ''' <param name="insurance">Ώۂ̕ppێI</param>
    ''' <param name="insuranceService">Ώۂ̕ppێŻ</param>
    Private Sub SetInsertInsuranceServicesParameters(ByRef command As IDbCommand, ByVal insurance As Insurance, ByVal insuranceService As InsuranceService)
        ' The Clear is needed because InsertInsuranceServices reuses one command for every
        ' service; without it, the second element would bind twenty-six values to thirteen
        ' markers.
        command.Parameters.Clear()

        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insurance.GetInsuranceNo())) 'iEvWEC_
        command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", insuranceService.GetServiceKindCode())) 'T[rXނR[h
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", insurance.GetStartMonth())) 'KJn_
        ' The end month is passed directly here, not through DBUtil.ToObj as in
        ' SetInsertInsuranceParameters.
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_END", insurance.GetEndMonth())) 'KI_
        command.Parameters.Add(New OleDbParameter("DB_KJNSVSTNI_PER", insuranceService.GetBaseServiceExpenseRate())) 'ISxZN[rXPʐ[

        Dim payLimit As InsuranceServiceKindPayLimitBase = insuranceService.GetInsuranceServiceKindPayLimitBase()

        ' As in the T2HKN01 insert, the first limit column is written as 0; only the support 1 and
        ' 2 and care 1 to 5 amounts come from the object.
        command.Parameters.Add(New OleDbParameter("DB_SYULMTYSN_GAK", 0))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTYSN1_GAK", payLimit.GetNeedOfSupport1Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTYSN2_GAK", payLimit.GetNeedOfSupport2Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG1_GAK", payLimit.GetNeedOfCare1Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG2_GAK", payLimit.GetNeedOfCare2Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG3_GAK", payLimit.GetNeedOfCare3Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG4_GAK", payLimit.GetNeedOfCare4Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG5_GAK", payLimit.GetNeedOfCare5Amount()))
    End Sub

    ''' <summary>
    ''' ganĂ΂CplXgɑΏۂ̕ppێIΐl܂B
    ''' </summary>
    ''' <param name="command">Ώۂ̃Rlk</param>
    ''' <param name="insurance">Ώۂ̕ppێI</param>
    Private Sub SetUpdateInsuranceParameters(ByRef command As IDbCommand, ByVal insurance As Insurance)
        ' Adds thirteen SET values, then the number and start month for the WHERE, fifteen in all
        ' to match CreateUpdateInsuranceSql; unlike the insert, the name is passed without
        ' DBUtil.ToObj.
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(insurance.GetEndMonth()))) 'KI_
        command.Parameters.Add(New OleDbParameter("DB_HKSNAM_KNJ", insurance.GetInsuranceName())) 'ۖ(Kj)
        command.Parameters.Add(New OleDbParameter("DB_HKN_KBN", DBUtil.ToObj(insurance.GetInsuranceTypeCode()))) 'ۋ敪

        Dim payLimit As InsuranceDivisionPayLimitBase = insurance.GetInsuranceDivisionPayLimitBase()

        ' Forced to 0 on update as well, so an update overwrites any nonzero value stored in this
        ' column.
        command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN_TNI", 0))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN1_TNI", payLimit.GetNeedOfSupport1Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN2_TNI", payLimit.GetNeedOfSupport2Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG1_TNI", payLimit.GetNeedOfCare1Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG2_TNI", payLimit.GetNeedOfCare2Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG3_TNI", payLimit.GetNeedOfCare3Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG4_TNI", payLimit.GetNeedOfCare4Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTKG5_TNI", payLimit.GetNeedOfCare5Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SKULMTJTS_TNI", payLimit.GetNeedOfJigyoAmount()))
        command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", DBUtil.ToObj(insurance.GetDistrictTypeCode()))) 'ĭ敪

        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insurance.GetInsuranceNo()))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", insurance.GetStartMonth()))
    End Sub

    ''' <summary>
    ''' ganĂ΂CplXgɂ^ێŻ܂B
    ''' ÍTX̏
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    ''' <param name="insuranceService">Ώۂ̕ppێŻ</param>
    Private Sub SetUpdateInsuranceServicesParameters(ByRef command As IDbCommand, ByVal insurance As Insurance, ByVal insuranceService As InsuranceService)
        ' Clears and rebinds for each element of the command reused by UpdateInsuranceServices;
        ' the key values are added last because the WHERE follows the SET list.
        command.Parameters.Clear()

        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", insurance.GetEndMonth())) 'KI_
        command.Parameters.Add(New OleDbParameter("DB_KJNSVSTNI_PER", insuranceService.GetBaseServiceExpenseRate())) 'ISxZN[rXPʐ[

        Dim payLimit As InsuranceServiceKindPayLimitBase = insuranceService.GetInsuranceServiceKindPayLimitBase()

        ' Here the first limit column takes GetNeedOfSupportAmount from the object, whereas the
        ' insert path writes 0.
        command.Parameters.Add(New OleDbParameter("DB_SYULMTYSN_GAK", payLimit.GetNeedOfSupportAmount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTYSN1_GAK", payLimit.GetNeedOfSupport1Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTYSN2_GAK", payLimit.GetNeedOfSupport2Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG1_GAK", payLimit.GetNeedOfCare1Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG2_GAK", payLimit.GetNeedOfCare2Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG3_GAK", payLimit.GetNeedOfCare3Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG4_GAK", payLimit.GetNeedOfCare4Amount()))
        command.Parameters.Add(New OleDbParameter("DB_SYULMTKG5_GAK", payLimit.GetNeedOfCare5Amount()))

        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insurance.GetInsuranceNo())) 'iEvWEC_
        command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", insuranceService.GetServiceKindCode())) 'T[rXނR[h
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", insurance.GetStartMonth())) 'KJn_
    End Sub

    ''' <summary>
    ''' ganĂ΂CplXgɑΏۂ̕ppێIȊO܂B
    ''' </summary>
    ''' <param name="command">Ώۂ̃Rlk</param>
    ''' <param name="insurance">Ώۂ̕ppێI</param>
    Private Sub SetDeleteInsuranceParameters(ByRef command As IDbCommand, ByVal insurance As Insurance)
        ' Binds the two-part key in WHERE order: number, then start month.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insurance.GetInsuranceNo()))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", insurance.GetStartMonth()))
    End Sub

    ''' <summary>
    ''' ganĂ΂CplXgɑΏۂ̐ڑɂ^܂B
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    Private Sub SetDeleteInsuranceServicesParameters(ByRef command As IDbCommand, ByVal insuranceNo As String, ByVal startMonth As String)
        ' Binds the same two values as SetDeleteInsuranceParameters, but from plain strings, so
        ' callers can pass another object's key, as UpdateOldInsurance does with
        ' updatableInsurance.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo)) 'ppԍ
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth)) 'KJn_
    End Sub


    ''' <summary>
    ''' ganĂ΂CplXgɑΏۂ_^܂B
    ''' </summary>
    ''' <param name="command">Ώۂ̃Rlk</param>
    ''' <param name="yyyymm">ƎxB</param>
    Private Sub SetFindInsurancesParameters(ByRef command As IDbCommand, ByVal yyyymm As String)
        ' yyyymm fills both the upper bound on the start month and the lower bound on the end
        ' month.
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", yyyymm))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", yyyymm))
    End Sub

    ''' <summary>
    ''' ganĂ΂CplXgɂ̿w^܂B
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    ''' <param name="insurance">Ώۂ̕ppێI</param>
    Private Sub SetFindByPrimaryKeyParameters(ByRef command As IDbCommand, ByVal insurance As Insurance)
        ' Binds number, then start month, for the two markers of CreateFindByPrimaryKeySql.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insurance.GetInsuranceNo())) 'iEvWEC_
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", insurance.GetStartMonth())) 'KJn_
    End Sub

    ''' <summary>
    ''' ۖel(p)
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    Private Sub SetFindInsuranceParameters(ByRef command As IDbCommand, ByVal insuranceNo As String, ByVal startMonth As String)
        ' Three values for three markers: the number, then startMonth twice, once for each bound
        ' of the range test.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", startMonth))
    End Sub

    ''' <summary>
    ''' ore(p)
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    Private Sub SetFindInsuranceServicesParameters(ByRef command As IDbCommand, ByVal insuranceNo As String, ByVal startMonth As String)
        ' Binding is identical to SetFindInsuranceParameters; the order number, month, month must
        ' still follow CreateFindInsuranceServicesSql.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", startMonth))
    End Sub

    ''' <summary>
    ''' Three values for the three markers of CreateFindInsuranceAreaPriceForUpdateSql: number, then
    ''' the month for both range bounds.
    ''' </summary>
    Private Sub SetFindInsuranceAreaPriceForUpdateParameters(ByRef command As IDbCommand, ByVal insuranceNo As String, ByVal startMonth As String)
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", startMonth))
    End Sub

    ''' <summary>
    ''' ganĂ΂CplXgɏo͂𖄂ߍ݂܂B
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    Private Sub SetFindInsuranceAreaPrice(ByRef command As IDbCommand, ByVal insuranceNo As String)

        ' One value for the single marker of CreateFindInsuranceAreaPriceSql.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo))

    End Sub

    ''' <summary>
    ''' ganĂ΂CplXgɑ̏͂𖄂ߍ݂܂B
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    Private Sub SetFindInsuranceAreaPrice(ByRef command As IDbCommand, ByVal insuranceNo As String, ByVal startMonth As String)

        ' Two values for the exact-match query of CreateFindInsuranceAreaPriceSqlByYM: number,
        ' then start month.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))

    End Sub

    ''' <summary>
    ''' ganĂ΂CplXgɏo͂𖄂ߍ݂܂B
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    ''' <param name="startYM">Jn</param>
    Private Sub SetFindInsuranceMaxAreaPrice(ByRef command As IDbCommand, ByVal chiikiKubun As String, ByVal codeKbn As String, ByVal startYM As String)
        ' The first four values serve the inner subquery and the last four repeat them for the
        ' outer WHERE; OleDb ignores the duplicated names and uses only their order.
        command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", chiikiKubun))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startYM))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", startYM))
        command.Parameters.Add(New OleDbParameter("DB_COD1XX_KBN", codeKbn))
        command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", chiikiKubun))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startYM))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", startYM))
        command.Parameters.Add(New OleDbParameter("DB_COD1XX_KBN", codeKbn))
    End Sub

    ''' <summary>
    ''' ganĂ΂CplXg̈敪eIuWFNg\LTyѬML͂𖄂ߍ񂾂.
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    Private Sub SetInsertInsuranceAreaPriceParameters(ByRef command As IDbCommand, ByVal insuranceAreaPrice As InsuranceDistrictCost)
        ' Every value comes from the InsuranceDistrictCost itself, including its own start and end
        ' month, so each row's key is whatever the object carries.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceAreaPrice.GetInsuranceNo())) 'iEvWEC_
        command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", insuranceAreaPrice.GetServiceKindCode())) 'T[rXނR[h
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", insuranceAreaPrice.GetStartMonth())) 'KJn_
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", insuranceAreaPrice.GetEndMonth())) 'KI_
        command.Parameters.Add(New OleDbParameter("DB_JKHWI_KBN", insuranceAreaPrice.GetPayrollTypeCode())) 'xqR[h
    End Sub

    ''' <summary>
    ''' ganĂ΂CplXg̈敪eIuWFNg폜ΏۂƂsЃtB[hi񁜁{ppԍj܂B
    ''' </summary>
    ''' <param name="command">NGNdl</param>
    ''' <param name="insuranceNo">폜Ώۂ̕ppԍ</param>
    Private Sub SetDeleteInsuranceAreaPriceParameters(ByRef command As IDbCommand, ByVal insuranceNo As String, ByVal startMonth As String)
        ' Number, then start month, matching the two markers of CreateDeleteInsuranceAreaPriceSql.
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo)) 'ppԍ
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
    End Sub

    ''' <summary>
    ''' ãÑAŜNVǋSł́sB
    ''' </summary>
    ''' <param name="command">ObenT_</param>
    ''' <param name="updatableInsurance">VpI</param>
    ''' <param name="insurance">NVI</param>
    Private Sub SetUpdateInsuranceParameters(ByRef command As IDbCommand, ByVal updatableInsurance As Insurance, ByVal insurance As Insurance)
        ' JnNɓ NVJñvܥꍇA
        ' ęAgbvfBbgs
        If updatableInsurance.GetStartMonth().CompareTo(insurance.GetStartMonth()) >= 0 Then
            ' This branch runs when updatableInsurance starts at or after insurance: each SET
            ' value, including the new start month, comes from insurance, while the WHERE keeps
            ' updatableInsurance's key to find the existing row. The test must agree with the one
            ' in UpdateOldInsurance, or the row and its dependents would be rebuilt from different
            ' objects.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", DBUtil.ToObj(insurance.GetStartMonth()))) 'KJn_
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(insurance.GetEndMonth()))) 'KI_
            command.Parameters.Add(New OleDbParameter("DB_HKSNAM_KNJ", insurance.GetInsuranceName())) 'ۖ(Kj)
            command.Parameters.Add(New OleDbParameter("DB_HKN_KBN", DBUtil.ToObj(insurance.GetInsuranceTypeCode()))) 'ۋ敪

            Dim payLimit As InsuranceDivisionPayLimitBase = insurance.GetInsuranceDivisionPayLimitBase()

            ' The first limit column is 0 in both branches, as in the other T2HKN01 writers.
            command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN_TNI", 0))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN1_TNI", payLimit.GetNeedOfSupport1Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN2_TNI", payLimit.GetNeedOfSupport2Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG1_TNI", payLimit.GetNeedOfCare1Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG2_TNI", payLimit.GetNeedOfCare2Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG3_TNI", payLimit.GetNeedOfCare3Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG4_TNI", payLimit.GetNeedOfCare4Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG5_TNI", payLimit.GetNeedOfCare5Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTJTS_TNI", payLimit.GetNeedOfJigyoAmount()))
            command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", DBUtil.ToObj(insurance.GetDistrictTypeCode()))) 'ĭ敪

            ' In both branches the WHERE values come from updatableInsurance, because they are the
            ' row's current key.
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", updatableInsurance.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", updatableInsurance.GetStartMonth()))
        Else
            ' In this branch updatableInsurance starts before insurance, so all sixteen values
            ' come from updatableInsurance and the start month is set to the value it already has.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", DBUtil.ToObj(updatableInsurance.GetStartMonth()))) 'KJn_
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(updatableInsurance.GetEndMonth()))) 'KI_
            command.Parameters.Add(New OleDbParameter("DB_HKSNAM_KNJ", updatableInsurance.GetInsuranceName())) 'ۖ(Kj)
            command.Parameters.Add(New OleDbParameter("DB_HKN_KBN", DBUtil.ToObj(updatableInsurance.GetInsuranceTypeCode()))) 'ۋ敪

            Dim payLimit As InsuranceDivisionPayLimitBase = updatableInsurance.GetInsuranceDivisionPayLimitBase()

            command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN_TNI", 0))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN1_TNI", payLimit.GetNeedOfSupport1Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTYSN2_TNI", payLimit.GetNeedOfSupport2Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG1_TNI", payLimit.GetNeedOfCare1Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG2_TNI", payLimit.GetNeedOfCare2Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG3_TNI", payLimit.GetNeedOfCare3Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG4_TNI", payLimit.GetNeedOfCare4Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTKG5_TNI", payLimit.GetNeedOfCare5Amount()))
            command.Parameters.Add(New OleDbParameter("DB_SKULMTJTS_TNI", payLimit.GetNeedOfJigyoAmount()))
            command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", DBUtil.ToObj(updatableInsurance.GetDistrictTypeCode()))) 'ĭ敪

            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", updatableInsurance.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", updatableInsurance.GetStartMonth()))
        End If
    End Sub

    ''' <summary>
    ''' ں/R/ں/RR\ʃv܂B
    ''' </summary>
    ''' <param name="dataReader">f[^[_[</param>
    ''' <returns>ppIuWFNg</returns>
    Private Function AssembleInsurance(ByVal dataReader As IDataReader) As Insurance
        ' T2HKN01 ֌WȂveBsX܂B
        ' ڕW+ڕWX֎jڕW܂B

        Dim iResult As New Insurance()
        ' Maps one T2HKN01 row into a new Insurance by column name, so extra columns such as
        ' TMP_BAN and MAX_YMM from the recent-insurances join are ignored. The service and
        ' area-price lists are not filled here.
        iResult.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))         'iEvWEC_
        iResult.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))       'KJn_
        iResult.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))         'KI_
        iResult.SetInsuranceName(DBUtil.ToStr(dataReader("DB_HKSNAM_KNJ")))    'ۖ(Kj)
        iResult.SetInsuranceType(DBUtil.ToStr(dataReader("DB_HKN_KBN")))       'ۋ敪

        ' ĭ敪i3:Zpj
        iResult.SetDistrictTypeCode(DBUtil.ToStr(dataReader("DB_TIK_KBN")))

        ' The limit setters below act on the object obtained from this new Insurance, not on a
        ' separately created one.
        Dim divisionPayLimitBase As InsuranceDivisionPayLimitBase = iResult.GetInsuranceDivisionPayLimitBase()
        '   Adv̒` sko^pÂȂΌnsۑׂlP{Q|PW  sol^pZpl1ǉ
        ' K{ڂȂ΂kŃ`FbNĂB

        '' sko^pZp
        ' Zp̏ꍇ DB_SKULMTYSN_TNI = 1^ſɁADB_SKULMTYSN1_TNI+DB_SKULMTYSN2_TNI  JT̕
        ' *Ή@ ,ق͒l 1 ̂܂܁BDȎ͒An = A + B ƂȂ̂ŕsvʂ͍ȂBestYVADB_SKULMTYSN_TNI 1ɍ@DASjB
        ' ڕW N1 N2 \100l̂悤ȏꍇ́ADB_SKULMTYSN1_TNI 25-10 3ifW̐Zpȍ~̂jA
        ' DB_SKULMTYSN2_TNI͐Z{MjB
        '' sko^psP \ NEEW @
        ' ڕWłANj͊oĂ¢āA
        'AWłAĎQ𒴂悤ȏꍇ́ADB_SKULMTKG2_TNI \ʂ(N)B
        'ȏAAȗW͒l0B
        'D\\́ANȏAłB
        'ΏۊO DB_SKULMTKG3_TNI \ N3ȏŉ͉(N)B
        'ΏۊO DB_SKULMTKG4_TNI í񂪊sC͉(N)B
        'ΏۊO DB_SKULMTKG5_TNI 
        ''ĭ^gSoo

        divisionPayLimitBase.SetNeedOfSupportAmount(DBUtil.ToInt(dataReader("DB_SKULMTYSN_TNI")))
        ' DB_SKULMTYSN_TNI is read into NeedOfSupportAmount just above; the T2HKN01 writers store
        ' 0 there, so a row they wrote reads back as 0.
        divisionPayLimitBase.SetNeedOfSupport1Amount(DBUtil.ToInt(dataReader("DB_SKULMTYSN1_TNI")))
        divisionPayLimitBase.SetNeedOfSupport2Amount(DBUtil.ToInt(dataReader("DB_SKULMTYSN2_TNI")))
        divisionPayLimitBase.SetNeedOfCare1Amount(DBUtil.ToInt(dataReader("DB_SKULMTKG1_TNI")))
        divisionPayLimitBase.SetNeedOfCare2Amount(DBUtil.ToInt(dataReader("DB_SKULMTKG2_TNI")))
        divisionPayLimitBase.SetNeedOfCare3Amount(DBUtil.ToInt(dataReader("DB_SKULMTKG3_TNI")))
        divisionPayLimitBase.SetNeedOfCare4Amount(DBUtil.ToInt(dataReader("DB_SKULMTKG4_TNI")))
        divisionPayLimitBase.SetNeedOfCare5Amount(DBUtil.ToInt(dataReader("DB_SKULMTKG5_TNI")))
        divisionPayLimitBase.SetNeedOfJigyoAmount(DBUtil.ToInt(dataReader("DB_SKULMTJTS_TNI")))

        Return iResult
    End Function

    ''' <summary>
    ''' ۂńvܰBuĭ^gSooT[rX[h̃IuWFNgԂB
    ''' </summary>
    ''' <param name="dataReader">f[^[_[</param>
    ''' <returns>ۂńvܰ</returns>
    Private Function AssembleInsuranceService(ByVal dataReader As IDataReader) As InsuranceService
        ' ۂɊւ邷ׂẴT[rX\ɑgݍݗpIuWFNg̐ƂȂvNXB
        ' TXT[rXtB[hBF2TYDB_SVSSYU_COD パL[FĘA,KJE,^ɊїLB  

        Dim iResult As New InsuranceService(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
        ' The service kind code goes in through the constructor, and the rate is converted with
        ' DBUtil.ToShort. The row's insurer number and months are not copied, because
        ' InsertInsuranceServices takes them from the owning Insurance when writing.
        iResult.SetBaseServiceExpenseRate(DBUtil.ToShort(dataReader("DB_KJNSVSTNI_PER")))      'sxZN[rXPʐ[

        Dim serviceKindPayLimit As InsuranceServiceKindPayLimitBase = iResult.GetInsuranceServiceKindPayLimitBase()
        ' The first limit column is read even though the insert path stores 0 there; only the
        ' update path writes the object's own value.
        serviceKindPayLimit.SetNeedOfSupportAmount(DBUtil.ToInt(dataReader("DB_SYULMTYSN_TNI"))) '(TVA)1\ϒlĉ悤utĭ^gSoov Ȃ瑊Ordv
        serviceKindPayLimit.SetNeedOfSupport1Amount(DBUtil.ToInt(dataReader("DB_SYULMTYSN1_TNI")))
        serviceKindPayLimit.SetNeedOfSupport2Amount(DBUtil.ToInt(dataReader("DB_SYULMTYSN2_TNI")))
        serviceKindPayLimit.SetNeedOfCare1Amount(DBUtil.ToInt(dataReader("DB_SYULMTKG1_TNI")))
        serviceKindPayLimit.SetNeedOfCare2Amount(DBUtil.ToInt(dataReader("DB_SYULMTKG2_TNI")))
        serviceKindPayLimit.SetNeedOfCare3Amount(DBUtil.ToInt(dataReader("DB_SYULMTKG3_TNI")))
        serviceKindPayLimit.SetNeedOfCare4Amount(DBUtil.ToInt(dataReader("DB_SYULMTKG4_TNI")))
        serviceKindPayLimit.SetNeedOfCare5Amount(DBUtil.ToInt(dataReader("DB_SYULMTKG5_TNI")))

        Return iResult
    End Function

    ''' <summary>
    ''' ۂɌq̕Shiɏ]j߂B
    ''' </summary>
    ''' <param name="dataReader">f[^[_[</param>
    ''' <returns>ۂɌq̕Shi</returns>
    Private Function AssembleInsuranceAreaPrice(ByVal dataReader As IDataReader) As InsuranceDistrictCost
        ' ۂɊւ̈敪e\Ɉʒu鑮ڂɏÇIuWFNg̐ƂȂvNX

        Dim iResult As New InsuranceDistrictCost()

        ' Copies all five T2HKN03 columns, the same five fields InsertInsuranceAreaPrice binds, so
        ' the object can be written back unchanged.
        iResult.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))          'iEvWEC_
        iResult.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))   'T[rXނR[h
        iResult.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))        'KJn_
        iResult.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))          'KI_
        iResult.SetPayrollTypeCode(DBUtil.ToStr(dataReader("DB_JKHWI_KBN")))    'xqR[h

        Return iResult
    End Function

    ''' <summary>
    ''' ۂɐÌ̈敪e1xty܂.
    ''' </summary>
    ''' <param name="dataReader">f[^[_[</param>
    ''' <returns>ۂɐÌ̈敪ep</returns>
    Private Function AssembleInsuranceMaxAreaPrice(ByRef dataReader As IDataReader, ByVal serviceKindCode As String) As InsuranceDistrictCost
        ' ۂɊւ̈敪e\Ɉʒu鑮ڂɏÇIuWFNg̐ƂȂvNX

        Dim iResult As New InsuranceDistrictCost()
        ' The insurer number is set to String.Empty and the months are left unset. Only
        ' DB_JKHWI_KBN comes from the row, so the same row can be assembled several times with
        ' different service kind codes.
        iResult.SetInsuranceNo(String.Empty)                                    ' ppԍ s 
        iResult.SetServiceKindCode(serviceKindCode)           ' T[rXR[h
        iResult.SetPayrollTypeCode(DBUtil.ToStr(dataReader("DB_JKHWI_KBN")))    'xqR[h

        Return iResult
    End Function

End Class
