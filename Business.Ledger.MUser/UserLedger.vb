' Business operations for the user ledger. Each public method opens its own connection from
' ConnectionFactory, gets the DAO from UserLedgerDAOFactory, makes one or more DAO calls and
' closes the connection in Finally. Register, modify and remove each run one DAO call inside a
' transaction that is committed or rolled back, while the reads run without one. In most methods a
' DAOException reaches the caller unchanged, while any other exception is logged and rethrown as a
' BusinessException carrying the EKB001 UI message. Full user records are built by
' GetCompleteUser, which loads the user row and then seven related lookups keyed by that row's
' sequence number.
#Region " Option declarations "
Option Explicit On 
Option Strict On
#End Region

#Region " Imports statements "
Imports Util.Resource
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.MUser.DAO
Imports Util.DateUtil
Imports Util.Logger
#End Region

''' <summary>
''' Has no instance fields, so no state carries over inside the class from one call to the next.
''' Every method works only from its arguments and a connection it opens itself or is handed.
''' </summary>
Public Class UserLedger


#Region " Singleton "

    ''' <summary>
    ''' Singleton instance
    ''' </summary>
    Private Shared singleton As New UserLedger()


    ''' <summary>
    ''' Returns singleton instance.
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetInstance() As UserLedger
        ' The shared field is set when the type is first used, so every caller gets the same
        ' instance and never Nothing.
        Return singleton
    End Function

    ''' <summary>
    ''' Default constructor.
    ''' </summary>
    Private Sub New()
    End Sub

