#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser.TO

Namespace DAO

    ''' <summary>
    ''' 利用者台帳DAOを取得するクラス
    ''' </summary>
    Public Class UserLedgerDAOFactory
        ''' <summary>
        ''' 利用者台帳DAOを返します。
        ''' </summary>
        ''' <returns>利用者台帳DAO</returns>
        Public Shared Function GetUserLedgerDAO() As IUserLedgerDAO
            ' This returns the shared instance rather than a new object. UserLedgerDAO keeps only
            ' shared read-only fields, so one object serves every caller, and each call works on
            ' the connection or transaction it is given.
            Return UserLedgerDAO.GetInstance()
        End Function
    End Class

    ''' <summary>
    ''' 利用者台帳DAO。書き込みは呼び出し元のトランザクションの中で行います。
    ''' </summary>
    Public Interface IUserLedgerDAO

        ''' <summary>利用者とその全ての情報を登録します。</summary>
        Sub InsertUser(ByRef trn As IDbTransaction, ByVal user As User)
        ''' <summary>利用者を更新し、その全ての情報を入れ替えます。</summary>
        Sub UpdateUser(ByRef trn As IDbTransaction, ByVal user As User)
        ''' <summary>利用者とその全ての情報を削除します。</summary>
        Sub DeleteUser(ByRef trn As IDbTransaction, ByVal user As User)

        ''' <summary>全ての利用者（利用者連番順、利用者の行のみ）を返します。</summary>
        Function FindAllUsers(ByRef con As IDbConnection) As IList
        ''' <summary>一覧表示用の全ての利用者（保険者番号・被保険者番号順、利用者の行のみ）を返します。</summary>
        Function FindAllListViewUsers(ByRef con As IDbConnection) As IList
        ''' <summary>
        ''' 指定日に認定が有効な利用者を返します。userChoiceFlag が True のときは、さらに要介護状態区分、
        ''' 保険者番号と指定日の給付率で絞り込みます。
        ''' </summary>
        Function GetPrintUsers(ByRef con As IDbConnection, ByVal userChoiceFlag As Boolean, ByVal jyohoYMD As String, ByVal userCareState As UserCareState, ByVal hokensyaNo As String, ByVal benefitRate As Short) As IList
        ''' <summary>指定日（yyyyMMdd）に認定が有効な利用者を返します。</summary>
        Function GetPrintUsers(ByRef con As IDbConnection, ByVal jyohoYMD As String) As IList

        ''' <summary>指定法別番号の公費を持つ利用者数を返します。</summary>
        Function GetUsePublicExpensesCount(ByRef con As IDbConnection, ByVal lawNo As String) As Integer
        ''' <summary>全ての利用者数を返します。</summary>
        Function GetAllUserCount(ByRef con As IDbConnection) As Integer
        ''' <summary>指定保険者番号（8桁）の利用者数を返します。</summary>
        Function GetUserCount(ByRef con As IDbConnection, ByVal insuranceNo As String) As Integer
        ''' <summary>指定事業所でサービスを受ける利用者数を返します。</summary>
        Function GetUserCount(ByRef con As IDbConnection, ByVal office As Office) As Integer
        ''' <summary>指定保険者番号（施設所在保険者番号）の住所地特例を持つ利用者数を返します。</summary>
        Function GetUserAdressCount(ByRef con As IDbConnection, ByVal insuranceNo As String) As Integer
        ''' <summary>指定保険者番号（8桁）の利用者のうち社会福祉法人等軽減を持つ利用者数を返します。</summary>
        Function GetUserSocialWelfareReductionsCount(ByRef con As IDbConnection, ByVal insuranceNo As String) As Integer
        ''' <summary>利用者連番の最大値（利用者が無いときは 0）を返します。</summary>
        Function GetMaxSeqNo(ByRef con As IDbConnection) As Integer

        ''' <summary>被保険者番号と保険者番号で利用者（利用者の行のみ）を返します。無いときは EntityNotFoundException。</summary>
        Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal insuredNo As String, ByVal insuranceNo As String) As User
        ''' <summary>
        ''' Returns the user's care-state rows (T2RYS02 in UserLedgerDAO), ordered by start date. An
        ''' unknown seqNo gives an empty list rather than an exception.
        ''' </summary>
        Function FindUserCareStates(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        ''' <summary>
        ''' Returns the user's benefit-rate rows (T2RYS03), oldest start date first, or an empty
        ''' list when there are none.
        ''' </summary>
        Function FindUserInsurances(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        ''' <summary>
        ''' Returns the user's public-expense rows (T2RYS04) in start-date order.
        ''' GetUsePublicExpensesCount counts users through these same rows by law number.
        ''' </summary>
        Function FindUserPublicExpenses(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        ''' <summary>利用者のサービスを返します。無いときは Nothing。</summary>
        Function FindUserService(ByRef con As IDbConnection, ByVal seqNo As Integer) As UserService
        ''' <summary>
        ''' Returns the user's food and residence cost rows (T2RYS06) in start-date order. Each row
        ''' carries both amounts.
        ''' </summary>
        Function FindUserFoodResidenceCosts(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        ''' <summary>
        ''' Returns the user's social welfare reduction rows (T2RYS07) by start date. Having at
        ''' least one of these rows is what GetUserSocialWelfareReductionsCount counts.
        ''' </summary>
        Function FindUserSocialWelfareReductons(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        ''' <summary>
        ''' Returns the user's address-exception rows (T2RYS08) by start date. Each row holds the
        ''' facility insurer number that GetUserAdressCount filters on.
        ''' </summary>
        Function FindUserJusyochiInfos(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList

    End Interface

End Namespace
