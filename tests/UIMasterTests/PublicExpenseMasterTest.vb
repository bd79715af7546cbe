Imports System.Reflection
Imports System.Windows.Forms
Imports Business.Ledger.MUser
Imports Business.Ledger.MUser.TO
Imports Business.Master.TO
Imports Controller.Master
Imports UI
Imports UI.Master
Imports Xunit

''' <summary>
''' The 公費マスタ screen as the start opens it (Show(observer)), driven through its controls. Message boxes and the
''' service-kind dialog are modal: a WinForms timer answers each message box (Yes unless a No is queued) and
''' records its code, and runs the queued action on the dialog.
''' </summary>
Public Class PublicExpenseMasterTest
    Implements IDisposable, IUIObserver

    ''' <summary>
    ''' db is initialized first so DataDirectory points at the new folder before the controller and
    ''' the screen are built.
    ''' </summary>
    Private ReadOnly db As New TempDatabase()
    Private ReadOnly controller As New PublicExpenseMasterController()
    Private ReadOnly form As New PublicExpenseMasterControl()
    ''' <summary>
    ''' The timer takes one answer per message box, in order, and defaults to Yes when the queue is
    ''' empty.
    ''' </summary>
    Private ReadOnly answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' This list holds the code of every message box, in the order they appeared.
    ''' </summary>
    Private ReadOnly shown As New List(Of String)
    ''' <summary>
    ''' Kinds sets this action, and the timer uses it once when the service-kind dialog is modal.
    ''' </summary>
    Private dialogAction As Action(Of PublicExpenseServiceKindForm)
    ''' <summary>
    ''' This counts IUIObserver.Update calls from the screen, which Open registers through Show(Me).
    ''' </summary>
    Private notified As Integer
    ''' <summary>
    ''' A WinForms timer ticks through the message loop, which a modal dialog keeps running, so it
    ''' can answer dialogs that the test's call is blocked on.
    ''' </summary>
    Private WithEvents timer As New Timer() With {.Interval = 20}

    Public Sub New()
        ' The timer is started here so it already runs when the first action opens a modal form.
        timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The close test has already disposed the form, so Dispose is skipped there.
        If Not form.IsDisposed Then form.Dispose()
        timer.Dispose()
        ' As in AppTests' ScreenTest: the closed screen's fonts and images are finalized while no screen works.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        db.Dispose()
    End Sub

    Private Sub Notify() Implements IUIObserver.Update
        notified += 1
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        ' LastOrDefault picks the most recently opened modal form, which is the one currently
        ' blocking.
        Dim modal As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
        If TypeOf modal Is PublicExpenseServiceKindForm Then
            ' The action is cleared before it runs, so later ticks while the dialog is still open
            ' do not run it again.
            Dim action As Action(Of PublicExpenseServiceKindForm) = dialogAction
            dialogAction = Nothing
            If action IsNot Nothing Then action(DirectCast(modal, PublicExpenseServiceKindForm))
        ElseIf modal IsNot Nothing Then
            ' For a message box, the private string fields are searched for the first one starting
            ' with "[", the "[CODE]" text form, and First throws if none exists.
            Dim text As String = modal.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Select(Function(f) TryCast(f.GetValue(modal), String)).First(Function(s) s IsNot Nothing AndAlso s.StartsWith("["))
            shown.Add(text.Substring(1, text.IndexOf("]") - 1))
            ' Setting DialogResult closes the modal form and returns control to the blocked call.
            modal.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.Yes)
        End If
    End Sub

