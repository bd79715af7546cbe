/*
 * Drives the insurer ledger against a fresh database for each test: xUnit makes a new instance per
 * test, so the TempDatabase field gives each test an empty database, and Dispose removes it.
 * NewInsurance builds an insurer with an open-ended period, one changed service rate and one area
 * price. The tests register, modify and remove periods through the ledger, then read rows back by
 * month or as lists. Exec seeds with raw SQL the tables that GetMaxInsuranceAreaPrice reads, and
 * one test calls the DAO directly.
 */
using System;
using System.Collections;
using System.Data;
using Business;
using Business.Ledger.MInsurance;
using Business.Ledger.MInsurance.TO;
using Business.Master.TO;
using DAO;
using Util.Resource;
using Xunit;

/// <summary>
/// 006's insurer ledger over 010's DAO, on a database that ConnectionFactory creates from the shipped schema.
/// </summary>
public class InsuranceLedgerTest : IDisposable
{
    /// <summary>
    /// Declared before the ledger field so that DataDirectory already points at the new folder when
    /// InsuranceLedger.GetInstance runs, since field initializers run in textual order.
    /// </summary>
    private readonly TempDatabase db = new TempDatabase();
    private readonly InsuranceLedger ledger = InsuranceLedger.GetInstance();

    public void Dispose()
    {
        db.Dispose();
    }

    /// <summary>
    /// Opens its own connection for a single statement, with no transaction, to seed rows that the
    /// ledger is never asked to write.
    /// </summary>
    private static void Exec(string sql)
    {
        IDbConnection con = ConnectionFactory.GetOpenConnection();
        IDbCommand command = con.CreateCommand();
        command.CommandText = sql;
        command.ExecuteNonQuery();
        con.Close();
    }

    private static InsuranceDistrictCost AreaPrice(string no, string start, string end, string payroll)
    {
        InsuranceDistrictCost price = new InsuranceDistrictCost();
        price.SetInsuranceNo(no);
        price.SetServiceKindCode("A2");
        price.SetStartMonth(start);
        price.SetEndMonth(end);
        price.SetPayrollTypeCode(payroll);
        return price;
    }

    /// <summary>
    /// Every insurer built here ends in "999999", so its period stays open until a later period
    /// closes it, and its single area price spans the same months.
    /// </summary>
    private static Insurance NewInsurance(string no, string start, string name, string type)
    {
        Insurance insurance = new Insurance();
        insurance.SetInsuranceNo(no);
        insurance.SetStartMonth(start);
        insurance.SetEndMonth("999999");
        insurance.SetInsuranceName(name);
        insurance.SetInsuranceType(type);
        insurance.SetDistrictTypeCode("1");
        insurance.GetInsuranceDivisionPayLimitBase().SetNeedOfCare1Amount(16765);
        InsuranceService service = new InsuranceService("11");
        service.SetBaseServiceExpenseRate(90);
        insurance.ModifyInsuranceService(service);
        insurance.SetInsuranceAreaPriceList(new ArrayList { AreaPrice(no, start, "999999", "1") });
        return insurance;
    }

    private static InsuranceService Service(Insurance insurance, string code)
    {
        foreach (InsuranceService service in insurance.GetInsuranceServices())
        {
            if (service.GetServiceKindCode() == code) return service;
        }
        return null;
    }

    private static InsuranceDistrictCost FirstAreaPrice(Insurance insurance)
    {
        return (InsuranceDistrictCost)insurance.GetInsuranceAreaPriceList()[0];
    }

    [Fact]
    public void RegisteredInsurerIsReadForAnyMonthOfItsPeriod()
    {
        ledger.RegistInsurance(NewInsurance("131045", "201804", "新宿区", "1"));

        // The row starts in 201804 and ends in 999999, so 202001 falls inside the period and the
        // lookup finds it.
        Insurance read = ledger.GetInsurance("131045", "202001");
        Assert.Equal("新宿区", read.GetInsuranceName());
        Assert.Equal(Insurance.InsuranceTypes.KOZA_RIYOU, read.GetInsuranceType());
        Assert.Equal(16765, read.GetInsuranceDivisionPayLimitBase().GetNeedOfCare1Amount());
        // 31 services come back although only "11" was set, and "12", never set, reads 100.
        Assert.Equal(31, read.GetInsuranceServices().Count);
        Assert.Equal(90, Service(read, "11").GetBaseServiceExpenseRate());
        Assert.Equal(100, Service(read, "12").GetBaseServiceExpenseRate());
        Assert.Single(read.GetInsuranceAreaPriceList());
        Assert.Equal("1", FirstAreaPrice(read).GetPayrollTypeCode());
    }

