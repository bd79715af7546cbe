Imports System.Data
Imports Business.ControlMaster.DAO
Imports Business.ControlMaster.TO
Imports Xunit

''' <summary>
''' 009's DAOs on a database that ConnectionFactory creates from the shipped schema.
''' </summary>
Public Class ControlMasterDAOTest
    Implements IDisposable

    ''' <summary>
    ''' db is declared before con because VB runs field initializers in textual order, so
    ''' DataDirectory already names the new temporary folder when the connection opens.
    ''' </summary>
    Private ReadOnly db As New TempDatabase()
    Private ReadOnly con As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()

    ''' <summary>
    ''' The shared connection is closed before db.Dispose deletes the folder, since an open
    ''' connection may still hold the database file; TempDatabase swallows the delete's IOException,
    ''' so the folder would only be left behind.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        con.Close()
        db.Dispose()
    End Sub

    <Fact>
    Public Sub MasterUseStatusIsReadAndReset()
        ' The UPDATE has no WHERE clause, so every row of T9KNR01 gets the constant and the date,
        ' and the finder below sees them whichever row it reads.
        db.Exec("UPDATE T9KNR01 SET DB_RYO_JYOTAI_CD = ?, DB_TTK_YMD = ?", MasterUseStatus.RyoJyotaiCdTryConst, "20240401")
        Dim dao As MasterUseStatusDAO = MasterUseStatusDAO.GetInstance()
        Dim status As MasterUseStatus = dao.FindMasterUseStatusTable(con)
        Assert.Equal("9", status.GetRyoJyotaiCd())
        Assert.Equal("20240401", status.GetTtkYmd())
        ' The second finder still returns "0" right after the update, so it does not read the
        ' values just written.
        Assert.Equal("0", dao.FindMasterUseStatusManageTable(con).GetRyoJyotaiCd())

        ' UpdateRyoJyotai works on the transaction rather than the connection, and its effect is
        ' checked only after Commit, through con.
        Dim tx As IDbTransaction = con.BeginTransaction()
        dao.UpdateRyoJyotai(tx)
        tx.Commit()
        ' After the update the code equals RyoJyotaiCdOtherConst, so UpdateRyoJyotai writes that
        ' constant in place of the seeded one.
        Assert.Equal(MasterUseStatus.RyoJyotaiCdOtherConst, dao.FindMasterUseStatusTable(con).GetRyoJyotaiCd())
    End Sub

    <Fact>
    Public Sub DivisionPayLimitsByMonthAndMostRecent()
        db.Exec("INSERT INTO T0LMT01 VALUES (?, ?, ?, ?)", "21", "201904", "201909", 16692)
        db.Exec("INSERT INTO T0LMT01 VALUES (?, ?, ?, ?)", "21", "201910", "999999", 16765)
        db.Exec("INSERT INTO T0LMT01 VALUES (?, ?, ?, ?)", "12", "201904", "999999", 5003)
        Dim dao As DivisionPayLimitMasterDAO = DivisionPayLimitMasterDAO.GetInstance()

        ' Worked example: "201905" lies inside 201904–201909 for "21" (16692) and inside
        ' 201904–999999 for "12", but not inside 201910–999999, so two rows come back, with "12"
        ' before "21".
        Dim forMonth As IList = dao.FindByStartMonth(con, "201905")
        Assert.Equal(2, forMonth.Count)
        Assert.Equal("12", CType(forMonth(0), DivisionPayLimit).GetNeedOfCareStateCode())
        Assert.Equal(16692, CType(forMonth(1), DivisionPayLimit).GetLimitUnitage())

        ' One row per code, the newest period of each, so the row for "21" is its 201910 row with
        ' 16765, and it again follows "12".
        Dim recent As IList = dao.FindRecentDivisionPayLimit(con)
        Assert.Equal(2, recent.Count)
        Assert.Equal(16765, CType(recent(1), DivisionPayLimit).GetLimitUnitage())

        ' Only one row comes back, and it carries the latest start month of all codes, 201910
        ' here.
        Dim recentStart As IList = dao.FindRecentStartMonth(con)
        Assert.Equal(1, recentStart.Count)
        Assert.Equal("201910", CType(recentStart(0), DivisionPayLimit).GetStartMonth())
    End Sub

    <Fact>
    Public Sub ServiceUnitPricesForMonth()
        ' Both periods share the key; "201504" falls only in 201404–999999, so the price is 12,
        ' not 11.
        db.Exec("INSERT INTO T0TNK01 VALUES (?, ?, ?, ?, ?)", "11", "1", "200904", "201403", 11)
        db.Exec("INSERT INTO T0TNK01 VALUES (?, ?, ?, ?, ?)", "11", "1", "201404", "999999", 12)
        Dim prices As IList = ServiceUnitPriceMasterDAO.GetInstance().FindByServiceMonth(con, "201504")
        Assert.Equal(1, prices.Count)
        Assert.Equal(12, CType(prices(0), ServiceUnitPrice).GetUnitPrice())
    End Sub

    <Fact>
    Public Sub VersionIsReadAndUpdatedInTransaction()
        db.Exec("INSERT INTO T0VER01 VALUES (?, ?, ?, ?, ?)", "SVC", "1", "1.0", "20240101", "20240101")
        Dim dao As VersionManageMasterDAO = VersionManageMasterDAO.GetInstance()
        ' The read for update and the update share tx; the later FindByPrimaryKey on con shows the
        ' commit persisted.
        Dim tx As IDbTransaction = con.BeginTransaction()
        Dim version As Version = dao.FindByPrimaryKeyForUpdate(tx, "SVC", "1")
        version.SetVersionNo("2.0")
        dao.UpdateVersionManage(tx, version)
        tx.Commit()
        Assert.Equal("2.0", dao.FindByPrimaryKey(con, "SVC", "1").GetVersionNo())
    End Sub

    <Fact>
    Public Sub MissingVersionRaisesEntityNotFound()
        ' With no row for key "NONE"/"1", the DAO throws rather than returning Nothing, and the
        ' message carries EKD010.
        Dim e As Global.DAO.EntityNotFoundException = Assert.Throws(Of Global.DAO.EntityNotFoundException)(
            Sub() VersionManageMasterDAO.GetInstance().FindByPrimaryKey(con, "NONE", "1"))
        Assert.Contains("EKD010", e.Message)
    End Sub

    <Fact>
    Public Sub SqlErrorSurfacesAsDAOExceptionWithEKD002()
        ' Dropping the table makes the query itself fail; the DAO wraps the provider's
        ' OleDbException in a DAOException whose message has EKD002.
        db.Exec("DROP TABLE T0VER01")
        Dim e As Global.DAO.DAOException = Assert.Throws(Of Global.DAO.DAOException)(
            Sub() VersionManageMasterDAO.GetInstance().FindByPrimaryKey(con, "SVC", "1"))
        Assert.Contains("EKD002", e.Message)
        Assert.IsType(Of OleDbException)(e.InnerException)
    End Sub

    <Fact>
    Public Sub OtherServiceKindPayLimitsIdentificationNumbersAndSearchTypes()
        db.Exec("INSERT INTO T0LMT02 VALUES (?, ?, ?, ?, ?)", "17", "21", "200604", "999999", 1000)
        Dim limits As IList = ExternalServiceKindPayLimitMasterDAO.GetInstance().FindAllExternalServiceKindPayLimit(con)
        Assert.Equal(1000, CType(limits(0), ExternalServiceKindPayLimit).GetLimitUnitage())

        ' The seventh column is inserted as Nothing, and GetStyleSubName gives back Nothing rather
        ' than an empty string.
        db.Exec("INSERT INTO T0SKB01 VALUES (?, ?, ?, ?, ?, ?, ?, ?)", "1", "200904", "999999", "7111", "様式第一", "介護給付費請求書", Nothing, "副")
        Dim numbers As IList = IdentificationNoMasterDAO.GetInstance().FindAllIdentificationNo(con)
        Dim number As IdentificationNo = CType(numbers(0), IdentificationNo)
        Assert.Equal("7111", number.GetNo())
        Assert.Null(number.GetStyleSubName())
        Assert.Equal("副", number.GetStyleSubName2())

        ' The code " 1111 " has padding and sort value 2, and "2222" has 1; 20240401 lies in both
        ' periods, so both rows come back ordered by that number, with the code trimmed.
        db.Exec("INSERT INTO T0SEL01 VALUES (?, ?, ?, ?, ?, ?, ?, ?)", "1", "2", "11", "20000401", "99999999", 2, " 1111 ", "身体")
        db.Exec("INSERT INTO T0SEL01 VALUES (?, ?, ?, ?, ?, ?, ?, ?)", "1", "2", "11", "20000401", "99999999", 1, "2222", "生活")
        Dim types As IList = ServiceCodeSearchTypeMasterDAO.GetInstance().FindByType(con, "1", "2", "11", "20240401")
        Assert.Equal(2, types.Count)
        Assert.Equal("2222", CType(types(0), ServiceCodeSearchType).GetCode())
        Assert.Equal("1111", CType(types(1), ServiceCodeSearchType).GetCode())
    End Sub

End Class