#Region " 画面の操作 "

    ''' <summary>
    ''' Controls are looked up by name as non-public instance properties; a wrong name makes
    ''' GetProperty return Nothing and the call fails.
    ''' </summary>
    Private Shared Function Ctl(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return DirectCast(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner, Nothing), T)
    End Function

    Private Function Grid() As DataGridView
        Return Ctl(Of DataGridView)(form, "spr_PublicExpenseList")
    End Function

    Private Sub Open()
        form.Show(Me)
    End Sub

    ''' <summary>
    ''' The button is pressed through the protected OnButtonClick. The tests use index 2 for a new
    ''' entry, 4 for delete and 0 for close.
    ''' </summary>
    Private Sub Toolbar(ByVal index As Integer)
        Dim bar As ToolBar = Ctl(Of ToolBar)(form, "tlb_Menu")
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(bar, New Object() {New ToolBarButtonClickEventArgs(bar.Buttons(index))})
    End Sub

    ''' <summary>
    ''' Pick sets CurrentCell on the first row whose given column equals the code, and First throws
    ''' if no row does. The main list keeps the law number in column 1.
    ''' </summary>
    Private Shared Sub Pick(ByVal list As DataGridView, ByVal code As String, Optional ByVal column As Integer = 0)
        list.CurrentCell = list.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(column).Value) = code).Cells(0)
    End Sub

    ''' <summary>一覧の法別番号の行をマウスと同じようにクリックする</summary>
    Private Sub ClickRow(ByVal law As String)
        ' This goes through a mouse press rather than CurrentCell, so the screen's confirmation on
        ' changing rows runs.
        GridClick.ClickRow(Grid(), Grid().Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = law).Index)
    End Sub

    Private Sub Click(ByVal button As String)
        Ctl(Of Button)(form, button).PerformClick()
    End Sub

    Private Sub Type(ByVal name As String, ByVal text As String)
        Ctl(Of Control)(form, name).Text = text
    End Sub

    Private Sub Month(ByVal name As String, ByVal dominical As String)
        ' DominicalDate is given a yyyyMM string.
        Ctl(Of CustomControl.CustomDateTime)(form, name).DominicalDate = dominical
    End Sub

    ''' <summary>公費適用サービス種類の画面で、種類を追加・削除して確定（またはキャンセル）する</summary>
    Private Sub Kinds(ByVal add As String(), Optional ByVal remove As String() = Nothing, Optional ByVal ok As Boolean = True)
        ' The action must be stored before the click below, because that click blocks until the
        ' dialog closes; the timer runs the action meanwhile.
        dialogAction = Sub(dialog)
                           For Each code As String In add
                               Pick(Ctl(Of DataGridView)(dialog, "spr_ServiceList"), code)
                               Ctl(Of Button)(dialog, "btn_Right").PerformClick()
                           Next
                           For Each code As String In If(remove, New String() {})
                               Pick(Ctl(Of DataGridView)(dialog, "spr_SelectionList"), code)
                               Ctl(Of Button)(dialog, "btn_Left").PerformClick()
                           Next
                           Ctl(Of Button)(dialog, If(ok, "btn_OK", "btn_Cancel")).PerformClick()
                       End Sub
        Click("btn_Service")
    End Sub

    ''' <summary>新規作成で、正しい入力（法別番号 99、開始 令和06年04月）を入れる</summary>
    Private Sub EnterNew()
        ' These values pass every save check: NewEntryWithItsKindsIsSaved shows no message after
        ' saving them.
        Toolbar(2)
        Type("inm_Yuusen", "20")
        Type("ied_HoubetsuNo", "99")
        Type("ied_KouhiRyakusyou", "テスト公費")
        Type("ied_KouhiName", "テスト公費の名称")
        Type("inm_KyuufuRitsu", "95")
        Ctl(Of RadioButton)(form, "rdo_No").Checked = True
        Month("idt_StartNengetsu", "202404")
    End Sub

    Private Function Codes(ByVal pe As PublicExpense) As String()
        Return pe.GetPublicExpenseServices().Cast(Of PublicExpenseService)().Select(Function(s) s.GetServiceKindCode()).ToArray()
    End Function

    ''' <summary>
    ''' This saves law 99 from 202404 with kind 13 only, which adds a 15th row.
    ''' </summary>
    Private Sub SaveNew()
        EnterNew()
        Kinds(New String() {"13"})
        Click("btn_Down")
    End Sub