    [Fact]
    public void ModifyWithinThePeriodUpdatesTheRowInPlace()
    {
        ledger.RegistInsurance(NewInsurance("131045", "201804", "新宿区", "1"));
        Insurance modified = NewInsurance("131045", "201804", "新宿区役所", "2");
        modified.SetInsuranceAreaPriceList(new ArrayList { AreaPrice("131045", "201804", "999999", "2") });

        // The new start month equals the stored one, so the row is updated rather than a period
        // being added: the count stays 1, and the area price payroll type changes to 2.
        ledger.ModifyInsurance(modified, ledger.GetInsurance("131045", "201804"));

        Assert.Equal(1, ledger.GetInsuranceCount());
        Insurance read = ledger.GetInsurance("131045", "201804");
        Assert.Equal("新宿区役所", read.GetInsuranceName());
        Assert.Equal("999999", read.GetEndMonth());
        Assert.Equal("2", FirstAreaPrice(read).GetPayrollTypeCode());
    }

    /// <summary>
    /// The second period starts in 202104, so the first one is closed at the month before, 202103.
    /// </summary>
    private void RegistTwoPeriods()
    {
        ledger.RegistInsurance(NewInsurance("131045", "201804", "新宿区", "1"));
        ledger.ModifyInsurance(NewInsurance("131045", "202104", "新宿区役所", "1"), ledger.GetInsurance("131045", "201804"));
    }

    [Fact]
    public void ModifyFromANewStartMonthClosesTheOldPeriod()
    {
        RegistTwoPeriods();

        IList rows = ledger.GetInsurances();
        Assert.Equal(2, rows.Count);
        Assert.Equal("202104", ((Insurance)rows[0]).GetStartMonth());
        Assert.Equal("999999", ((Insurance)rows[0]).GetEndMonth());
        Assert.Equal("202103", ((Insurance)rows[1]).GetEndMonth());
        Assert.Equal("新宿区", ledger.GetInsurance("131045", "202103").GetInsuranceName());
        // 202012 falls in the closed period, whose area price was closed at 202103 along with it.
        Assert.Equal("202103", FirstAreaPrice(ledger.GetInsurance("131045", "202012")).GetEndMonth());
        Assert.Equal(2, ledger.GetInsuranceAreaPrice("131045").Count);
    }

    [Fact]
    public void RemoveReopensThePreviousPeriodAndRemovesTheLast()
    {
        RegistTwoPeriods();

        // Passing the previous period as the second argument deletes the latest row and sets the
        // previous row's end month, and its area price's end month, back to 999999.
        ledger.RemoveInsurance(ledger.GetInsurance("131045", "202104"), ledger.GetInsurance("131045", "201804"));
        Insurance reopened = (Insurance)ledger.GetInsurances()[0];
        Assert.Equal(1, ledger.GetInsuranceCount());
        Assert.Equal("201804", reopened.GetStartMonth());
        Assert.Equal("999999", reopened.GetEndMonth());
        Assert.Equal("999999", FirstAreaPrice(ledger.GetInsurance("131045", "202401")).GetEndMonth());

        // With null as the previous period, the last row and its area prices are removed.
        ledger.RemoveInsurance(reopened, null);
        Assert.Equal(0, ledger.GetInsuranceCount());
        Assert.Empty(ledger.GetInsuranceAreaPrice("131045"));
    }

    [Fact]
    public void InsurerListsKeepTheLatestRowAndTheSingleTypes()
    {
        ledger.RegistInsurance(NewInsurance("131045", "201804", "新宿区", "1"));
        ledger.RegistInsurance(NewInsurance("131045", "202104", "新宿区", "1"));
        ledger.RegistInsurance(NewInsurance("011007", "201804", "札幌市", "2"));
        ledger.RegistInsurance(NewInsurance("012005", "201804", "広域連合", "3"));

        Assert.Equal(4, ledger.GetInsurances().Count);
        Assert.Equal(4, ledger.GetInsuranceCount());
        // Four rows over three insurer numbers give three recent rows, one per number; for 131045
        // the later row, starting 202104, is kept, and it comes last.
        IList recent = ledger.GetRecentInsurances();
        Assert.Equal(3, recent.Count);
        Assert.Equal("202104", ((Insurance)recent[2]).GetStartMonth());
        // The type "3" insurer is left out, so only 011007 (type "2") and 131045 (type "1")
        // remain.
        IList single = ledger.GetRecentSingleInsurances();
        Assert.Equal(2, single.Count);
        Assert.Equal("011007", ((Insurance)single[0]).GetInsuranceNo());
        Assert.Equal("202104", ((Insurance)single[1]).GetStartMonth());
    }

