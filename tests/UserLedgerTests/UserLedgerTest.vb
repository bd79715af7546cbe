Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser
Imports Business.Ledger.MUser.TO
Imports Xunit

''' <summary>
''' 007's UserLedger on a database that ConnectionFactory creates from the shipped schema.
''' </summary>
Public Class UserLedgerTest
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and calls Dispose after it, so every test runs on
    ''' its own fresh database. The tests rely on it starting empty, since sequence numbers start at
    ''' 1.
    ''' </summary>
    Private ReadOnly db As New TempDatabase()
    Private ReadOnly ledger As UserLedger = UserLedger.GetInstance()

    Public Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub

    ''' <summary>A user with one record of each kind; the care state and the benefit rate run from start to end.</summary>
    Private Function NewUser(ByVal insuredNo As String, ByVal insuranceNo As String, ByVal careStateCode As String, ByVal startDate As String, ByVal endDate As String, ByVal benefitRate As Short) As User
        Dim user As New User()
        user.SetInsuredNo(insuredNo)
        user.SetInsuranceNo(insuranceNo)
        Dim state As New UserCareState()
        state.SetStartDate(startDate)
        state.SetEndDate(endDate)
        state.SetCareStateCode(careStateCode)
        user.AddUserCareState(state)
        Dim insurance As New UserInsurance()
        insurance.SetStartDate(startDate)
        insurance.SetEndDate(endDate)
        insurance.SetBenefitRate(benefitRate)
        user.AddUserInsurance(insurance)
        Dim publicExpense As New UserPublicExpense()
        publicExpense.SetStartDate(startDate)
        publicExpense.SetLawNo("12")
        user.AddUserPublicExpense(publicExpense)
        Dim service As New UserService()
        service.SetOfficeNo("1234567890")
        user.SetUserService(service)
        Dim cost As New UserFoodResidenceCost()
        cost.SetStartDate(startDate)
        cost.SetFoodCost(390)
        cost.SetResidenceCost(820)
        user.AddUserFoodResidenceCost(cost)
        Dim reduction As New UserSocialWelfareReduction()
        reduction.SetStartDate(startDate)
        reduction.SetReductionRate(25)
        user.AddUserSocialWelfareReduction(reduction)
        Dim jusyochi As New UserJusyochi()
        jusyochi.SetStartDate(startDate)
        ' The jusyochi number drops the first two characters, so "00131016" is stored as "131016".
        jusyochi.SetInsuranceNo(insuranceNo.Substring(2))
        user.AddUserJusyochiInfo(jusyochi)
        Return user
    End Function

    <Fact>
    Public Sub UserIsRegisteredReadModifiedAndRemovedWithAllRecords()
        ledger.RegistUser(NewUser("0000000001", "00131016", "21", "20240101", "20241231", 90))
        Dim user As User = NewUser("0000000002", "00131016", "22", "20240101", "20241231", 80)
        ledger.RegistUser(user)
        ' RegistUser writes the assigned sequence number back into the passed User, and numbers
        ' follow registration order.
        Assert.Equal(2, user.GetSeqNo())

        ' Lookup is by insured number plus insurance number, and every kind of child record is
        ' loaded.
        Dim read As User = ledger.GetUser("0000000002", "00131016")
        Assert.Equal(2, read.GetSeqNo())
        Assert.Equal("22", CType(read.GetUserCareStates()(0), UserCareState).GetCareStateCode())
        Assert.Equal("20241231", CType(read.GetUserCareStates()(0), UserCareState).GetEndDate())
        Assert.Equal(80S, CType(read.GetUserInsurances()(0), UserInsurance).GetBenefitRate())
        Assert.Equal("12", CType(read.GetUserPublicExpenses()(0), UserPublicExpense).GetLawNo())
        Assert.Equal("1234567890", read.GetUserService().GetOfficeNo())
        Assert.Equal(820, CType(read.GetUserFoodResidenceCosts()(0), UserFoodResidenceCost).GetResidenceCost())
        Assert.Equal(25S, CType(read.GetUserSocialWelfareReductions()(0), UserSocialWelfareReduction).GetReductionRate())
        Assert.Equal("131016", CType(read.GetUserJusyochiInfos()(0), UserJusyochi).GetInsuranceNo())

        CType(read.GetUserCareStates()(0), UserCareState).SetCareStateCode("23")
        read.GetUserPublicExpenses().Clear()
        ' ModifyUser saves the edited child lists: the changed code is read back, the cleared
        ' public expenses stay empty, and the untouched insurance list keeps its single entry.
        ledger.ModifyUser(read)
        Dim modified As User = ledger.GetUser("0000000002", "00131016")
        Assert.Equal("23", CType(modified.GetUserCareStates()(0), UserCareState).GetCareStateCode())
        Assert.Empty(modified.GetUserPublicExpenses())
        Assert.Single(modified.GetUserInsurances())

        ledger.RemoveUser(modified)
        Assert.Equal(1, ledger.GetUserCount())
        Assert.Equal(1, ledger.GetUserAdressCount("131016"))
        Dim missing As User = ledger.GetUser("0000000002", "00131016")
        ' A removed or unknown key returns a User rather than Nothing: seq 0, the queried keys,
        ' empty lists and no service.
        Assert.Equal(0, missing.GetSeqNo())
        Assert.Equal("0000000002", missing.GetInsuredNo())
        Assert.Equal("00131016", missing.GetInsuranceNo())
        Assert.Empty(missing.GetUserCareStates())
        Assert.Null(missing.GetUserService())
    End Sub

    <Fact>
    Public Sub AllUsersInSequenceAndListViewUsersByInsurerAndInsuredNo()
        ledger.RegistUser(NewUser("0000000009", "00131016", "21", "20240101", "20241231", 90))
        ledger.RegistUser(NewUser("0000000001", "00131024", "21", "20240101", "20241231", 90))
        ledger.RegistUser(NewUser("0000000005", "00131016", "21", "20240101", "20241231", 90))

        Dim users As IList = ledger.GetUsers()
        ' GetUsers keeps registration order 9, 1, 5.
        Assert.Equal({"0000000009", "0000000001", "0000000005"}, From u As User In users Select u.GetInsuredNo())
        Dim listViewUsers As IList = ledger.GetListViewUsers()
        ' GetListViewUsers sorts by insurance number, then insured number, giving 5 and 9 under
        ' 00131016 before 1 under 00131024. It loads no care states.
        Assert.Equal({"0000000005", "0000000009", "0000000001"}, From u As User In listViewUsers Select u.GetInsuredNo())
        Assert.Empty(CType(listViewUsers(0), User).GetUserCareStates())
    End Sub

    <Fact>
    Public Sub PrintListsForMonthPlainAndFilteredAsUsersAndCompleteUsers()
        ledger.RegistUser(NewUser("0000000001", "00131016", "21", "20240101", "20241231", 90))
        ledger.RegistUser(NewUser("0000000002", "00131016", "22", "20240101", "20241231", 90))
        ledger.RegistUser(NewUser("0000000003", "00131024", "21", "20240101", "20241231", 90))
        ledger.RegistUser(NewUser("0000000004", "00131016", "21", "20240101", "20241231", 80))
        ' 認定が月の途中で切れる利用者は、その月の末日で有効でないので載らない
        ledger.RegistUser(NewUser("0000000005", "00131016", "21", "20240101", "20240415", 90))
        ' 平成の年月も末日に直して比べる
        ledger.RegistUser(NewUser("0000000006", "00131016", "21", "20190101", "20190430", 90))

        ' A user is kept when its records are valid on the month's last day, and the list is
        ' ordered like the list view. For 202404, user 5 ends 20240415, before 20240430, and user
        ' 6 ended in 2019, leaving 1, 2 and 4 under 00131016, then 3.
        Assert.Equal({"0000000001", "0000000002", "0000000004", "0000000003"}, From u As User In ledger.GetPrintUsers("202404") Select u.GetInsuredNo())
        ' For 201904 the last day is 20190430, equal to user 6's end, so an end on the last day
        ' still counts.
        Assert.Equal({"0000000006"}, From u As User In ledger.GetPrintUsers("201904") Select u.GetInsuredNo())

        Dim state As New UserCareState()
        state.SetCareStateCode("21")
        ' With True the care state code, insurance number and benefit rate all filter the list.
        ' Only user 1 matches, since user 2 has 22, user 4 has 80, and user 3 has another insurer.
        ' With False all four month users return.
        Assert.Equal({"0000000001"}, From u As User In ledger.GetPrintUsers(True, "202404", state, "00131016", 90) Select u.GetInsuredNo())
        Assert.Equal(4, ledger.GetPrintUsers(False, "202404", state, "00131016", 90).Count)

        ' The same selection as GetPrintUsers, but each user's child records are loaded.
        Dim complete As IList = ledger.GetPrintCompleteUsers(True, "202404", state, "00131016", 90)
        Assert.Equal("21", CType(CType(complete(0), User).GetUserCareStates()(0), UserCareState).GetCareStateCode())
        Assert.Equal(1, complete.Count)
        Dim completeAll As IList = ledger.GetPrintCompleteUsers("202404")
        Assert.Equal(4, completeAll.Count)
        ' The third entry in the ordered list is user 4, the one registered with rate 80.
        Assert.Equal(80S, CType(CType(completeAll(2), User).GetUserInsurances()(0), UserInsurance).GetBenefitRate())
    End Sub

    <Fact>
    Public Sub AddressCountCountsUsersNotTheirPeriods()
        Dim twoPeriods As User = NewUser("0000000001", "00131011", "21", "20240101", "20241231", 90)
        ' A second jusyochi period for the same user must not make it count twice.
        Dim second As New UserJusyochi()
        second.SetStartDate("20250101")
        second.SetInsuranceNo("131011")
        twoPeriods.AddUserJusyochiInfo(second)
        ledger.RegistUser(twoPeriods)
        ledger.RegistUser(NewUser("0000000002", "00131011", "21", "20240101", "20241231", 90))
        ledger.RegistUser(NewUser("0000000003", "00131029", "21", "20240101", "20241231", 90))
        Assert.Equal(2, ledger.GetUserAdressCount("131011"))
    End Sub

    <Fact>
    Public Sub CountsWithAndWithoutTheInsurerPrefix()
        ledger.RegistUser(NewUser("0000000001", "00131016", "21", "20240101", "20241231", 90))
        Dim other As User = NewUser("0000000002", "00131024", "21", "20240101", "20241231", 90)
        ' The second user has no public expense or reduction and a different office, so each count
        ' below tells the two users apart.
        other.GetUserPublicExpenses().Clear()
        other.GetUserSocialWelfareReductions().Clear()
        other.GetUserService().SetOfficeNo("9999999999")
        ledger.RegistUser(other)

        Assert.Equal(2, ledger.GetUserCount())
        Assert.Equal(1, ledger.GetUsePublicExpensesCount("12"))
        Assert.Equal(0, ledger.GetUsePublicExpensesCount("21"))
        ' Only the first user's service has office "1234567890".
        Assert.Equal(1, ledger.GetUserCount(New Office("1234567890", "1")))
        ' "00" を付けて比べるもの
        Assert.Equal(1, ledger.GetUserCount("131016"))
        Assert.Equal(0, ledger.GetUserCount("00131016"))
        Assert.Equal(1, ledger.GetUserSocialWelfareReductionsCount("131016"))
        Assert.Equal(0, ledger.GetUserSocialWelfareReductionsCount("131024"))
        ' 住所地特例は施設所在保険者番号（6桁）のまま比べる
        Assert.Equal(1, ledger.GetUserAdressCount("131024"))
        Assert.Equal(0, ledger.GetUserAdressCount("00131024"))
    End Sub

End Class
