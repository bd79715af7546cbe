' Contract for fetching an insurance service by kind code, replacing one, or listing them all.
Namespace Ledger.MInsurance.TO
    Friend Interface IInsuranceServiceList
        Sub ModifyInsuranceService(ByVal service As InsuranceService)
        Function GetInsuranceService(ByVal serviceKindCode As String) As InsuranceService
        Function GetAllInsuranceServies() As IList
    End Interface
End Namespace
