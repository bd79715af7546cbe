Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Opening the screen: the tabs that suit the login office, each tab's list, and the lock that an
''' imported service master puts on the care tabs.
''' </summary>
Public Class OpenScreenTest
    Inherits ScreenTest

    ''' <summary>
    ''' Joins the Tag of every tab page, in tab order and separated by single spaces, so one
    ''' InlineData string checks both which tabs appear and their order.
    ''' </summary>
    Private Shared Function Tags(ByVal screen As UI.SCR.ServiceMasterControl) As String
        Return String.Join(" ", screen.tab_Service.TabPages.Cast(Of TabPage)().Select(Function(page) CStr(page.Tag)))
    End Function

    ''' <summary>
    ''' With the office rows deleted, all seven tabs appear. Type "1" drops MunicipalityService, and
    ''' type "4" keeps only MunicipalityService and the three 総合事業 tabs. In each case the first tab
    ''' starts selected.
    ''' </summary>
    <Theory>
    <InlineData(Nothing, "CareService PreservationService CommunityService MunicipalityService SogojigyoServiceMinashi SogojigyoServiceAlone SogojigyoServiceFixed")>
    <InlineData("1", "CareService PreservationService CommunityService SogojigyoServiceMinashi SogojigyoServiceAlone SogojigyoServiceFixed")>
    <InlineData("4", "MunicipalityService SogojigyoServiceMinashi SogojigyoServiceAlone SogojigyoServiceFixed")>
    Public Sub TabsSuitTheLoginOffice(ByVal officeType As String, ByVal tabs As String)
        SetOffice(officeType)
        Dim screen = Open()
        Assert.Equal(tabs, Tags(screen))
        Assert.Equal(0, screen.tab_Service.SelectedIndex)
    End Sub

    <Fact>
    Public Sub EachTabListsItsServices()
        ' Seeds one service for each tab. Types 1 to 4 start in April 2024, and the 総合事業 services
        ' start in April 2019 under insurer 000000 for みなし and 131011 for the other two.
        SetOffice(Nothing)
        SeedService(1, "11", "1111", "訪問介護")
        SeedService(2, "63", "1111", "予防訪問看護")
        SeedService(3, "78", "1111", "地域密着型通所介護")
        SeedService(4, "81", "1111", "市町村特別給付")
        SeedEnterprise("000000", "A1", "1111", "みなし", "1")
        SeedEnterprise("131011", "A2", "1111", "独自", "2")
        SeedEnterprise("131011", "A3", "1111", "定率", "")
        Dim screen = Open()
        Dim lists As New List(Of String)
        For Each tag As String In {"CareService", "PreservationService", "CommunityService", "MunicipalityService", "SogojigyoServiceMinashi", "SogojigyoServiceAlone", "SogojigyoServiceFixed"}
            SelectTab(screen, tag)
            If screen.icmb_InsNo.Visible Then
                ' The insurer tabs list nothing until an insurer is confirmed.
                Assert.Empty(Rows(screen))
                ' An empty list means 確定 opened no dialog; after it, the rows of insurer 131011
                ' are listed.
                Assert.Empty(ConfirmInsurer(screen, "131011"))
            End If
            lists.AddRange(Rows(screen))
        Next
        Assert.Equal({"11-1111 202404 訪問介護", "63-1111 202404 予防訪問看護", "78-1111 202404 地域密着型通所介護", "81-1111 202404 市町村特別給付",
                      "A1-1111 201904 みなし", "A2-1111 201904 独自", "A3-1111 201904 定率"}, lists)
    End Sub

    <Theory>
    <InlineData("1")>
    <InlineData("4")>
    Public Sub ImportedMasterLocksTheCareTabs(ByVal officeType As String)
        SetOffice(officeType)
        ' Setting the version number of SERVICEMASTER to '1' marks the service master as imported,
        ' which moves the start onto the 独自 tab.
        database.Exec("UPDATE T0VER01 SET DB_VER_BAN = '1' WHERE DB_OBJ_IDX = 'SERVICEMASTER' AND DB_OBJ_KBN = '1'")
        Dim screen = Open()
        Assert.Equal("SogojigyoServiceAlone", CStr(screen.tab_Service.SelectedTab.Tag))
        ' Picking a care tab or the みなし tab is undone: the selection stays on 独自.
        For Each tag As String In {"CareService", "SogojigyoServiceMinashi"}
            SelectTab(screen, tag)
            Assert.Equal("SogojigyoServiceAlone", CStr(screen.tab_Service.SelectedTab.Tag))
        Next
    End Sub

End Class