    [Fact]
    public void MaxAreaPriceGivesThePayrollTypeWithTheHighestPricePerKindGroup()
    {
        // Group A042 lists payroll types 1 and 2; group A043 lists types 2 and 3.
        Exec("INSERT INTO T0COD01 VALUES ('A042', '1', '70%', '201504', '999999', 1), ('A042', '2', '55%', '201504', '999999', 2), " +
             "('A043', '2', '55%', '201504', '999999', 1), ('A043', '3', '45%', '201504', '999999', 2)");
        // For the "1" passed first: in A042, type 1 at 11.40 beats type 2 at 11.10; in A043, type
        // 2 at 11.10 beats type 3 at 10.90. The 12.00 row ends in 201503, before 202404, so it
        // does not count; otherwise it would make type 2 win in A042.
        Exec("INSERT INTO T0TNK02 VALUES ('1', '1', '201504', '999999', 11.40), ('1', '2', '201504', '999999', 11.10), " +
             "('1', '3', '201504', '999999', 10.90), ('2', '1', '201504', '999999', 11.12), ('1', '2', '201404', '201503', 12.00)");

        IList prices = ledger.GetMaxInsuranceAreaPrice("1", "202404");

        Assert.Equal(2, prices.Count);
        Assert.Equal("A1", ((InsuranceDistrictCost)prices[0]).GetServiceKindCode());
        Assert.Equal("1", ((InsuranceDistrictCost)prices[0]).GetPayrollTypeCode());
        Assert.Equal("A5", ((InsuranceDistrictCost)prices[1]).GetServiceKindCode());
        Assert.Equal("2", ((InsuranceDistrictCost)prices[1]).GetPayrollTypeCode());
    }

    [Fact]
    public void SavingTheWholeListAgainKeepsOneAreaPricePerInsurer()
    {
        IList insurances = new ArrayList { NewInsurance("131045", "201804", "新宿区", "1") };
        // Two runs insert the same list in separate committed transactions, and the insurer still
        // ends with one area price.
        for (int i = 0; i < 2; i++)
        {
            IDbConnection con = ConnectionFactory.GetOpenConnection();
            IDbTransaction tx = con.BeginTransaction();
            Business.Ledger.MInsurance.DAO.InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().InsertInsurances(ref tx, insurances);
            tx.Commit();
            con.Close();
        }
        Assert.Single(ledger.GetInsurance("131045", "201804").GetInsuranceAreaPriceList());
    }

    [Fact]
    public void MissingInsurerGivesTheNotFoundMessage()
    {
        // Nothing is registered, so the lookup fails, and the ledger wraps the
        // EntityNotFoundException in a BusinessException that carries the NOT_FOUND_INSURANCE
        // message.
        BusinessException ex = Assert.Throws<BusinessException>(() => ledger.GetInsurance("131045", "202404"));
        Assert.Equal(UIMessageResource.GetInstance().GetUIMessage(ResourceHandler.SysMessage.E_KB.NOT_FOUND_INSURANCE).GetMessage(), ex.Message);
        Assert.IsType<EntityNotFoundException>(ex.InnerException);
    }

    [Fact]
    public void InsuranceNoMustHaveSixDigitsAndItsCheckDigit()
    {
        Insurance.ValidateInsuranceNo("131045");
        Insurance.ValidateInsuranceNo("011007");
        // 131046 differs from the valid 131045 only in its last digit, so the check digit fails;
        // the next two fail on length and on a non-digit.
        Assert.Throws<InvalidInsuranceNoException>(() => Insurance.ValidateInsuranceNo("131046"));
        Assert.Throws<InvalidInsuranceNoException>(() => Insurance.ValidateInsuranceNo("13104"));
        Assert.Throws<InvalidInsuranceNoException>(() => Insurance.ValidateInsuranceNo("13104A"));
    }
}
