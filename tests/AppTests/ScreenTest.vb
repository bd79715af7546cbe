Imports System.Reflection
Imports System.Windows.Forms
Imports CustomControl
Imports UI.SCR

''' <summary>
''' Shared setup of the screen tests: a fresh database per test, the screen opened as the start
''' opens it, answers to the screen's modal dialogs from a WinForms timer, and SQL on the database.
''' </summary>
Public MustInherit Class ScreenTest
    Implements IDisposable

    Protected ReadOnly database As New TempDatabase()

    ''' <summary>Observer that records the screen's closing notice.</summary>
    Protected Class Observer
        Implements UI.IUIObserver
        Public Notified As Boolean
        Public Sub Update() Implements UI.IUIObserver.Update
            Notified = True
        End Sub
    End Class

    Protected ReadOnly Closing As New Observer()

    ''' <summary>Opens the screen through Show(observer, CommonInfo, Nothing), as the start does.</summary>
    Protected Function Open(Optional ByVal reference As Boolean = False) As ServiceMasterControl
        Dim screen As New ServiceMasterControl()
        screen.Show(Closing, New UI.CommonInfo With {.IsReference = reference}, Nothing)
        Application.DoEvents()
        Return screen
    End Function

    ''' <summary>
    ''' Runs the action while a timer answers the modal dialogs it opens with the given results in turn
    ''' (the last one repeats). Returns what each dialog showed: a message box's text, or a form's name.
    ''' </summary>
    Protected Function Answer(ByVal action As Action, ByVal ParamArray results As DialogResult()) As List(Of String)
        Return Dialogs(action, Function(f) results(Math.Min(answered, results.Length - 1)))
    End Function

    ''' <summary>Number of dialogs answered in the current Dialogs call.</summary>
    Private answered As Integer

    ''' <summary>Runs the action while a timer closes each modal dialog it opens with the result respond gives.</summary>
    Protected Function Dialogs(ByVal action As Action, ByVal respond As Func(Of Form, DialogResult)) As List(Of String)
        Dim shown As New List(Of String)
        ' A reused dialog keeps its last DialogResult while it is shown again, so each showing is
        ' told apart by the dialog having been hidden in between.
        Dim open As New HashSet(Of Form)
        answered = 0
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    open.RemoveWhere(Function(f) Not f.Visible)
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.Modal AndAlso f.Visible AndAlso open.Add(f) Then
                            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                            shown.Add(If(text Is Nothing, f.Name, CStr(text.GetValue(f))))
                            f.DialogResult = respond(f)
                            answered += 1
                        End If
                    Next
                End Sub
            timer.Start()
            action()
            timer.Stop()
        End Using
        Return shown
    End Function

    ''' <summary>Finds a control by its designer name.</summary>
    Protected Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Clicks a toolbar button (0 close, 2 new, 4 copy, 6 delete, 8 manual).</summary>
    Protected Shared Sub Toolbar(ByVal screen As ServiceMasterControl, ByVal index As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(screen.tlb_Menu, New Object() {New ToolBarButtonClickEventArgs(screen.tlb_Menu.Buttons(index))})
    End Sub

    ''' <summary>Selects the tab whose Tag is given and returns its register control.</summary>
    Protected Shared Function SelectTab(ByVal screen As ServiceMasterControl, ByVal tag As String) As Control
        For Each page As TabPage In screen.tab_Service.TabPages
            If CStr(page.Tag) = tag Then
                screen.tab_Service.SelectedTab = page
                Return page.Controls(0)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Selects the combo item whose text starts with the given code, or whose code it is.</summary>
    Protected Shared Sub Pick(ByVal register As Control, ByVal combo As String, ByVal code As String)
        Dim box As CustomComboBox = Find(Of CustomComboBox)(register, combo)
        For i As Integer = 0 To box.Items.Count - 1
            If CStr(box.Items(i)).StartsWith(code) OrElse code.Equals(TryCast(box.SubItems(i), String)) Then
                box.SelectedIndex = i
                Return
            End If
        Next
        Throw New ArgumentException(combo & ": " & code)
    End Sub

    ''' <summary>Types the fields every register control has: kind, item, name, units and start month.</summary>
    Protected Shared Sub Fill(ByVal register As Control, ByVal kind As String, ByVal item As String, ByVal name As String, ByVal units As String, ByVal startMonth As String)
        Pick(register, "icmb_Code", kind)
        Find(Of CustomTextBox)(register, "ied_Code").Text = item
        Find(Of CustomTextBox)(register, "ied_ServiceRyakusyo").Text = name
        Find(Of CustomNumber)(register, "inm_Tani").Text = units
        Find(Of CustomDateTime)(register, "idt_KikanStart").DominicalDate = startMonth
    End Sub

    ''' <summary>The list rows as "kind-item start name".</summary>
    Protected Shared Function Rows(ByVal screen As ServiceMasterControl) As List(Of String)
        Return screen.spr_List.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value) & " " & Util.DateUtil.ToDominicalMonth(CStr(r.Cells(1).Value)) & " " & CStr(r.Cells(2).Value)).ToList()
    End Function

    ''' <summary>Makes the login office of the test config the given type, or removes it (Nothing).</summary>
    Protected Sub SetOffice(ByVal officeType As String)
        If officeType Is Nothing Then
            database.Exec("DELETE FROM T2JGY01")
        Else
            database.Exec("UPDATE T2JGY01 SET DB_JGYSYB_KBN = ?", officeType)
        End If
    End Sub

    ''' <summary>Stores a service of the care, prevention, community or municipality tab (type 1 to 4), from April 2024 on.</summary>
    Protected Sub SeedService(ByVal serviceType As Integer, ByVal kind As String, ByVal item As String, ByVal name As String)
        database.Exec("INSERT INTO T0SVC01 (DB_SVS_KBN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_INP_KBN, DB_SERVICENAME, " &
             "DB_UNITAGE, DB_CALCUNIT, DB_NEEDOFCARE1, DB_NEEDOFSUPPORT1, DB_SERVICEDAYTYPE) VALUES (?, ?, ?, '20240401', '99999999', '1', ?, 250, '01', '1', '1', '1')",
             serviceType.ToString(), kind, item, name)
    End Sub

    ''' <summary>Stores a 総合事業 service of an insurer and category ("1" みなし, "2" 独自, "" 定率定額), from April 2019 on.</summary>
    Protected Sub SeedEnterprise(ByVal insuranceNo As String, ByVal kind As String, ByVal item As String, ByVal name As String, ByVal category As String)
        database.Exec("INSERT INTO T0SVC03 (DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_SERVICENAME, DB_UNITAGE, " &
             "DB_CALCUNIT, DB_NEEDOFSUPPORT1, DB_SOGOSERVICECATEGORYTYPE) VALUES (?, ?, ?, '20190401', '99999999', ?, 250, '01', '1', ?)",
             insuranceNo, kind, item, name, category)
    End Sub

    ''' <summary>Types the insurer on the 独自 or 定率定額 tab and presses 確定.</summary>
    Protected Function ConfirmInsurer(ByVal screen As ServiceMasterControl, ByVal insuranceNo As String) As List(Of String)
        screen.icmb_InsNo.Text = insuranceNo
        Return Answer(Sub() screen.btn_Kakutei.PerformClick(), DialogResult.OK)
    End Function

    ''' <summary>
    ''' Presses 新規作成 and types a service: kind, item, name, 250 units, the start month, the target
    ''' check box, unit "01" and, where the tab has it, service days 対象外.
    ''' </summary>
    Protected Function NewService(ByVal screen As ServiceMasterControl, ByVal register As Control, ByVal kind As String, ByVal item As String,
                                  ByVal name As String, ByVal startMonth As String, ByVal target As String) As List(Of String)
        Return Answer(Sub()
                          Toolbar(screen, 2)
                          Fill(register, kind, item, name, "250", startMonth)
                          Find(Of CheckBox)(register, target).Checked = True
                          Pick(register, "icmb_Tani", "01")
                          Dim days As Control() = register.Controls.Find("rdo_Taisyogai1", True)
                          If days.Length > 0 Then DirectCast(days(0), RadioButton).Checked = True
                      End Sub, DialogResult.Yes)
    End Function

    ''' <summary>Presses 登録, answering its dialogs in turn (OK when none are given).</summary>
    Protected Function Save(ByVal screen As ServiceMasterControl, ByVal ParamArray results As DialogResult()) As List(Of String)
        If results.Length = 0 Then results = New DialogResult() {DialogResult.OK}
        Return Answer(Sub() screen.btn_Left.PerformClick(), results)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        ' Mono's System.Drawing crashes now and then when finalizers free fonts and images beside a
        ' working screen: the closed screens' objects are finalized here, while no screen works.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        database.Dispose()
    End Sub

End Class
