' Declares the data-access contract for insurance ledger records, plus a factory that hands out
' its implementation. Writes and the ForUpdate lookups take a caller-owned IDbTransaction, and
' plain lookups take an IDbConnection, so the caller opens, commits or rolls back around these
' calls. Records are keyed by insurance number together with a start month.
Imports Business.Ledger.MInsurance.TO
Imports System.Data

Public Class InsuranceLedgerDAOFactory
    ''' <summary>
    ''' Returns what InsuranceLedgerDAO.GetInstance gives, typed as the interface, so callers never
    ''' name the concrete class.
    ''' </summary>
    Public Shared Function GetInsuranceLedgerDAO() As IInsuranceLedgerDAO
        Return InsuranceLedgerDAO.GetInstance()
    End Function
End Class

Public Interface IInsuranceLedgerDAO

    ''' <summary>
    ''' Connections and transactions are passed ByRef, so an implementation may reassign the
    ''' caller's variable.
    ''' </summary>
    Sub InsertInsurances(ByRef tx As IDbTransaction, ByVal insurances As IList)
    Sub InsertInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance)
    Sub UpdateInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance)
    Sub DeleteInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance)

    Function FindAllInsurances(ByRef con As IDbConnection) As IList
    Function FindRecentInsurances(ByRef con As IDbConnection) As IList
    Function FindInsurances(ByRef con As IDbConnection, ByVal yyyymm As String) As IList
    Function FindInsurance(ByRef con As IDbConnection, ByVal insuranceNo As String, startMonth As String) As Insurance
    ''' <summary>
    ''' Takes a transaction instead of a connection, so the read joins the caller's unit of work
    ''' ahead of a later update.
    ''' </summary>
    Function FindInsuranceForUpdate(ByRef tx As IDbTransaction, ByVal insuranceNo As String, startMonth As String) As Insurance
    Function FindInsuranceServices(ByRef con As IDbConnection, ByVal insuranceNo As String, startMonth As String) As IList
    Function FindInsuranceAreaPricesByStartYM(ByRef con As IDbConnection, ByVal insuranceNo As String, startMonth As String) As IList
    Function FindInsuranceServiceForUpdate(ByRef tx As IDbTransaction, ByVal insuranceNo As String, startMonth As String) As IList

    Function GetInsuranceCount(ByRef con As IDbConnection) As Integer
    Function FindInsuranceAreaPriceForUpdate(ByRef tx As IDbTransaction, ByVal insuranceNo As String, startMonth As String) As IList
    Function FindInsuranceAreaPrice(ByRef con As IDbConnection, ByVal insuranceNo As String) As IList
    Function FindInsuranceMaxAreaPrice(ByRef con As IDbConnection, ByVal chiikiKubun As String, startYM As String) As IList
    Sub UpdateOldInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance, ByVal updatableInsurance As Insurance)
End Interface
