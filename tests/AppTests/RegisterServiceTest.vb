Imports System.Reflection
Imports System.Windows.Forms
Imports CustomControl
Imports Xunit

''' <summary>
''' New, copy, edit, save and delete on each tab, as typed into the screen, with the validation
''' branches they rest on.
''' </summary>
Public Class RegisterServiceTest
    Inherits ScreenTest

    ''' <summary>Presses 編集 on the selected row and gives the service a new name.</summary>
    Private Function Rename(ByVal screen As UI.SCR.ServiceMasterControl, ByVal register As Control, ByVal name As String) As List(Of String)
        ' Rename acts on the row already selected: btn_Right opens its edit, and the dialogs of
        ' the edit and of the save are returned together, so an empty list means neither step
        ' showed anything.
        Dim shown As List(Of String) = Answer(Sub() screen.btn_Right.PerformClick(), DialogResult.OK)
        Find(Of CustomTextBox)(register, "ied_ServiceRyakusyo").Text = name
        shown.AddRange(Save(screen))
        Return shown
    End Function

    <Fact>
    Public Sub CareServiceNewCopyEditAndDelete()
        Dim screen = Open()
        Dim care = SelectTab(screen, "CareService")
        ' NewService answers Yes to any question from 新規作成 and Save answers OK, so an empty list
        ' means no message appeared.
        Assert.Empty(NewService(screen, care, "11", "1111", "身体介護１", "202404", "chk_Kaigo1"))
        Assert.Empty(Save(screen))
        Assert.Equal({"11-1111 202404 身体介護１"}, Rows(screen))

        ' A copy that starts later cuts the earlier period off at the month before.
        Answer(Sub() Toolbar(screen, 4), DialogResult.Yes)
        ' Toolbar index 4 is copy; only the start month is changed, so the copy keeps its kind,
        ' item and name.
        Find(Of CustomDateTime)(care, "idt_KikanStart").DominicalDate = "202504"
        Dim shown = Save(screen)
        ' Worked example: the copy starts 202504, so the first period ends in the month before,
        ' March 2025, which the message shows as 令和07年03月.
        Assert.Equal("[IK0007]" & Environment.NewLine & "令和07年03月までで、11-1111を打ち切ります。", Assert.Single(shown))
        Assert.Equal({"11-1111 202404 身体介護１", "11-1111 202504 身体介護１"}, Rows(screen))
        ' Cells(4) of the first row holds that new end month.
        Assert.Equal("令和07年03月", screen.spr_List.Rows(0).Cells(4).Value)

        ' The saved copy stays selected: edit it, then delete it.
        Assert.Empty(Rename(screen, care, "身体介護２"))
        Assert.Equal({"11-1111 202404 身体介護１", "11-1111 202504 身体介護２"}, Rows(screen))
        ' Index 6 is delete; answering Yes to QKC069 removes only the copy and leaves the first
        ' period.
        shown = Answer(Sub() Toolbar(screen, 6), DialogResult.Yes)
        Assert.StartsWith("[QKC069]", Assert.Single(shown))
        Assert.Equal({"11-1111 202404 身体介護１"}, Rows(screen))
    End Sub

    <Fact>
    Public Sub CareKindOffersItsRemarksAndCategoriesAndTheCategoryIsStoredWithItsRule()
        Dim screen = Open()
        Dim care = SelectTab(screen, "CareService")
        NewService(screen, care, "11", "1111", "緊急時", "202404", "chk_Kaigo1")
        Pick(care, "icmb_Jyoken", "03")
        Pick(care, "icmb_Kubun", "04")
        Assert.Empty(Save(screen))
        ' The start month 202404 is looked up as 20240401. The remarks condition keeps the picked
        ' code 03, and category 04 stores emergency calculation type 1.
        Dim saved = Business.Master.ServiceMaster.GetInstance().GetCareService("11", "1111", "20240401")
        Assert.Equal("03", saved.GetRemarksCondition())
        Assert.Equal("1", saved.GetControlConfiguration().GetEmergencyCalcType())
    End Sub

    <Fact>
    Public Sub TypingASampleCodeTakesItsCategoryAndRate()
        Dim screen = Open()
        Dim care = SelectTab(screen, "CareService")
        NewService(screen, care, "11", "8000", "特別地域加算", "202404", "chk_Kaigo1")
        ' Control.OnLeave is protected, so it is invoked by reflection to raise the item code's
        ' Leave event as if focus had left the box. This looks up the sample for kind 11, item
        ' 8000 and April 2024.
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(Of CustomTextBox)(care, "ied_Code"), New Object() {EventArgs.Empty})
        Dim kubun As CustomComboBox = Find(Of CustomComboBox)(care, "icmb_Kubun")
        ' The sample sets the category to code 01 and disables the combo, so the user cannot
        ' change it.
        Assert.Equal("01", CStr(kubun.SubItems(kubun.SelectedIndex)))
        Assert.False(kubun.Enabled)
        Assert.Empty(Save(screen))
        Dim saved = Business.Master.ServiceMaster.GetInstance().GetCareService("11", "8000", "20240401")
        ' The saved service takes 15 units from the sample in place of the 250 typed by
        ' NewService.
        Assert.Equal(15, saved.GetUnitage())
        Assert.Equal("2", saved.GetSearchConfiguration().GetSpecialAreaAdder())
    End Sub

    <Theory>
    <InlineData("PreservationService", "63", "chk_Shien1")>
    <InlineData("CommunityService", "78", "chk_Kaigo1")>
    <InlineData("MunicipalityService", "81", "chk_Kaigo1")>
    Public Sub OtherCareTabsNewAndEdit(ByVal tag As String, ByVal kind As String, ByVal target As String)
        ' With no office row all seven tabs exist, so MunicipalityService can be selected.
        SetOffice(Nothing)
        Dim screen = Open()
        Dim register = SelectTab(screen, tag)
        Assert.Empty(NewService(screen, register, kind, "1111", "サービス１", "202404", target))
        Assert.Empty(Save(screen))
        Assert.Empty(Rename(screen, register, "サービス２"))
        Assert.Equal({kind & "-1111 202404 サービス２"}, Rows(screen))
    End Sub

    <Fact>
    Public Sub PreservationCategory44RefusesUnitsAlsoWithServiceDaysTarget()
        SetOffice(Nothing)
        ' Seeds a sample for kind 63, item 4444 from April 2024, which leaving the item code then
        ' finds.
        database.Exec("INSERT INTO T0SVC02 (DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_SERVICENAME, DB_UNITAGE, DB_SEIKATURIHA) " &
             "VALUES ('63', '4444', '20240401', '99999999', '生活機能向上連携加算', 0, '2')")
        Dim screen = Open()
        Dim preservation = SelectTab(screen, "PreservationService")
        NewService(screen, preservation, "63", "4444", "生活機能向上連携", "202404", "chk_Shien1")
        ' Leaving the item code applies the sample that kind, item and start month find, with its category.
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(Of CustomTextBox)(preservation, "ied_Code"), New Object() {EventArgs.Empty})
        Dim kubun As CustomComboBox = Find(Of CustomComboBox)(preservation, "icmb_Kubun")
        Assert.Equal("44", CStr(kubun.SubItems(kubun.SelectedIndex)))
        ' Category 44 refuses units even with service days 対象 chosen: the save shows WK0072 and no
        ' row is stored.
        Find(Of CustomNumber)(preservation, "inm_Tani").Text = "100"
        Pick(preservation, "icmb_Tani", "02")
        Find(Of RadioButton)(preservation, "rdo_Taisyo1").Checked = True
        Assert.StartsWith("[WK0072]", Assert.Single(Save(screen)))
        Assert.Empty(Rows(screen))
    End Sub

    <Fact>
    Public Sub MinashiNewCopyEditAndDelete()
        Dim screen = Open()
        Dim minashi = SelectTab(screen, "SogojigyoServiceMinashi")
        Assert.Empty(NewService(screen, minashi, "A1", "1111", "訪問型１", "201904", "chk_Shien1"))
        Assert.Empty(Save(screen))
        ' A みなし service is stored under insurer 000000 without any 確定, and Cells(7) of the list
        ' shows that number.
        Assert.Equal("000000", screen.spr_List.Rows(0).Cells(7).Value)

        Answer(Sub() Toolbar(screen, 4), DialogResult.Yes)
        ' As on the care tab, a copy from 202004 ends the first period in March 2020, shown as
        ' 令和02年03月.
        Find(Of CustomDateTime)(minashi, "idt_KikanStart").DominicalDate = "202004"
        Assert.StartsWith("[IK0007]", Assert.Single(Save(screen)))
        Assert.Equal("令和02年03月", screen.spr_List.Rows(0).Cells(4).Value)

        Assert.Empty(Rename(screen, minashi, "訪問型２"))
        Assert.Equal({"A1-1111 201904 訪問型１", "A1-1111 202004 訪問型２"}, Rows(screen))
        Assert.StartsWith("[QKC069]", Assert.Single(Answer(Sub() Toolbar(screen, 6), DialogResult.Yes)))
        Assert.Equal({"A1-1111 201904 訪問型１"}, Rows(screen))
    End Sub

    <Fact>
    Public Sub AloneNeedsAValidInsurerAndTakesAMasterService()
        ' With the service master imported, 独自 services are taken from the master list.
        database.Exec("UPDATE T0VER01 SET DB_VER_BAN = '1' WHERE DB_OBJ_IDX = 'SERVICEMASTER' AND DB_OBJ_KBN = '1'")
        SeedEnterprise("000000", "A2", "2222", "訪問型独自", "2")
        Dim screen = Open()
        Dim alone = SelectTab(screen, "SogojigyoServiceAlone")
        ' An empty insurer gives WKW073 and 131012 gives WKN013. 131011 is accepted, but no rows
        ' show for it, because the seeded A2 service is stored under 000000.
        Assert.StartsWith("[WKW073]", Assert.Single(ConfirmInsurer(screen, "")))
        Assert.StartsWith("[WKN013]", Assert.Single(ConfirmInsurer(screen, "131012")))
        Assert.Empty(ConfirmInsurer(screen, "131011"))
        Assert.Empty(Rows(screen))

        ' Index 2 is 新規作成; kind A2 is then picked and the master list opened.
        Answer(Sub() Toolbar(screen, 2), DialogResult.Yes)
        Pick(alone, "icmb_Code", "A2")
        ' btn_DispMaster opens CommunityServiceListForm; answering OK fills in item code 2222 from
        ' the seeded master service.
        Dim shown = Dialogs(Sub() Find(Of Button)(alone, "btn_DispMaster").PerformClick(), Function(f) DialogResult.OK)
        Assert.Equal({"CommunityServiceListForm"}, shown)
        Assert.Equal("2222", Find(Of CustomTextBox)(alone, "ied_Code").Text)
        Assert.Empty(Save(screen))
        Assert.Equal({"A2-2222 201904 訪問型独自"}, Rows(screen))
        ' The saved row belongs to the confirmed insurer 131011, not to the master's 000000.
        Assert.Equal("131011", screen.spr_List.Rows(0).Cells(7).Value)
    End Sub

    <Fact>
    Public Sub FixedAsksForTheBenefitRate()
        Dim screen = Open()
        Dim fixedTab = SelectTab(screen, "SogojigyoServiceFixed")
        Assert.Empty(ConfirmInsurer(screen, "131011"))
        Assert.Empty(NewService(screen, fixedTab, "A3", "3333", "定率１", "202404", "chk_Shien1"))
        Dim rate As CustomNumber = Find(Of CustomNumber)(fixedTab, "inm_Kyufuritsu")
        ' With the rate left empty the save gives WKB003, 150 gives WKN068, and 90 is accepted.
        Assert.StartsWith("[WKB003]", Assert.Single(Save(screen)))
        rate.Text = "150"
        Assert.StartsWith("[WKN068]", Assert.Single(Save(screen)))
        rate.Text = "90"
        Assert.Empty(Save(screen))
        Assert.Equal({"A3-3333 202404 定率１"}, Rows(screen))
    End Sub

    <Fact>
    Public Sub RequiredFieldLeftEmptyGivesItsCode()
        Dim screen = Open()
        Dim care = SelectTab(screen, "CareService")
        NewService(screen, care, "11", "", "身体介護１", "202404", "chk_Kaigo1")
        Assert.StartsWith("[WKB003]", Assert.Single(Save(screen)))
        ' The empty item code gives WKB003, its box turns pink, and nothing is stored.
        Assert.Equal(Drawing.Color.Pink, Find(Of CustomTextBox)(care, "ied_Code").BackColor)
        Assert.Empty(Rows(screen))
    End Sub

    <Fact>
    Public Sub OverlappingPeriodIsRefused()
        SeedService(1, "11", "1111", "身体介護１")
        Dim screen = Open()
        Dim care = SelectTab(screen, "CareService")
        ' The seeded 11-1111 runs from 20240401 to 99999999, so a period starting 202304 overlaps
        ' it and is refused with WKB007.
        NewService(screen, care, "11", "1111", "身体介護０", "202304", "chk_Kaigo1")
        Assert.StartsWith("[WKB007]", Assert.Single(Save(screen)))
        Assert.Equal({"11-1111 202404 身体介護１"}, Rows(screen))
    End Sub

    <Fact>
    Public Sub ServiceDaysWarningBeforeSavingAnAddition()
        Dim screen = Open()
        Dim care = SelectTab(screen, "CareService")
        NewService(screen, care, "11", "1111", "初回加算", "202404", "chk_Kaigo1")
        ' Unit 02 with service days 対象 makes the save show ServiceDaysWarningForm first.
        Pick(care, "icmb_Tani", "02")
        Find(Of RadioButton)(care, "rdo_Taisyo1").Checked = True
        ' Cancel on the warning stops the save; OK lets it store the row.
        Assert.Equal({"ServiceDaysWarningForm"}, Save(screen, DialogResult.Cancel))
        Assert.Empty(Rows(screen))
        Assert.Equal({"ServiceDaysWarningForm"}, Save(screen, DialogResult.OK))
        Assert.Equal({"11-1111 202404 初回加算"}, Rows(screen))
    End Sub

    <Fact>
    Public Sub PickingAnotherRowWhileEditingAsksFirst()
        SeedService(1, "11", "1111", "身体介護１")
        SeedService(1, "11", "2222", "身体介護２")
        Dim screen = Open()
        SelectTab(screen, "CareService")
        Answer(Sub() screen.btn_Right.PerformClick(), DialogResult.OK)
        ' No keeps the edited row selected and in edit; another cell of that row asks nothing.
        Assert.StartsWith("[QKC002]", Assert.Single(Answer(Sub() ClickRow(screen.spr_List, 1), DialogResult.No)))
        Assert.Empty(Answer(Sub() ClickRow(screen.spr_List, 0), DialogResult.No))
        ' While the edit is open, btn_Left stays enabled and delete stays disabled; after Yes the
        ' two swap.
        Assert.Equal(0, screen.spr_List.SelectedRows(0).Index)
        Assert.True(screen.btn_Left.Enabled)
        Assert.False(screen.tlb_btn_Delete.Enabled)
        ' Yes ends the edit on the row picked.
        Assert.StartsWith("[QKC002]", Assert.Single(Answer(Sub() ClickRow(screen.spr_List, 1), DialogResult.Yes)))
        Assert.Equal(1, screen.spr_List.SelectedRows(0).Index)
        Assert.False(screen.btn_Left.Enabled)
        Assert.True(screen.tlb_btn_Delete.Enabled)
    End Sub

    <Fact>
    Public Sub UnsentClaimsWarnBeforeEditAndDelete()
        SeedService(1, "11", "1111", "身体介護１")
        ' Two claims for 11-1111 in May 2024. The second leaves two text columns empty, so its
        ' line in WKW096 shows nothing between the colons.
        database.Exec("INSERT INTO T3SKM01 VALUES ('1234567890', 'ひまわり', '202405', '10', '様式第二', '介護太郎', '11', '1111', '0', '0')")
        database.Exec("INSERT INTO T3SKM01 VALUES ('1234567890', 'ひまわり', '202405', '', '', '介護花子', '11', '1111', '0', '0')")
        Dim screen = Open()
        SelectTab(screen, "CareService")
        ' Opening the edit of a service with claims warns with WKW096, one line per claim, and the
        ' edit still opens after OK.
        Dim shown = Answer(Sub() screen.btn_Right.PerformClick(), DialogResult.OK)
        Assert.StartsWith("[WKW096]", Assert.Single(shown))
        Assert.Contains("令和06年05月：様式第二：介護太郎", shown(0))
        Assert.Contains("令和06年05月：：介護花子", shown(0))
        Assert.True(screen.btn_Left.Enabled)

        ' Delete asks QKC074 for the same service: No keeps the row, and Yes removes it.
        shown = Answer(Sub() Toolbar(screen, 6), DialogResult.No)
        Assert.StartsWith("[QKC074]", Assert.Single(shown))
        Assert.Single(Rows(screen))
        shown = Answer(Sub() Toolbar(screen, 6), DialogResult.Yes)
        Assert.StartsWith("[QKC074]", Assert.Single(shown))
        Assert.Empty(Rows(screen))
    End Sub

End Class