#End Region

    ''' <summary>
    ''' Register new user.
    ''' </summary>
    ''' <param name="user"></param>
    Public Sub RegistUser(ByVal user As User)

        ' The new sequence number comes from the current maximum plus one, read on a separate
        ' connection before the insert transaction below is opened and outside it.
        Dim no As Integer = Me.GetNextSeqNo()
        ' SetSeqNo changes the caller's object, so the user keeps this number even if the insert
        ' later fails and is rolled back.
        user.SetSeqNo(no)

        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        ' Starts as Nothing so the Catch blocks can tell whether BeginTransaction had returned a
        ' transaction before the failure.
        Dim trn As IDbTransaction = Nothing
        Try

            trn = con.BeginTransaction()
            ' The insert runs on the transaction, and nothing is kept for good until Commit
            ' succeeds.
            UserLedgerDAOFactory.GetUserLedgerDAO().InsertUser(trn, user)

            trn.Commit()
        Catch ex As Global.DAO.DAOException
            ' Catch clauses are tried top to bottom, so a DAOException is rolled back and rethrown
            ' here without logging or wrapping before the general clause can see it.
            If Not trn Is Nothing Then trn.Rollback()
            Throw ex
        Catch ex As Exception
            If Not trn Is Nothing Then trn.Rollback()
            LogUtil.WriteLog(ex, Nothing)
            ' Any other failure is logged, then replaced by a BusinessException whose text is the
            ' EKB001 UI message, with the original kept as the inner exception.
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            ' Runs after commit, rollback or a throw alike, so the connection opened above is
            ' closed on every path.
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Modify user.
    ''' </summary>
    ''' <param name="user"></param>
    Public Sub ModifyUser(ByVal user As User)

        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Dim trn As IDbTransaction = Nothing
        Try

            trn = con.BeginTransaction()

            ' Same commit or roll back handling as RegistUser, but the user's sequence number is
            ' used as the caller left it and is not assigned here.
            UserLedgerDAOFactory.GetUserLedgerDAO().UpdateUser(trn, user)

            trn.Commit()
        Catch ex As Global.DAO.DAOException
            If Not trn Is Nothing Then trn.Rollback()
            Throw ex
        Catch ex As Exception
            If Not trn Is Nothing Then trn.Rollback()
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Remove user.
    ''' </summary>
    ''' <param name="user"></param>
    Public Sub RemoveUser(ByVal user As User)
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Dim trn As IDbTransaction = Nothing
        Try

            trn = con.BeginTransaction()

            ' Same transaction and error handling as RegistUser and ModifyUser. Which rows
            ' DeleteUser removes is decided inside the DAO.
            UserLedgerDAOFactory.GetUserLedgerDAO().DeleteUser(trn, user)

            trn.Commit()
        Catch ex As Global.DAO.DAOException
            If Not trn Is Nothing Then trn.Rollback()
            Throw ex
        Catch ex As Exception
            If Not trn Is Nothing Then trn.Rollback()
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns user.
    ''' </summary>
    ''' <param name="insuredNo">User's insured number.</param>
    ''' <param name="insuranceNo">User's insurance number.</param>
    ''' <returns>User info.</returns>
    Public Function GetUser(ByVal insuredNo As String, ByVal insuranceNo As String) As User
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDAO As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()

            ' GetCompleteUser runs eight queries on this one connection: the user row first,
            ' then seven related lookups.
            Return GetCompleteUser(con, userLedgerDAO, insuredNo, insuranceNo)
        Catch ex As Global.DAO.EntityNotFoundException
            ' A missing user is not an error here. The caller receives a new User holding only the
            ' two numbers passed in, with no sequence number set and no related data. This clause
            ' comes before the DAOException one because the first matching Catch wins.
            Dim mNewUser As New User()
            mNewUser.SetInsuredNo(insuredNo)
            mNewUser.SetInsuranceNo(insuranceNo)
            Return mNewUser
        Catch ex As Global.DAO.DAOException
            ' Other DAO failures pass through unchanged, and the connection is still closed in
            ' Finally.
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns all Users.
    ''' </summary>
    ''' <returns>Users List.</returns>
    Public Function GetUsers() As IList
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDAO As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()

            ' The entries come straight from FindAllUsers. No GetCompleteUser step is run on them
            ' here.
            Return userLedgerDAO.FindAllUsers(con)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns all ListViewUsers.
    ''' </summary>
    ''' <returns>Users List.</returns>
    Public Function GetListViewUsers() As IList
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDAO As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()

            ' Same shape as GetUsers, reading through FindAllListViewUsers instead.
            Return userLedgerDAO.FindAllListViewUsers(con)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns all PrintCompleteUsers.(yyyymm)
    ''' </summary>
    ''' <returns>Users List.</returns>
    Public Function GetPrintCompleteUsers(ByVal yyyymm As String) As IList
        ' GetPrintUsers opens and closes its own connection, so the list is read before the
        ' connection below exists and apart from it.
        Dim userList As IList = GetPrintUsers(yyyymm)
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Dim completeUserList As IList = New ArrayList()
        Try
            Dim userDAO As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            For Each user As User In userList
                ' Each listed user is reloaded by its two keys through GetCompleteUser, which
                ' makes eight DAO calls per user. For 10 listed users that is one list call plus
                ' 80 more on this single connection.
                completeUserList.Add(GetCompleteUser(con, userDAO, user.GetInsuredNo(), user.GetInsuranceNo()))
            Next

            Return completeUserList
        Catch ex As Global.DAO.EntityNotFoundException
            ' Unlike in GetUser, a user listed by GetPrintUsers but not found on reload is an
            ' error here. The whole call fails with the EKB001 BusinessException and no partial
            ' list is returned.
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns all PrintCompleteUsers.(userChoiceFlag, yyyymm, userCareState, hokensyaNo, benefitRate)
    ''' </summary>
    ''' <returns>Users List.</returns>
    Public Function GetPrintCompleteUsers(ByVal userChoiceFlag As Boolean, ByVal yyyymm As String, ByVal userCareState As UserCareState, ByVal hokensyaNo As String, ByVal benefitRate As Short) As IList
        ' Same two-stage load as the yyyymm overload, with the filtered GetPrintUsers overload
        ' supplying the list that is then reloaded user by user.
        Dim userList As IList = GetPrintUsers(userChoiceFlag, yyyymm, userCareState, hokensyaNo, benefitRate)
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Dim completeUserList As IList = New ArrayList()
        Try
            Dim userDAO As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            For Each user As User In userList
                completeUserList.Add(GetCompleteUser(con, userDAO, user.GetInsuredNo(), user.GetInsuranceNo()))
            Next

            Return completeUserList
        Catch ex As Global.DAO.EntityNotFoundException
            ' A listed user that cannot be reloaded fails the whole call, exactly as in the yyyymm
            ' overload.
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns all PrintUsers.(userChoiceFlag, yyyymm, userCareState, hokensyaNo, benefitRate)
    ''' </summary>
    ''' <returns>Users List.</returns>
    Public Function GetPrintUsers(ByVal userChoiceFlag As Boolean, ByVal yyyymm As String, ByVal userCareState As UserCareState, ByVal hokensyaNo As String, ByVal benefitRate As Short) As IList
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDAO As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            '日付作成
            Dim jyohoYMD As String = ToDominicalDate(ToJapaneseMonth(yyyymm), False)
            ' The DAO receives the converted jyohoYMD string, not yyyymm itself. If either
            ' DateUtil conversion throws on yyyymm, no query runs and the failure surfaces below
            ' as the EKB001 BusinessException.
            Return userLedgerDAO.GetPrintUsers(con, userChoiceFlag, jyohoYMD, userCareState, hokensyaNo, benefitRate)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns all PrintUsers.(yyyymm)
    ''' </summary>
    ''' <returns>Users List.</returns>
    Public Function GetPrintUsers(ByVal yyyymm As String) As IList
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDAO As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            '日付作成
            Dim jyohoYMD As String = ToDominicalDate(ToJapaneseMonth(yyyymm), False)
            ' Same date conversion as the filtered overload, but the converted date is the only
            ' filter passed to the DAO.
            Return userLedgerDAO.GetPrintUsers(con, jyohoYMD)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 指定法別番号の公費を利用している利用者数を返す.
    ''' </summary>
    ''' <returns>利用者数.</returns>
    Public Function GetUsePublicExpensesCount(ByVal lawNo As String) As Integer
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            ' Only DAOException is caught here. Any other exception reaches the caller as is,
            ' without the logging or EKB001 wrapping the other count methods apply, though the
            ' connection is still closed.
            Return UserLedgerDAOFactory.GetUserLedgerDAO().GetUsePublicExpensesCount(con, lawNo)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 全ての利用者数を返す.
    ''' </summary>
    ''' <returns>利用者数.</returns>
    Public Function GetUserCount() As Integer
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            ' Counts through GetAllUserCount with no filter applied.
            Return UserLedgerDAOFactory.GetUserLedgerDAO().GetAllUserCount(con)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 指定保険者に所属する利用者数を返す.
    ''' </summary>
    ''' <returns>利用者数.</returns>
    Public Function GetUserCount(ByVal insuranceNo As String) As Integer
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            ' The insurance number is prefixed with "00" before the query, so "123456" is sent as
            ' "00123456".
            Return UserLedgerDAOFactory.GetUserLedgerDAO().GetUserCount(con, "00" & insuranceNo)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 指定事業所の利用者数を返す.
    ''' </summary>
    ''' <returns>利用者数.</returns>
    Public Function GetUserCount(ByVal office As Office) As Integer
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            ' The whole Office object is handed to the DAO, which decides what to count by.
            Return UserLedgerDAOFactory.GetUserLedgerDAO().GetUserCount(con, office)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 住所地特例（T2RYS08）の保険者番号（DB_SSZPWI_BAN）が指定保険者番号である利用者数を返す.
    ''' </summary>
    ''' <returns>利用者数.</returns>
    Public Function GetUserAdressCount(ByVal insuranceNo As String) As Integer
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            ' Unlike GetUserCount(String) and GetUserSocialWelfareReductionsCount, this passes the
            ' insurance number to the DAO without the "00" prefix.
            Return UserLedgerDAOFactory.GetUserLedgerDAO().GetUserAdressCount(con, insuranceNo)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 指定保険者に所属する利用者のうち社会福祉軽減を適用している利用者数を返す.
    ''' </summary>
    ''' <returns>利用者数.</returns>
    Public Function GetUserSocialWelfareReductionsCount(ByVal insuranceNo As String) As Integer
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            ' Uses the same "00" prefix as GetUserCount(String), so both counts are asked with the
            ' insurance number in the same form.
            Return UserLedgerDAOFactory.GetUserLedgerDAO().GetUserSocialWelfareReductionsCount(con, "00" & insuranceNo)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns next max sequence number.
    ''' </summary>
    ''' <returns></returns>
    Private Function GetNextSeqNo() As Integer
        Dim con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
        Try
            ' The next number is the current maximum plus one, so a maximum of 41 gives 42. What
            ' GetMaxSeqNo returns when there are no users is up to the DAO; if it returns 0, the
            ' first user gets 1.
            Dim maxSeqNo As Integer = UserLedgerDAOFactory.GetUserLedgerDAO().GetMaxSeqNo(con)
            Return maxSeqNo + 1
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns complete user with UserCareState, UserInsurance and UserPublicExpense.
    ''' </summary>
    ''' <param name="insuredNo">insuredNo</param>
    ''' <param name="insuranceNo">insuranceNo</param>
    ''' <returns></returns>
    Private Function GetCompleteUser(ByRef con As IDbConnection, ByVal dao As IUserLedgerDAO, ByVal insuredNo As String, ByVal insuranceNo As String) As User
        ' Every lookup below is keyed on this row's sequence number, so the user row must load
        ' first. If FindByPrimaryKey throws, none of the seven lookups run and the exception goes
        ' to the caller, which decides whether a missing user is an error.
        Dim user As User = dao.FindByPrimaryKey(con, insuredNo, insuranceNo)

        ' User Care State Info
        Dim userStateList As IList = dao.FindUserCareStates(con, user.GetSeqNo())

        ' User Insurance Info
        Dim UserInsuranceList As IList = dao.FindUserInsurances(con, user.GetSeqNo())

        ' User PublicExpense Info
        Dim userPublicExpenseList As IList = dao.FindUserPublicExpenses(con, user.GetSeqNo())

        ' User Service Info
        Dim userService As UserService = dao.FindUserService(con, user.GetSeqNo())

        ' User FoodResidenceCost Info
        Dim userFoodResidenceCostList As IList = dao.FindUserFoodResidenceCosts(con, user.GetSeqNo())

        ' User SocialWelfareReduction Info
        Dim userSocialWelfareReductionList As IList = dao.FindUserSocialWelfareReductons(con, user.GetSeqNo())

        ' User Jusyochi Info
        Dim userJusyochiInfoList As IList = dao.FindUserJusyochiInfos(con, user.GetSeqNo())

        ' Setting objects to user.
        Dim state As UserCareState
        ' All seven lookups finish before anything is attached, so a failure in any of them ends
        ' the call with no partly built user returned.
        For Each state In userStateList
            user.AddUserCareState(state)
        Next

        Dim insurance As UserInsurance
        For Each insurance In UserInsuranceList
            user.AddUserInsurance(insurance)
        Next

        Dim publicExpense As UserPublicExpense
        For Each publicExpense In userPublicExpenseList
            user.AddUserPublicExpense(publicExpense)
        Next

        ' The service is a single object rather than a list, and it is set exactly as the DAO
        ' returned it.
        user.SetUserService(userService)

        Dim foodResidenceCost As UserFoodResidenceCost
        For Each foodResidenceCost In userFoodResidenceCostList
            user.AddUserFoodResidenceCost(foodResidenceCost)
        Next

        Dim socialWelfareReduction As UserSocialWelfareReduction
        For Each socialWelfareReduction In userSocialWelfareReductionList
            user.AddUserSocialWelfareReduction(socialWelfareReduction)
        Next

        ' Like the other lists, each item is added one at a time in the order the DAO returned it.
        For Each userJusyochi As UserJusyochi In userJusyochiInfoList
            user.AddUserJusyochiInfo(userJusyochi)
        Next

        Return user
    End Function

    ''' <summary>
    ''' Find care states by seqNo.
    ''' </summary>
    ''' <param name="seqNo">seqNo.</param>
    ''' <returns>state list.</returns>
    Private Function GetUserCareStates(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        Try
            ' Works on a connection the caller owns. This helper neither opens nor closes it,
            ' which is why there is no Finally here.
            Return UserLedgerDAOFactory.GetUserLedgerDAO().FindUserCareStates(con, seqNo)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' Find UserInsurance by seqNo.
    ''' </summary>
    ''' <param name="seqNo">seqNo.</param>
    ''' <returns>userInsurance.</returns>
    Private Function GetUserInsurances(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        Try
            ' Same connection ownership and error handling as GetUserCareStates, reading
            ' insurances by sequence number.
            Return UserLedgerDAOFactory.GetUserLedgerDAO().FindUserInsurances(con, seqNo)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' Find publicExpenses by seqNo.
    ''' </summary>
    ''' <param name="seqNo">seqNo.</param>
    ''' <returns>publicExpense list.</returns>
    Private Function GetUserPublicExpenses(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        Try
            ' Same connection ownership and error handling as GetUserCareStates, reading public
            ' expenses by sequence number.
            Return UserLedgerDAOFactory.GetUserLedgerDAO().FindUserPublicExpenses(con, seqNo)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' Find service by seqNo.
    ''' </summary>
    ''' <param name="seqNo">seqNo.</param>
    ''' <returns>service.</returns>
    Private Function GetUserService(ByRef con As IDbConnection, ByVal seqNo As Integer) As UserService
        Try
            ' Returns a single service object rather than a list, with the same connection
            ' ownership and error handling as the other helpers.
            Return UserLedgerDAOFactory.GetUserLedgerDAO().FindUserService(con, seqNo)
        Catch ex As Global.DAO.DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        End Try
    End Function

End Class
