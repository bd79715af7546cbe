Imports Business.Master
Imports Business.Master.TO
Imports Xunit

''' <summary>
''' 011's service-kind master on the service kinds that ship in the schema.
''' </summary>
Public Class ServiceKindMasterTest
    Implements IDisposable

    ''' <summary>
    ''' db is declared before master so the fresh folder exists and DataDirectory points at it
    ''' before any call; the tests rely only on the kinds in the seed data.
    ''' </summary>
    Private ReadOnly db As New TempDatabase()
    Private ReadOnly master As ServiceKindMaster = ServiceKindMaster.GetInstance()

    Public Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Codes joins the codes in list order, so equality checks on it also check the order the
    ''' master returns.
    ''' </summary>
    Private Shared Function Codes(ByVal kinds As IList) As String
        Return String.Join(",", kinds.Cast(Of ServiceKind)().Select(Function(k) k.GetServiceKindCode()))
    End Function

    <Fact>
    Public Sub KindsAreListedByServiceTypeAndAcrossTypes()
        Dim care As IList = master.GetServiceKinds(ServiceType.CARE)
        Assert.All(care.Cast(Of ServiceKind)(), Sub(k) Assert.Equal(ServiceType.CARE, k.GetServiceType()))
        Assert.Contains("33", Codes(care))
        Assert.DoesNotContain("61", Codes(care))
        ' The fifteen codes A1 to AF come back in that order, which is why the total below adds
        ' 15.
        Assert.Equal("A1,A2,A3,A4,A5,A6,A7,A8,A9,AA,AB,AC,AD,AE,AF", Codes(master.GetServiceKinds(ServiceType.SogoJigyoService)))
        ' The parameterless overload equals the sum of the four per-type lists, so no kind is
        ' listed twice and none falls outside these types.
        Assert.Equal(care.Count + master.GetServiceKinds(ServiceType.PRESERVATION).Count + master.GetServiceKinds(ServiceType.COMMUNITY).Count + 15,
                     master.GetServiceKinds().Count)
    End Sub

    <Fact>
    Public Sub OneKindIsFoundForItsPeriodWithItsFlags()
        ' Kind "53" under CARE ends at 202403, so it is found for that month but not for 202404,
        ' and not under PRESERVATION, because the type is part of the lookup.
        Assert.Equal("202403", master.GetServiceKind(ServiceType.CARE, "53", "202403").GetEndMonth())
        Assert.Null(master.GetServiceKind(ServiceType.CARE, "53", "202404"))
        Assert.Null(master.GetServiceKind(ServiceType.PRESERVATION, "53", "202403"))
        ' GetRecentServiceKind takes only the code and returns Nothing for an unknown code such as
        ' "ZZ".
        Dim kind As ServiceKind = master.GetRecentServiceKind("17")
        Assert.True(kind.IsLendWelfareEquipment())
        Assert.True(kind.CanSetBseServiceExpenseRate())
        Assert.Equal("1", master.GetRecentServiceKind("A3").GetSogoRateGakuType())
        Assert.Null(master.GetRecentServiceKind("ZZ"))
    End Sub

    <Fact>
    Public Sub ExternalKindsBelongToTheKindsThatUseThem()
        Dim kind As ServiceKind = master.GetRecentServiceKind("33")
        Assert.True(kind.CanUseExternalService())
        Assert.Equal("2", kind.GetSummaryPattern())
        ' The external kinds come back in ascending code order, and a kind without any ("11")
        ' gives an empty list rather than Nothing.
        Assert.Equal("11,12,13,14,15,16,17,72,78", Codes(master.GetExternalServiceKinds("33")))
        Assert.Empty(master.GetExternalServiceKinds("11"))
    End Sub

End Class
