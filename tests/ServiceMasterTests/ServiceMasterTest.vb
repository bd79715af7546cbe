Imports System.Data
Imports Business
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Business.Master
Imports Business.Master.TO
Imports Xunit

''' <summary>
''' 011's service master, sample services, code names, unsent claims and import state on a temporary database.
''' </summary>
Public Class ServiceMasterTest
    Implements IDisposable

    ''' <summary>
    ''' db is declared before master so the temporary folder exists and DataDirectory names it
    ''' before the first master call.
    ''' </summary>
    Private ReadOnly db As New TempDatabase()
    Private ReadOnly master As ServiceMaster = ServiceMaster.GetInstance()

    Public Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Every field the round-trip test checks is set here: unitage 137, area division "2", required
    ''' start time 240, condition "05" and terminal care "2". The end date is open, and the name
    ''' includes kind and item, so each row differs.
    ''' </summary>
    Private Shared Function NewCareService(ByVal type As ServiceType, ByVal kind As String, ByVal item As String, ByVal start As String) As CareService
        Dim service As New CareService()
        service.SetServiceType(type)
        service.SetServiceKindCode(kind)
        service.SetServiceItemCode(item)
        service.SetStartDate(start)
        service.SetEndDate("99999999")
        service.SetServiceName("テスト" & kind & item)
        service.SetUnitage(137)
        service.GetSearchConfiguration().SetAreadivision("2")
        service.GetSearchConfiguration().SetRequiredStartTime(240)
        service.GetControlConfiguration().SetServiceCondition("05")
        service.GetCalcConstraint().SetTerminalCareSystem("2")
        Return service
    End Function

    ''' <summary>
    ''' Item "1111", start 20240401 and the open end date are fixed, so rows differ only by insurer,
    ''' category, kind and name; the rate 90 and amount 300 are the values the lookups are checked
    ''' against.
    ''' </summary>
    Private Shared Function NewEnterpriseService(ByVal insuranceNo As String, ByVal category As String, ByVal kind As String, ByVal name As String) As EnterpriseService
        Dim service As New EnterpriseService()
        service.SetInsuranceNo(insuranceNo)
        service.SetSogoServiceCategoryType(category)
        service.SetServiceKindCode(kind)
        service.SetServiceItemCode("1111")
        service.SetStartDate("20240401")
        service.SetEndDate("99999999")
        service.SetServiceName(name)
        service.SetBenefitRate(90)
        service.SetUserWeightedAmount(300)
        Return service
    End Function

    ''' <summary>
    ''' Keys is also given enterprise-service and sample-service lists, so Cast(Of CareService) must
    ''' succeed on those elements as well; it joins kind-item pairs in list order.
    ''' </summary>
    Private Shared Function Keys(ByVal services As IList) As String
        Return String.Join(",", services.Cast(Of CareService)().Select(Function(s) s.GetServiceKindCode() & "-" & s.GetServiceItemCode()))
    End Function

    <Fact>
    Public Sub CareServicesOfEachTypeAreRegisteredListedModifiedAndRemoved()
        ' Each tab gets its own kind, "10" to "13" (i is 0 to 3), so each type's list can be
        ' expected to hold exactly one row.
        Dim tabs As ServiceType() = {ServiceType.CARE, ServiceType.PRESERVATION, ServiceType.COMMUNITY, ServiceType.MUNICIPALITY}
        For i As Integer = 0 To tabs.Length - 1
            master.RegistCareService(NewCareService(tabs(i), "1" & i, "1111", "20240401"))
        Next
        For i As Integer = 0 To tabs.Length - 1
            Dim kind As String = "1" & i
            Assert.Equal(kind & "-1111", Keys(master.GetCareServiceMaster(tabs(i))))

            ' The lookup takes only kind, item and start date, yet it returns the service type
            ' stored with the row.
            Dim read As CareService = master.GetCareService(kind, "1111", "20240401")
            Assert.Equal(tabs(i), read.GetServiceType())
            Assert.Equal(137, read.GetUnitage())
            Assert.Equal("2", read.GetSearchConfiguration().GetAreaivision())
            Assert.Equal(CShort(240), read.GetSearchConfiguration().GetRequiredStartTime())
            Assert.Equal("05", read.GetControlConfiguration().GetServiceCondition())
            Assert.Equal("2", read.GetCalcConstraint().GetTerminalCareSystem())
            ' The DPC flag is never set, and it reads back as String.Empty, not Nothing.
            Assert.Equal(String.Empty, read.GetDPCFlag())

            ' A new object with the same kind, item and start date is the key for
            ' ModifyCareService; only the end date and name differ.
            Dim changed As CareService = NewCareService(tabs(i), kind, "1111", "20240401")
            changed.SetEndDate("20250331")
            changed.SetServiceName("変更後")
            master.ModifyCareService(changed)
            read = master.GetCareService(kind, "1111", "20240401")
            Assert.Equal("変更後", read.GetServiceName())
            Assert.Equal("20250331", read.GetEndDate())

            ' Removal needs only the type and the key fields, and it leaves that tab's list empty.
            Dim removed As New CareService()
            removed.SetServiceType(tabs(i))
            removed.SetServiceKindCode(kind)
            removed.SetServiceItemCode("1111")
            removed.SetStartDate("20240401")
            master.RemoveCareService(removed)
            Assert.Empty(master.GetCareServiceMaster(tabs(i)))
        Next
    End Sub

    <Fact>
    Public Sub ImportedMasterRowsAreToldApartFromRegisteredOnes()
        ' Kind "71" gets one row through RegistCareService and one inserted directly with
        ' DB_INP_KBN '0'; the existence check and the False overloads below see only the inserted
        ' row.
        master.RegistCareService(NewCareService(ServiceType.COMMUNITY, "71", "1111", "20240401"))
        db.Exec("INSERT INTO T0SVC01 (DB_SVS_KBN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_INP_KBN, DB_UNITAGE) VALUES ('3', '71', '2222', '20060401', '99999999', '0', 500)")

        Assert.False(master.IsExistsServiceMaster("71", "1111"))
        Assert.True(master.IsExistsServiceMaster("71", "2222"))
        Assert.Equal("71-2222", Keys(master.GetCareServiceMaster(ServiceType.COMMUNITY, "71", False)))
        ' Month-form lookup: "200604" falls in the inserted row's 20060401–99999999 period, giving
        ' 500. "200603" is before it, so with the last argument False the result is an empty
        ' service, and with True it throws BusinessException.
        Assert.Equal(500, master.GetCareService("71", "2222", "200604", False, False).GetUnitage())
        Dim missing As CareService = master.GetCareService("71", "2222", "200603", False, False)
        Assert.Equal(String.Empty, missing.GetServiceKindCode())
        Assert.Throws(Of BusinessException)(Function() master.GetCareService("71", "2222", "200603", False, True))
    End Sub

    <Fact>
    Public Sub EnterpriseServicesAreKeptPerCategoryAndInsurer()
        ' Category "1" sits under insurer 000000, category "2" under 131011, and kind A3 has an
        ' empty category under two insurers.
        master.RegistEnterpriseService(NewEnterpriseService("000000", "1", "A1", "みなし"))
        master.RegistEnterpriseService(NewEnterpriseService("131011", "2", "A2", "独自"))
        master.RegistEnterpriseService(NewEnterpriseService("131011", String.Empty, "A3", "定率"))
        master.RegistEnterpriseService(NewEnterpriseService("131029", String.Empty, "A3", "定率"))

        Dim condition As New EnterpriseService()
        condition.SetSogoServiceCategoryType("2")
        ' Only the category is set on the condition; the empty category returns both A3 rows,
        ' ordered 131011 then 131029.
        Assert.Equal("A2-1111", Keys(master.GetEnterpriseServiceMaster(condition)))
        condition.SetSogoServiceCategoryType(String.Empty)
        Dim fixedRate As IList = master.GetEnterpriseServiceMaster(condition)
        Assert.Equal("131011,131029", String.Join(",", fixedRate.Cast(Of EnterpriseService)().Select(Function(s) s.GetInsuranceNo())))
        condition.SetSogoServiceCategoryType("1")
        Assert.Equal("A1-1111", Keys(master.GetEnterpriseServiceMaster(condition)))

        ' The screen keys a row by insurer, kind, item, start and name; editing may change the name.
        Dim key As EnterpriseService = NewEnterpriseService("131029", String.Empty, "A3", "定率")
        Dim read As EnterpriseService = master.GetOneEnterpriseServiceMaster(key)
        Assert.Equal(CShort(90), read.GetBenefitRate())
        Assert.Equal(300, read.GetUserWeightedAmount())
        Dim changed As EnterpriseService = NewEnterpriseService("131029", String.Empty, "A3", "定率（変更）")
        changed.SetUserWeightedAmount(250)
        master.ModifyEnterpriseService(changed)
        ' The name is part of the key, so after the rename the old key no longer matches and
        ' throws; the renamed row carries the amount 250.
        Assert.Throws(Of BusinessException)(Function() master.GetOneEnterpriseServiceMaster(key))
        Assert.Equal(250, master.GetOneEnterpriseServiceMaster(changed).GetUserWeightedAmount())
        ' One row for this kind, item and insurer shows that the modify replaced the row rather
        ' than adding one.
        Assert.Equal(1, master.GetExistingEnterpriseServiceForKindCode("A3", "1111", "131029").Count)
        Assert.Equal("定率（変更）", master.GetEnterpriseServiceForChangeType(changed).GetServiceName())
        ' An insurer with no row gives a service with an empty kind code, not an exception.
        Assert.Equal(String.Empty, master.GetEnterpriseServiceForChangeType(NewEnterpriseService("999999", "", "A3", "")).GetServiceKindCode())
        ' With only kind A3 set, the search spans both insurers and gives 2.
        Assert.Equal(2, master.GetEnterpriseServiceByType(NewEnterpriseService("", "", "A3", "")).Count)

        ' Removal deletes only 131029's row; 131011's A3 row stays.
        master.RemoveEnterpriseService(changed)
        Assert.Empty(master.GetExistingEnterpriseServiceForKindCode("A3", "1111", "131029"))
        Assert.Equal(1, master.GetExistingEnterpriseServiceForKindCode("A3", "1111", "131011").Count)
    End Sub

    <Fact>
    Public Sub SampleServicesAreFoundByItemAndByAllowanceCategory()
        ' Item 6268 runs 20190401–20240531 with DB_SYOGUKSN "2"; item 6269 runs from 20240601 with
        ' "9" and DB_RIYOUTEIINTYPE "1".
        Const columns As String = "INSERT INTO T0SVC02 (DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_UNITAGETYPE, DB_SYOGUKSN, DB_RIYOUTEIINTYPE) VALUES (?, ?, ?, ?, ?, ?, ?)"
        db.Exec(columns, "63", "6269", "20240601", "99999999", "08", "9", "1")
        db.Exec(columns, "63", "6268", "20190401", "20240531", "08", "2", "")

        ' The full list comes from EnterpriseServiceMaster; matching the joined string means 6268
        ' directly precedes 6269 in it.
        Dim all As IList = EnterpriseServiceMaster.GetInstance().FindAllSampleService()
        Assert.Contains("63-6268,63-6269", Keys(all))

        Dim condition As New EnterpriseService()
        condition.SetServiceKindCode("63")
        condition.SetServiceItemCode("6268")
        condition.SetStartDate("20240401")
        ' 20240401 is inside 6268's period, so its end date comes back; 20240601 is past 20240531,
        ' which gives the empty result.
        Assert.Equal("20240531", master.FindSampleService(condition).GetEndDate())
        condition.SetStartDate("20240601")
        Assert.Equal(String.Empty, master.FindSampleService(condition).GetServiceKindCode())

        condition.GetSearchConfiguration().SetSyoguksn("9")
        ' The condition still names item 6268, yet the "9" row (item 6269, type "1") is returned,
        ' so this search does not narrow by item.
        Assert.Equal("1", master.FindSampleServiceBySyoguksnKbn(condition).GetSearchConfiguration().GetRiyouTeiinType())
        Dim care As New CareService()
        care.SetServiceKindCode("63")
        care.SetStartDate("20240601")
        care.GetSearchConfiguration().SetSyoguksn("2")
        ' A CareService is accepted too; with "2" and start 20240601 nothing matches, because 6268
        ' ended on 20240531.
        Assert.Equal(String.Empty, master.FindSampleServiceBySyoguksnKbn(care).GetUnitageType())
    End Sub

    <Fact>
    Public Sub CodeNameListsHoldWhatTheScreensLookUp()
        Dim codes = Function(list As IList) list.Cast(Of CodeName)().Select(Function(c) c.GetCode()).ToList()
        Dim names As CodeNameMaster = CodeNameMaster.GetInstance()
        Dim special As List(Of String) = codes(names.GetSpecialSettings("A1"))
        ' Enumerable.Range(41, 29) yields "41" to "69", which are checked alongside the twelve
        ' listed codes.
        For Each code As String In {"01", "10", "11", "14", "15", "16", "17", "18", "20", "25", "30", "31"}.Concat(Enumerable.Range(41, 29).Select(Function(n) n.ToString()))
            Assert.Contains(code, special)
        Next
        Assert.Contains("02", codes(names.GetCalcUnits()))
        Assert.Contains("03", codes(names.GetCalcUnits()))
        Assert.Contains("03", codes(names.GetRemarksConditions("A1")))
        Assert.NotEmpty(names.GetCalcPriods())
        Assert.NotEmpty(names.GetShisetuRukeis())
        Assert.NotEmpty(names.GetKikanSettings())
        Assert.NotEmpty(names.GetKaisuuLmtTrms())
        ' An unknown kind gives an empty list rather than an exception.
        Assert.Empty(names.GetSpecialSettings("ZZ"))
    End Sub

    <Fact>
    Public Sub UnsentClaimLinesOfAServiceInAPeriodAreRead()
        ' Of the five rows only the first matches: the second has "1" in the last column, the
        ' third's month 202403 is before the start, the fourth has item 2222, and the fifth has
        ' "1" in the ninth column.
        Const columns As String = "INSERT INTO T3SKM01 VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        db.Exec(columns, "1310000001", "事業所A", "202404", "18", "様式第二", "山田太郎", "11", "1111", "0", "0")
        db.Exec(columns, "1310000001", "事業所A", "202405", "18", "様式第二", "佐藤花子", "11", "1111", "0", "1")
        db.Exec(columns, "1310000001", "事業所A", "202403", "18", "様式第二", "鈴木一郎", "11", "1111", "0", "0")
        db.Exec(columns, "1310000001", "事業所A", "202404", "18", "様式第二", "田中次郎", "11", "2222", "0", "0")
        db.Exec(columns, "1310000002", "事業所B", "202404", "27", "様式第二の三", "高橋三郎", "11", "1111", "1", "0")

        Dim condition As New ServiceCondition()
        condition.SetServiceKindCode("11")
        condition.SetServiceItemCode("1111")
        condition.SetStartDate("202404")
        condition.SetEndDate("999999")
        Dim lines As IList = master.SeyikyuuMeyisayisyo(condition)
        Assert.Equal(1, lines.Count)
        Dim line As SeyikyuuMeyisayisyo = DirectCast(lines(0), SeyikyuuMeyisayisyo)
        Assert.Equal("1310000001:事業所A:202404:18:様式第二:山田太郎",
                     String.Join(":", line.GetOfficeNo(), line.GetJgsnam_knj(), line.GetSvstky_ymm(), line.GetYsk_ban(), line.GetStyleName(), line.GetKnjName()))

        ' With the flag set, the first line returned is the row whose ninth column is "1".
        condition.SetYsk_banFlg(True)
        Assert.Equal("高橋三郎", DirectCast(master.SeyikyuuMeyisayisyo(condition)(0), SeyikyuuMeyisayisyo).GetKnjName())
    End Sub

    <Fact>
    Public Sub ImportStateIsReadAndMovedBetweenSeikiAndHikae()
        ' In the seed data none of the three import states is set.
        Assert.False(master.IsLoaded())
        Assert.False(master.IsLoadedForTry())
        Assert.False(master.IsSeikiMasterTorigomi())

        ' With the kind-"9" version row filled, IsLoadedForTry2 is true and returns the date
        ' through its ByRef argument, while IsLoaded stays false.
        db.Exec("UPDATE T0VER01 SET DB_VER_BAN = ?, DB_VER_YMD = ? WHERE DB_OBJ_IDX = 'SERVICEMASTER' AND DB_OBJ_KBN = ?", "1.0", "20240315", "9")
        Dim ttkymd As String = Nothing
        Assert.True(master.IsLoadedForTry2(ttkymd))
        Assert.Equal("20240315", ttkymd)
        Assert.False(master.IsLoaded())

        db.Exec("UPDATE T0VER01 SET DB_VER_BAN = ?, DB_VER_YMD = ? WHERE DB_OBJ_IDX = 'SERVICEMASTER' AND DB_OBJ_KBN = ?", "2.0", "20240401", "1")
        ' IsLoaded turns true only when the kind-"1" row is filled, and GetLoadedDate returns that
        ' row's DB_VER_YMD.
        Assert.True(master.IsLoaded())
        Assert.Equal("20240401", master.GetLoadedDate())

        ' After this move IsLoaded is false, the date is empty and IsSeikiMasterTorigomi is true;
        ' the reverse move restores both earlier results.
        master.MoveSeikiMasterIntoHikae()
        Assert.False(master.IsLoaded())
        Assert.Equal(String.Empty, master.GetLoadedDate())
        Assert.True(master.IsSeikiMasterTorigomi())

        master.MoveHikaeMasterIntoSeiki()
        Assert.True(master.IsLoaded())
        Assert.Equal("20240401", master.GetLoadedDate())
    End Sub

    <Fact>
    Public Sub FailuresSurfaceAsBusinessException()
        master.RegistCareService(NewCareService(ServiceType.CARE, "11", "1111", "20240401"))
        ' The duplicate key raises BusinessException with the registration message, and the count
        ' stays 1.
        Dim duplicate As BusinessException = Assert.Throws(Of BusinessException)(Sub() master.RegistCareService(NewCareService(ServiceType.CARE, "11", "1111", "20240401")))
        Assert.Contains("サービスを登録できませんでした", duplicate.Message)
        Assert.Equal(1, master.GetCareServiceMaster(ServiceType.CARE).Count)
        ' The stored period covers 20240501, yet this three-argument lookup throws, so it matches
        ' the start date exactly.
        Assert.Throws(Of BusinessException)(Function() master.GetCareService("11", "1111", "20240501"))

        ' With both tables dropped, reads of either master fail as BusinessException carrying the
        ' master-read message, not as DAOException.
        db.Exec("DROP TABLE T0SVC01")
        db.Exec("DROP TABLE T0COD01")
        Dim failed As BusinessException = Assert.Throws(Of BusinessException)(Function() master.GetCareServiceMaster(ServiceType.CARE))
        Assert.Contains("マスタを取得できませんでした", failed.Message)
        Assert.Throws(Of BusinessException)(Function() CodeNameMaster.GetInstance().GetCalcUnits())
    End Sub

End Class
