#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Namespace [TO]

    ''' <summary>
    ''' 利用者（被保険者）と、その認定・保険給付・公費・サービス・食費居住費・社会福祉法人等軽減・
    ''' 住所地特例の情報を保持するクラス
    ''' </summary>
    Public Class User

        ''' <summary>利用者連番</summary>
        Private seqNo As Integer
        ''' <summary>被保険者番号</summary>
        Private insuredNo As String = String.Empty
        ''' <summary>保険者番号（先頭に "00" を付けた8桁）</summary>
        Private insuranceNo As String = String.Empty
        ''' <summary>要介護認定のリスト</summary>
        Private userCareStates As IList = New ArrayList()
        ''' <summary>保険給付のリスト</summary>
        Private userInsurances As IList = New ArrayList()
        ''' <summary>公費のリスト</summary>
        Private userPublicExpenses As IList = New ArrayList()
        ''' <summary>サービス</summary>
        Private userService As UserService
        ''' <summary>食費・居住費のリスト</summary>
        Private userFoodResidenceCosts As IList = New ArrayList()
        ''' <summary>社会福祉法人等軽減のリスト</summary>
        Private userSocialWelfareReductions As IList = New ArrayList()
        ''' <summary>住所地特例のリスト</summary>
        Private userJusyochiInfos As IList = New ArrayList()

        ''' <summary>
        ''' 利用者連番を取得します。
        ''' </summary>
        ''' <returns>利用者連番</returns>
        Public Function GetSeqNo() As Integer
            ' Returns 0 until SetSeqNo is called, which is the state of the blank User that
            ' GetUser builds when the recipient is not on file.
            Return Me.seqNo
        End Function

        ''' <summary>
        ''' 利用者連番を設定します。
        ''' </summary>
        ''' <param name="seqNo">利用者連番</param>
        Public Sub SetSeqNo(ByVal seqNo As Integer)
            ' RegistUser sets this from GetNextSeqNo, the stored maximum plus one, before the
            ' insert. GetCompleteUser keys every related lookup by the value read back here, so it
            ' must be set before those lookups.
            Me.seqNo = seqNo
        End Sub

        ''' <summary>
        ''' 被保険者番号を取得します。
        ''' </summary>
        ''' <returns>被保険者番号</returns>
        Public Function GetInsuredNo() As String
            ' The field starts as an empty string, not Nothing, so a freshly built User can be
            ' read without a null check.
            Return Me.insuredNo
        End Function

        ''' <summary>
        ''' 被保険者番号を設定します。
        ''' </summary>
        ''' <param name="insuredNo">被保険者番号</param>
        Public Sub SetInsuredNo(ByVal insuredNo As String)
            ' Stored exactly as passed, with no trimming or length check. Passing Nothing replaces
            ' the empty default with Nothing.
            Me.insuredNo = insuredNo
        End Sub

        ''' <summary>
        ''' 保険者番号を取得します。
        ''' </summary>
        ''' <returns>保険者番号</returns>
        Public Function GetInsuranceNo() As String
            ' Returns whatever SetInsuranceNo received. No prefix is added when the value is read.
            Return Me.insuranceNo
        End Function

        ''' <summary>
        ''' 保険者番号を設定します。
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        Public Sub SetInsuranceNo(ByVal insuranceNo As String)
            ' Stored as given, with no "00" prepended. The insurer-number count methods in
            ' UserLedger add that prefix only to their own argument: "123456" reaches the DAO as
            ' "00123456", while this field keeps what the caller set.
            Me.insuranceNo = insuranceNo
        End Sub

        ''' <summary>
        ''' 要介護認定のリストを取得します。
        ''' </summary>
        ''' <returns>UserCareState のリスト</returns>
        Public Function GetUserCareStates() As IList
            ' Returns the live list, not a copy, so items added or removed through the result
            ' change this User directly. The list is created with the object and never replaced,
            ' so the result is never Nothing.
            Return Me.userCareStates
        End Function

        ''' <summary>
        ''' 要介護認定を追加します。
        ''' </summary>
        ''' <param name="userCareState">要介護認定</param>
        Public Sub AddUserCareState(ByVal userCareState As UserCareState)
            ' Appends to the end with no checks. ArrayList.Add accepts Nothing and stores the same
            ' entry twice if it is called twice. GetCompleteUser calls this once per returned row,
            ' in DAO order.
            Me.userCareStates.Add(userCareState)
        End Sub

        ''' <summary>
        ''' 保険給付のリストを取得します。
        ''' </summary>
        ''' <returns>UserInsurance のリスト</returns>
        Public Function GetUserInsurances() As IList
            ' Behaves like GetUserCareStates: the caller gets the backing ArrayList itself, so
            ' changes made through it affect this User.
            Return Me.userInsurances
        End Function

        ''' <summary>
        ''' 保険給付を追加します。
        ''' </summary>
        ''' <param name="userInsurance">保険給付</param>
        Public Sub AddUserInsurance(ByVal userInsurance As UserInsurance)
            ' Appends in call order, with no check for duplicates or Nothing.
            Me.userInsurances.Add(userInsurance)
        End Sub

        ''' <summary>
        ''' 公費のリストを取得します。
        ''' </summary>
        ''' <returns>UserPublicExpense のリスト</returns>
        Public Function GetUserPublicExpenses() As IList
            ' Returns the backing list itself. An empty list means no entries were added; the
            ' result is never Nothing.
            Return Me.userPublicExpenses
        End Function

        ''' <summary>
        ''' 公費を追加します。
        ''' </summary>
        ''' <param name="userPublicExpense">公費</param>
        Public Sub AddUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)
            ' Appends in call order with no checks, so the list keeps insertion order.
            Me.userPublicExpenses.Add(userPublicExpense)
        End Sub

        ''' <summary>
        ''' サービスを取得します。
        ''' </summary>
        ''' <returns>サービス（無いときは Nothing）</returns>
        Public Function GetUserService() As UserService
            ' Unlike the list fields, this one has no initial value, so it is Nothing until
            ' SetUserService runs. Callers must check for Nothing before calling GetOfficeNo on
            ' the result.
            Return Me.userService
        End Function

        ''' <summary>
        ''' サービスを設定します。
        ''' </summary>
        ''' <param name="userService">サービス</param>
        Public Sub SetUserService(ByVal userService As UserService)
            ' Replaces any earlier service, so a User holds at most one. GetCompleteUser passes
            ' the DAO result through unchanged.
            Me.userService = userService
        End Sub

        ''' <summary>
        ''' 食費・居住費のリストを取得します。
        ''' </summary>
        ''' <returns>UserFoodResidenceCost のリスト</returns>
        Public Function GetUserFoodResidenceCosts() As IList
            ' Returns the backing list, so changes made through it affect this User.
            Return Me.userFoodResidenceCosts
        End Function

        ''' <summary>
        ''' 食費・居住費を追加します。
        ''' </summary>
        ''' <param name="userFoodResidenceCost">食費・居住費</param>
        Public Sub AddUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
            ' Appends with no checks. Several periods can be held side by side, kept in insertion
            ' order.
            Me.userFoodResidenceCosts.Add(userFoodResidenceCost)
        End Sub

        ''' <summary>
        ''' 社会福祉法人等軽減のリストを取得します。
        ''' </summary>
        ''' <returns>UserSocialWelfareReduction のリスト</returns>
        Public Function GetUserSocialWelfareReductions() As IList
            ' Returns the backing list itself, which is never Nothing.
            Return Me.userSocialWelfareReductions
        End Function

        ''' <summary>
        ''' 社会福祉法人等軽減を追加します。
        ''' </summary>
        ''' <param name="userSocialWelfareReduction">社会福祉法人等軽減</param>
        Public Sub AddUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
            ' Appends in call order with no duplicate or Nothing check.
            Me.userSocialWelfareReductions.Add(userSocialWelfareReduction)
        End Sub

        ''' <summary>
        ''' 住所地特例のリストを取得します。
        ''' </summary>
        ''' <returns>UserJusyochi のリスト</returns>
        Public Function GetUserJusyochiInfos() As IList
            ' Returns the backing list itself, which is never Nothing.
            Return Me.userJusyochiInfos
        End Function

        ''' <summary>
        ''' 住所地特例を追加します。
        ''' </summary>
        ''' <param name="userJusyochi">住所地特例</param>
        Public Sub AddUserJusyochiInfo(ByVal userJusyochi As UserJusyochi)
            ' Appends in call order with no checks.
            Me.userJusyochiInfos.Add(userJusyochi)
        End Sub

    End Class

End Namespace