#End Region

    <Fact>
    Public Sub OpenListsTheLatestEntryPerLawNoOrAll()
        ' Entry "10" is closed at 202403 and a copy opens at 202404, so two periods exist for one
        ' law number.
        Dim old As PublicExpense = controller.GetPublicExpense("10", "200304")
        old.SetEndMonth("202403")
        controller.ModifyPublicExpense(old)
        old.SetStartMonth("202404")
        old.SetEndMonth("999999")
        controller.RegistPublicExpense(old)
        Open()
        ' By default the list shows one row per law number (14) with the newest period; index 1 of
        ' the selector lists all 15.
        Assert.Equal(14, Grid().RowCount)
        Assert.Equal("10", CStr(Grid().Rows(0).Cells(1).Value))
        Assert.Equal("令和06年04月", Grid().Rows(0).Cells(5).Value)
        Assert.Equal("95%", Grid().Rows(0).Cells(3).Value)
        Ctl(Of ComboBox)(form, "icmb_Select").SelectedIndex = 1
        Assert.Equal(15, Grid().RowCount)
        Assert.Equal(New String() {"平成15年04月", "令和06年04月"}, Grid().Rows.Cast(Of DataGridViewRow)() _
            .Where(Function(r) CStr(r.Cells(1).Value) = "10").Select(Function(r) CStr(r.Cells(5).Value)).ToArray())
    End Sub

    <Fact>
    Public Sub NewEntryWithItsKindsIsSaved()
        Open()
        EnterNew()
        ' Adding 13, 14 and 63 and then removing 14 leaves 13 and 63 in that order.
        Kinds(New String() {"13", "14", "63"}, New String() {"14"})
        Click("btn_Down")
        Assert.Empty(shown)
        Dim saved As PublicExpense = controller.GetPublicExpense("99", "202404")
        Assert.Equal(New String() {"13", "63"}, Codes(saved))
        Assert.Equal("訪問看護", DirectCast(saved.GetPublicExpenseServices()(0), PublicExpenseService).GetServiceKindName())
        Assert.Equal(95, saved.GetBenefitsRate())
        Assert.False(saved.IsBurden())
        ' The end month was not entered, and it is saved as 999999.
        Assert.Equal("999999", saved.GetEndMonth())
        Assert.False(saved.IsUndeletable())
        Assert.Equal("99", CStr(Grid().SelectedRows(0).Cells(1).Value))
    End Sub

    <Fact>
    Public Sub SaveRefusesInvalidInput()
        Open()
        EnterNew()
        ' save clicks the button and returns the last code shown. Each step below changes one
        ' input and expects the next code, ending with law 10 from 200305, which is refused and
        ' never stored.
        Dim save As Func(Of String) = Function()
                                          Click("btn_Down")
                                          Return shown.Last()
                                      End Function
        Type("inm_KyuufuRitsu", "89")
        Assert.Equal("WKW027", save())
        Type("inm_KyuufuRitsu", "100")
        Month("idt_StartNengetsu", "200303")
        Assert.Equal("WKB001", save())
        Month("idt_StartNengetsu", "202404")
        Type("inm_Yuusen", "1")
        Assert.Equal("WKN069", save())
        Type("inm_Yuusen", "20")
        Assert.Equal("WKN076", save())
        Kinds(New String() {"61"})
        Month("idt_StartNengetsu", "201804")
        Assert.Equal("WK0029", save())
        Type("ied_HoubetsuNo", "10")
        Type("inm_Yuusen", "1")
        Month("idt_StartNengetsu", "200305")
        Assert.Equal("WKW014", save())
        Assert.Throws(Of Business.BusinessException)(Function() controller.GetPublicExpense("10", "200305"))
    End Sub

    <Fact>
    Public Sub EntryDeletedBehindTheScreenShowsEKD010AndTheScreenGoesOn()
        Open()
        ' The entry is removed behind the screen; the attempt to edit it shows only EKD010, and
        ' the screen can still edit another row.
        controller.RemovePublicExpense(controller.GetPublicExpense("86", "200304"))
        Pick(Grid(), "86", 1)
        Click("btn_Up")
        Assert.Equal(New String() {"EKD010"}, shown.ToArray())
        Pick(Grid(), "21", 1)
        Click("btn_Up")
        Assert.Equal("21", Ctl(Of Control)(form, "ied_HoubetsuNo").Text)
    End Sub

    <Fact>
    Public Sub EditIsSavedAfterConfirmation()
        Open()
        Pick(Grid(), "21", 1)
        Click("btn_Up")
        Type("inm_KyuufuRitsu", "90")
        Ctl(Of RadioButton)(form, "rdo_No").Checked = True
        Month("idt_EndNengetsu", "203003")
        Kinds(New String() {"14"})
        Click("btn_Down")
        ' The save asks QKC009 once, and the timer answers Yes. The added 14 is stored between the
        ' existing 13 and 63.
        Assert.Equal(New String() {"QKC009"}, shown.ToArray())
        Dim saved As PublicExpense = controller.GetPublicExpense("21", "200304")
        Assert.Equal(90, saved.GetBenefitsRate())
        Assert.False(saved.IsBurden())
        Assert.Equal("203003", saved.GetEndMonth())
        Assert.Equal(New String() {"13", "14", "63"}, Codes(saved))
    End Sub

    <Fact>
    Public Sub KindsDialogCancelRestoresTheList()
        Open()
        Pick(Grid(), "21", 1)
        Click("btn_Up")
        ' Cancelling the dialog drops both the addition and the removal, so the save keeps 13 and
        ' 63.
        Kinds(New String() {"14"}, New String() {"13"}, ok:=False)
        Click("btn_Down")
        Assert.Equal(New String() {"13", "63"}, Codes(controller.GetPublicExpense("21", "200304")))
    End Sub

    <Fact>
    Public Sub DeleteAfterChecksAndConfirmation()
        Open()
        SaveNew()
        Pick(Grid(), "10", 1)
        ' Deleting "10" stops at WKW021; law 99 stops at WKW033 while a user refers to it.
        Toolbar(4)
        Assert.Equal("WKW021", shown.Last())
        Dim user As New User()
        user.SetInsuredNo("0000000001")
        user.SetInsuranceNo("00123456")
        Dim use As New UserPublicExpense()
        use.SetLawNo("99")
        use.SetStartDate("20240401")
        use.SetEndDate("99999999")
        user.AddUserPublicExpense(use)
        UserLedger.GetInstance().RegistUser(user)
        Pick(Grid(), "99", 1)
        Toolbar(4)
        Assert.Equal("WKW033", shown.Last())
        UserLedger.GetInstance().RemoveUser(user)
        Pick(Grid(), "99", 1)
        ' The first confirmation (QKC003) is answered No, so 15 rows remain; the second delete
        ' gets the default Yes and leaves 14.
        answers.Enqueue(DialogResult.No)
        Toolbar(4)
        Assert.Equal("QKC003", shown.Last())
        Assert.Equal(15, Grid().RowCount)
        Toolbar(4)
        Assert.Equal(14, Grid().RowCount)
        Assert.Throws(Of Business.BusinessException)(Function() controller.GetPublicExpense("99", "202404"))
        Assert.NotNull(controller.GetPublicExpense("10", "200304"))
    End Sub

    <Fact>
    Public Sub DeletingTheOnlyEntryLeavesAnEmptyList()
        ' With both tables emptied, the entry saved here is the only row, and deleting it leaves 0
        ' rows.
        db.Exec("DELETE FROM T0KHI02")
        db.Exec("DELETE FROM T0KHI01")
        Open()
        SaveNew()
        Pick(Grid(), "99", 1)
        Toolbar(4)
        Assert.Equal("QKC003", shown.Last())
        Assert.Equal(0, Grid().RowCount)
    End Sub

    <Fact>
    Public Sub ChangingTheRowWhileEditingAsksFirst()
        Open()
        Pick(Grid(), "21", 1)
        Click("btn_Up")
        ' Answering No to QKC002 keeps row "21" selected and the save button enabled; the second
        ' click gets Yes, moves to "15" and leaves editing.
        answers.Enqueue(DialogResult.No)
        ClickRow("15")
        Assert.Equal(New String() {"QKC002"}, shown.ToArray())
        Assert.Equal("21", CStr(Grid().SelectedRows(0).Cells(1).Value))
        Assert.True(Ctl(Of Button)(form, "btn_Down").Enabled)
        ClickRow("15")
        Assert.Equal(New String() {"QKC002", "QKC002"}, shown.ToArray())
        Assert.Equal("15", CStr(Grid().SelectedRows(0).Cells(1).Value))
        Assert.False(Ctl(Of Button)(form, "btn_Down").Enabled)
    End Sub

    <Fact>
    Public Sub CloseAsksWhileEditingThenNotifiesTheStart()
        Open()
        Toolbar(2)
        ' Answering No to QKC004 keeps the form open without notifying; Toolbar(0) asks again,
        ' gets Yes, disposes the form and calls Update once.
        answers.Enqueue(DialogResult.No)
        form.Close()
        Assert.Equal(New String() {"QKC004"}, shown.ToArray())
        Assert.False(form.IsDisposed)
        Assert.Equal(0, notified)
        Toolbar(0)
        Assert.Equal(New String() {"QKC004", "QKC004"}, shown.ToArray())
        Assert.True(form.IsDisposed)
        Assert.Equal(1, notified)
    End Sub

End Class
