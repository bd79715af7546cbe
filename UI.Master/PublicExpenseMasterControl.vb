' Shows the public-expense master records in a grid and lets the user create, update or delete
' one, handing each change to PublicExpenseMasterController. The grid is filled from the
' controller, and a selected row is loaded into the edit panel in update mode. The toolbar's
' new-entry action opens the same panel in insert mode with a fresh record. The register button
' validates the panel with CheckData, saves through RegistPublicExpense, resets with
' SetDefaultMode and then reselects the saved row. The editting and isNew flags and
' currentPublicExpense are shared by these steps, and every path that closes the form or leaves
' the current row asks for confirmation while editting is set.
Imports Business
Imports UI.Common

''' <summary>
''' 公費マスタ登録画面フォームクラス
''' </summary>
''' <remarks></remarks>
Partial Public Class PublicExpenseMasterControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

    'UIオブザーバー
    Dim observable As New UIObservable

    'フラグ
    Dim editting As Boolean = False
    ''' <summary>
    ''' isNew picks the insert or modify branch in RegistPublicExpense and decides whether CheckData
    ''' runs the start-month range and correlation checks; only SetInsertMode sets it, while
    ''' SetDefaultMode, SetUpdateMode and a completed insert clear it.
    ''' </summary>
    Dim isNew As Boolean = False

    'データクラス
    Dim currentPublicExpense As Business.Master.TO.PublicExpense

    '退避用公費適用サービス種類
    Dim savePublicExpenseService As New SortedList

    '　　　　　　　　　　スクロールバー
    Private spr_PublicExpenseListVsBar As VScrollBar

    Private commonInfo As New CommonInfo

    'ただし書き規程　ありなし
    Private Shared Y As String = "あり"
    ''' <summary>
    ''' Y and N are the texts written to grid column 4, chosen in SetPublicExpenseList by IsBurden.
    ''' </summary>
    Private Shared N As String = "なし"

    ''' <summary>
    ''' 画面を表示する
    ''' </summary>
    ''' <remarks></remarks>
    Public Shadows Sub Show(ByVal observer As IUIObserver)
        ' The observer is registered before showing so that DoReturn and the FormClosing handler
        ' can report back to the menu through NotifyMenu.
        observable.AddObserver(observer)
        MyBase.Show()
    End Sub

#Region "イベントハンドラ"

    ''' <summary>
    ''' 画面のロード時に呼ばれるイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub PublicExpenseMasterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registers the grid with GridRowValidation, together with the row-validating handler and
        ' SelectRow, before any rows are loaded.
        GridRowValidation.Attach(spr_PublicExpenseList, AddressOf spr_PublicExpenseList_RowValidating, AddressOf SelectRow)
        Try
            '前回表示情報 = 同旧稼動情報　の最新情報一覧を表示
            '公費マスタ情報全件または、最新情報一覧を表示するコンボボックスの初期表示は、最新情報一覧にする。
            icmb_Select.SelectedIndex = 0
            icmb_Select.Enabled = True

            '最新情報のみ表示
            Me.SetAllRecentPublicExpenseList()

            ' 全てのコントロールの初期化時の背景色をセットする
            Me.SetColorControl(Color.FromArgb(192, 255, 192))

            ' ヘルプをセットする
            Hlp.SetFormHelp.SetFormHelp(Me, mnu_Help)

            ' Finds the grid's own vertical scroll bar and hooks it so that it stays visible.
            Me.Spr_PublicExpenseList_ScrollBar_Load(Me.spr_PublicExpenseList)

            ' 画面上部のタイトル文字設定
            Dim commonInfo As New CommonInfo
            ' The title is built from a CommonInfo that carries this form's name and IsReference
            ' set to False.
            commonInfo.GamenName = FormName.FormName_KHI
            commonInfo.IsReference = False

            Me.Text = Hlp.SetFormTitle.SetTitle(commonInfo)

            '最初に画面表示するときに設定
            Call Me.SetLabelColor()
        Catch ex As Business.BusinessException
            ' Only BusinessException is caught, so any settings made before the failure stay in
            ' place and the form remains open.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ツールバーのボタンがクリックされた時に呼ばれるイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' Buttons are dispatched by their position in the toolbar, so adding or reordering buttons
        ' changes which action runs; every index other than 0, 2 and 4 does nothing.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0 ' 閉じる
                Me.DoReturn()
            Case 2 ' 新規作成
                Me.CreateNewPublicExpense()
            Case 4 ' 削除
                Try
                    ' RemovePublicExpense reports undeletable or in-use records with its own
                    ' dialogs and returns; only controller exceptions reach this catch.
                    Me.RemovePublicExpense()
                Catch ex As Business.BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try
            Case Else
                ' 何もしない
        End Select
    End Sub

    ''' <summary>
    ''' 詳細ボタンがクリックされた時に呼ばれるイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        ' While editing, QKC002 must return Yes before the panel is overwritten. In either case
        ' SetLabelColor has to run after SetUpdateMode, because it reads the Enabled states that
        ' SetUpdateMode has just set.
        If editting Then
            If MessageBoxViewer.ShowDialog("QKC002") <> DialogResult.Yes Then
                Exit Sub
            End If
            Me.SetUpdateMode()
            Call Me.SetPublicExpenseData()
            Call Me.SetLabelColor()
        Else
            Me.SetUpdateMode()
            Call Me.SetPublicExpenseData()
            Call Me.SetLabelColor()
        End If
    End Sub

    ''' <summary>
    ''' 登録ボタンがクリックされた時に呼ばれるイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        Try
            ' CheckData throws InvalidDataException at the first rule that fails, so
            ' RegistPublicExpense, the reset and the reselection below run only when every check
            ' passes.
            Me.CheckData()
            Me.RegistPublicExpense()
            ' Clears and disables the edit panel, restores the initial colors and sets editting
            ' and isNew back to False.
            Me.SetDefaultMode()

            '登録ボタンを押した場合にその行を連動させる
            Me.spr_PublicExpenseList.Rows(Me.spr_PublicExpenseList.SelectedRows(0).Index).Selected = True
            Me.spr_PublicExpenseList.Rows(Me.spr_PublicExpenseList.SelectedRows(0).Index).Cells(0).Selected = True
            Me.spr_PublicExpenseList.FirstDisplayedScrollingRowIndex = Me.spr_PublicExpenseList.SelectedRows(0).Index
            Call Me.SetLabelColor()
        Catch ex As InvalidDataException
            ' The exception carries a message code, optional message parameters, and optionally
            ' the control that failed; that control gets focus so the user lands on the field to
            ' correct.
            If ex.GetParams IsNot Nothing Then
                MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            Else
                MessageBoxViewer.ShowDialog(ex.GetCode)
            End If
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

#End Region

#Region "privateメソッド"

    ''' <summary>
    ''' 前回表示情報 = 同旧稼動情報　の最新の公費マスタ情報一覧をスプレッドにセットする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetAllRecentPublicExpenseList()

        Dim masterController As New Controller.Master.PublicExpenseMasterController

        Dim publicExpenses As IList =
            masterController.GetAllRecentPublicExpenses()

        ' Both list loaders feed SetPublicExpenseList, which rebuilds every row and the enabled
        ' state of the Up and Delete buttons.
        Me.SetPublicExpenseList(publicExpenses)
    End Sub

    ''' <summary>
    ''' 全ての公費マスタ情報一覧をスプレッドにセットする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetAllPublicExpenseList()

        Dim masterController As New Controller.Master.PublicExpenseMasterController

        Dim publicExpenses As IList = _
            masterController.GetAllPublicExpenses()

        Me.SetPublicExpenseList(publicExpenses)
    End Sub

    ''' <summary>
    ''' 公費マスタ情報一覧をスプレッドにセットする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPublicExpenseList(ByVal publicExpenses As IList)

        ' Setting RowCount to 0 first drops every existing row, so a reload with the same count
        ' still starts from fresh rows.
        Me.spr_PublicExpenseList.RowCount = 0
        Me.spr_PublicExpenseList.RowCount = publicExpenses.Count

        For row As Integer = 0 To publicExpenses.Count - 1
            ' Each list item must be a PublicExpense; DirectCast throws InvalidCastException for
            ' anything else.
            Dim publicExpense As Business.Master.TO.PublicExpense = DirectCast(publicExpenses(row), Business.Master.TO.PublicExpense)
            Me.spr_PublicExpenseList.Rows(row).Cells(0).Value = publicExpense.GetPriority
            Me.spr_PublicExpenseList.Rows(row).Cells(1).Value = publicExpense.GetLawNo
            Me.spr_PublicExpenseList.Rows(row).Cells(2).Value = publicExpense.GetName
            ' The benefit rate is a whole percent, so dividing by 100 and formatting with "##0%"
            ' shows 90 as 0.9, which renders as "90%", and 100 as "100%".
            Me.spr_PublicExpenseList.Rows(row).Cells(3).Value = Format(publicExpense.GetBenefitsRate / 100, "##0%")
            If publicExpense.IsBurden Then
                Me.spr_PublicExpenseList.Rows(row).Cells(4).Value = Y
            Else
                Me.spr_PublicExpenseList.Rows(row).Cells(4).Value = N
            End If
            Me.spr_PublicExpenseList.Rows(row).Cells(5).Value = Util.DateUtil.ToJapaneseMonth(publicExpense.GetStartMonth)
            Me.spr_PublicExpenseList.Rows(row).Cells(6).Value = Util.DateUtil.ToJapaneseMonth(publicExpense.GetEndMonth)
            ' Column 7 keeps the PublicExpense object itself, which AssemblePublicExpense reads
            ' back to copy IsOnlyLifeInsuranceWithPublicExpense.
            Me.spr_PublicExpenseList.Rows(row).Cells(7).Value = publicExpense
        Next

        ' The Up and Delete buttons are enabled only when rows exist, because the handlers behind
        ' them read SelectedRows(0).
        If Me.spr_PublicExpenseList.Rows.Count > 0 Then
            Me.SelectRow(0)
            Me.btn_Up.Enabled = True
            Me.tlb_btn_Delete.Enabled = True
        Else
            Me.btn_Up.Enabled = False
            Me.tlb_btn_Delete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 公費マスタ情報一覧を更新する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdatePublicExpenseList(ByVal publicExpense As Business.Master.TO.PublicExpense)

        ' The reload follows the current combo view: index 0 loads the recent list and any other
        ' index loads all records.
        If Me.icmb_Select.SelectedIndex = 0 Then
            Me.SetAllRecentPublicExpenseList()
        Else
            Me.SetAllPublicExpenseList()
        End If

        ' After a delete there is no entry to find, so the first row, if any, is selected.
        If publicExpense Is Nothing Then
            If Me.spr_PublicExpenseList.RowCount > 0 Then
                Me.SelectRow(0)
            End If
            Exit Sub
        End If

        ' A row matches on law number and on start month, both compared as displayed text after
        ' the saved month is converted the same way as column 5. If no row matches, for example
        ' when the saved period is not in the recent view, the first row chosen by
        ' SetPublicExpenseList stays selected.
        For row As Integer = 0 To Me.spr_PublicExpenseList.RowCount - 1
            Dim lawNo As String = Me.spr_PublicExpenseList.Rows(row).Cells(1).Value.ToString
            Dim startMonth As String = Me.spr_PublicExpenseList.Rows(row).Cells(5).Value.ToString
            If lawNo.Equals(publicExpense.GetLawNo) And _
              startMonth.Equals(Util.DateUtil.ToJapaneseMonth(publicExpense.GetStartMonth)) Then
                Me.SelectRow(row)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 選択行を設定する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectRow(ByVal rowIndex As Integer)
        ' Clearing first leaves exactly one selected row, so SelectedRows(0) elsewhere refers to
        ' this row; its first cell is selected as well.
        Me.spr_PublicExpenseList.ClearSelection()
        Me.spr_PublicExpenseList.Rows(rowIndex).Selected = True
        Me.spr_PublicExpenseList.Rows(rowIndex).Cells(0).Selected = True
    End Sub

    ''' <summary>
    ''' 選択された情報をセットする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPublicExpenseData()

        Dim row As Integer = Me.spr_PublicExpenseList.SelectedRows(0).Index
        Dim lawNo As String = Me.spr_PublicExpenseList.Rows(row).Cells(1).Value.ToString
        Dim startMonth As String = Util.DateUtil.ToDominicalMonth(Me.spr_PublicExpenseList.Rows(row).Cells(5).Value.ToString)

        Try

            Dim masterController As New Controller.Master.PublicExpenseMasterController
            ' The fetched record replaces currentPublicExpense, which AssemblePublicExpense later
            ' fills from the editors and passes to ModifyPublicExpense, and which the service-kind
            ' dialog receives.
            Me.currentPublicExpense = masterController.GetPublicExpense(lawNo, startMonth)

            Me.inm_Yuusen.Text = Me.currentPublicExpense.GetPriority.ToString
            Me.ied_HoubetsuNo.Text = Me.currentPublicExpense.GetLawNo
            Me.ied_KouhiRyakusyou.Text = Me.currentPublicExpense.GetName
            Me.ied_KouhiName.Text = Me.currentPublicExpense.GetFullName
            Me.inm_KyuufuRitsu.Text = Me.currentPublicExpense.GetBenefitsRate.ToString
            If Me.currentPublicExpense.IsBurden() Then
                Me.rdo_Yes.Checked = True
            Else
                Me.rdo_No.Checked = True
            End If
            ' Keeps the first six digits of the numeric date, the same six-character form that
            ' CheckData compares with startMonth.Substring(0, 6).
            Me.idt_StartNengetsu.DominicalDate = Util.DateUtil.ToNumberDate(Me.currentPublicExpense.GetStartMonth).ToString.Substring(0, 6)
            Me.idt_EndNengetsu.DominicalDate = Util.DateUtil.ToNumberDate(Me.currentPublicExpense.GetEndMonth).ToString.Substring(0, 6)

            'キーとTOをディープコピーして退避用にコピー(データの総数に影響を及ぼさないため)
            Dim listPS As IList = Me.currentPublicExpense.GetPublicExpenseServices
            ' The map is cleared and refilled with clones keyed by service kind code, so later
            ' changes to the record's own service list do not reach these copies; SortedList.Add
            ' throws ArgumentException if two services share a code.
            savePublicExpenseService.Clear()
            For lstcnt As Integer = 0 To listPS.Count - 1
                Dim pubExpSer As Business.Master.TO.PublicExpenseService = _
                    DirectCast(listPS(lstcnt), Business.Master.TO.PublicExpenseService).Clone
                savePublicExpenseService.Add(pubExpSer.GetServiceKindCode, pubExpSer)
            Next lstcnt
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 初期値状態にする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDefaultMode()
        ' The panel is cleared before it is disabled, and the colors go back to those set at load
        ' time.
        Call Me.ClearGrpRegist()
        Me.grp_Regist.Enabled = False
        Me.SetAllControlBackColor(Color.White)
        Me.SetColorControl(Color.FromArgb(192, 255, 192))
        Me.btn_Down.Enabled = False
        Me.tlb_btn_Delete.Enabled = True
        editting = False
        isNew = False
    End Sub

    ''' <summary>
    ''' 新規登録の状態にする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInsertMode()
        ' Insert mode opens priority, law number, both names and the start month for entry, and
        ' sets both flags.
        Me.tlb_btn_Delete.Enabled = False
        Me.grp_Regist.Enabled = True
        Me.inm_Yuusen.Enabled = True
        Me.ied_HoubetsuNo.Enabled = True
        Me.ied_KouhiRyakusyou.Enabled = True
        Me.ied_KouhiName.Enabled = True
        Me.idt_StartNengetsu.Enabled = True
        Call Me.SetAllControlBackColor(Color.White)
        Call Me.SetColorControl(Color.White)
        Me.btn_Down.Enabled = True
        editting = True
        isNew = True
    End Sub

    ''' <summary>
    ''' 更新の状態にする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpdateMode()
        ' Update mode locks the law number and start month, which form the lookup key in
        ' SetPublicExpenseData and RemovePublicExpense, along with priority and both names.
        ' CheckData's update overlap check depends on the start month staying unchanged. Focus
        ' goes to the benefit rate.
        Me.tlb_btn_Delete.Enabled = False
        Me.grp_Regist.Enabled = True
        Me.inm_Yuusen.Enabled = False
        Me.ied_HoubetsuNo.Enabled = False
        Me.ied_KouhiRyakusyou.Enabled = False
        Me.ied_KouhiName.Enabled = False
        Me.idt_StartNengetsu.Enabled = False
        Call Me.SetAllControlBackColor(Color.White)
        Call Me.SetColorControl(Color.White)
        Me.btn_Down.Enabled = True
        Me.inm_KyuufuRitsu.Focus()
        editting = True
        isNew = False
    End Sub

    ''' <summary>
    ''' 全てのコントロールの背景色をセットする
    ''' </summary>
    ''' <param name="color">背景色</param>
    ''' <remarks></remarks>
    Private Sub SetAllControlBackColor(ByVal color As Color)
        ' The month pickers take ComboColor, not BackColor.
        Me.inm_Yuusen.BackColor = color
        Me.ied_HoubetsuNo.BackColor = color
        Me.ied_KouhiRyakusyou.BackColor = color
        Me.ied_KouhiName.BackColor = color
        Me.inm_KyuufuRitsu.BackColor = color
        Me.idt_StartNengetsu.ComboColor = color
        Me.idt_EndNengetsu.ComboColor = color
    End Sub

    ''' <summary>
    ''' メニュー画面に戻る。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoReturn()
        ' With no edit in progress, the menu is notified and the form disposed at once; during an
        ' edit, only a Yes to QKC004 does so.
        If editting Then
            If MessageBoxViewer.ShowDialog("QKC004") = DialogResult.Yes Then
                Me.observable.NotifyMenu()
                Me.Dispose()
            End If
        Else
            Me.observable.NotifyMenu()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' 公費マスタの新規作成を行う。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateNewPublicExpense()
        If editting Then
            If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                Me.currentPublicExpense = Nothing
            Else
                Exit Sub
            End If
        End If
        ' A fresh PublicExpense becomes the object that the service-kind dialog edits and that
        ' AssemblePublicExpense fills at registration.
        Me.currentPublicExpense = New Business.Master.TO.PublicExpense
        Me.SetInsertMode()
        ' Runs after SetInsertMode so the newly enabled fields start from the defaults set in
        ' ClearGrpRegist.
        Me.ClearGrpRegist()
        Me.inm_Yuusen.Focus()
        editting = True
        Call Me.SetLabelColor()
    End Sub

    ''' <summary>
    ''' 登録欄をクリアする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearGrpRegist()
        ' Defaults are an empty priority and empty names, burden set to Yes, a rate of "100" (the
        ' top of the 90 to 100 range CheckData allows), no start month, and the end month at
        ' DateUtil's maximum month.
        Me.inm_Yuusen.Text = Nothing
        Me.ied_HoubetsuNo.Text = String.Empty
        Me.ied_KouhiRyakusyou.Text = String.Empty
        Me.ied_KouhiName.Text = String.Empty
        Me.rdo_Yes.Checked = True
        Me.inm_KyuufuRitsu.Text = "100"
        Me.idt_StartNengetsu.DominicalDate = Nothing
        Me.idt_EndNengetsu.DominicalDate = Util.DateUtil.GetMaxDominicalMonth
    End Sub

    ''' <summary>
    ''' 公費マスタを登録する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RegistPublicExpense()

        Dim masterController As New Controller.Master.PublicExpenseMasterController

        ' A new record is inserted without confirmation, and isNew is cleared right away; an
        ' existing record is modified only after QKC009 returns Yes.
        If isNew Then
            masterController.RegistPublicExpense(Me.AssemblePublicExpense)
            isNew = False
        Else
            If MessageBoxViewer.ShowDialog("QKC009") = Windows.Forms.DialogResult.Yes Then
                masterController.ModifyPublicExpense(Me.AssemblePublicExpense)
            Else
                ' Declining skips both the save and the list reload.
                Exit Sub
            End If
        End If

        ' Reloads the list and reselects the saved record by the law number and start month that
        ' AssemblePublicExpense just wrote into currentPublicExpense.
        Call Me.UpdatePublicExpenseList(Me.currentPublicExpense)

    End Sub

    ''' <summary>
    ''' 公費マスタオブジェクトを構築する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Function AssemblePublicExpense() As Business.Master.TO.PublicExpense

        ' Both numeric editors go through Convert.ToInt16 after CheckData has required them; a
        ' value outside the Int16 range would raise OverflowException.
        Me.currentPublicExpense.SetPriority(Convert.ToInt16(Me.inm_Yuusen.Value))
        Me.currentPublicExpense.SetLawNo(Me.ied_HoubetsuNo.Text)
        Me.currentPublicExpense.SetName(Me.ied_KouhiRyakusyou.Text)
        Me.currentPublicExpense.SetFullName(Me.ied_KouhiName.Text)
        Me.currentPublicExpense.SetBenefitsRate(Convert.ToInt16(Me.inm_KyuufuRitsu.Value))
        Me.currentPublicExpense.SetBurden(Me.rdo_Yes.Checked)
        Me.currentPublicExpense.SetStartMonth(Util.DateUtil.ToDominicalMonth(Me.idt_StartNengetsu.JapaneseDate))
        Me.currentPublicExpense.SetEndMonth(Util.DateUtil.ToDominicalMonth(Me.idt_EndNengetsu.JapaneseDate))

        ' For a new entry, the first grid row with the same law number supplies
        ' IsOnlyLifeInsuranceWithPublicExpense, so the new period carries that row's flag. Only
        ' rows in the current view are searched; with no match, the fresh object keeps its own
        ' value.
        If isNew Then
            For row As Integer = 0 To Me.spr_PublicExpenseList.RowCount - 1
                Dim publicExpense As Business.Master.TO.PublicExpense = DirectCast(Me.spr_PublicExpenseList.Rows(row).Cells(7).Value, Business.Master.TO.PublicExpense)
                If publicExpense.GetLawNo.Equals(Me.ied_HoubetsuNo.Text) Then
                    Me.currentPublicExpense.SetOnlyLifeInsuranceWithPublicExpense(publicExpense.IsOnlyLifeInsuranceWithPublicExpense)
                    Exit For
                End If
            Next
        End If

        Return Me.currentPublicExpense

    End Function

    ''' <summary>
    ''' 必須入力チェックを行う。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckData()

        ' Editor colors are reset before the checks so that highlights from an earlier failed run
        ' do not linger; each check throws at the first failure, so the order of the checks below
        ' decides which message the user sees.
        Me.SetAllControlBackColor(Color.White)
        Me.SetAllControlBackColor(Color.White)

        ' 優先必須入力チェック
        UIDataValidator.CheckRequire(Me.inm_Yuusen)

        ' 法別番号必須入力チェック
        UIDataValidator.CheckRequire(Me.ied_HoubetsuNo)
        ' 法別番号桁数チェック
        UIDataValidator.CheckDigitNumber(Me.ied_HoubetsuNo, 2)

        ' 公費名必須入力チェック
        UIDataValidator.CheckRequire(Me.ied_KouhiRyakusyou)
        ' 全角入力チェック
        'プロパティで指定

        ' 給付率必須入力チェック
        UIDataValidator.CheckRequire(Me.inm_KyuufuRitsu)
        ' 給付率は90から100
        UIDataValidator.CheckRange(Me.inm_KyuufuRitsu, 90, 100, "WKW027")

        ' 適用開始年月必須入力チェック
        UIDataValidator.CheckRequire(Me.idt_StartNengetsu)
        ' 適用終了年月必須入力チェック
        UIDataValidator.CheckRequire(Me.idt_EndNengetsu)

        ' 適用開始年月範囲チェック
        If Me.isNew Then
            ' The start-month lower bound is checked only for new entries, since update mode locks
            ' the start month; the end month is checked in both modes.
            UIDataValidator.CheckStartRange(Me.idt_StartNengetsu, "20030401")
        End If
        ' 適用終了年月範囲チェック
        UIDataValidator.CheckStartRange(Me.idt_EndNengetsu, "20030401")

        ' 適用終了年月に末日対応
        Me.idt_EndNengetsu.DominicalDate = Util.DateUtil.ToNumberDate(Util.DateUtil.ToDominicalDate(Me.idt_EndNengetsu.JapaneseDate, False)).ToString.Substring(0, 6)

        ' 適用期間全体のチェック
        UIDataValidator.CheckRange(Me.idt_StartNengetsu, Me.idt_EndNengetsu, New String() {"適用終了年月", "適用開始年月"})

        ' 新規の場合は重複度チェックを行う。
        If Me.isNew Then

            ' 優先と法別番号の関連チェック
            For row As Integer = 0 To Me.spr_PublicExpenseList.RowCount - 1
                ' For new entries, every grid row with the same priority must carry the entered
                ' law number (WKN069), and every row with the same law number must carry the
                ' entered priority (WKN070). Example: with a row at priority 12 and law number
                ' "10", entering priority 12 with law number "21" fails the first loop. Only rows
                ' in the current view take part.
                Dim rowPriority As String = Me.spr_PublicExpenseList.Rows(row).Cells(0).Value.ToString
                Dim rowLawNo As String = Me.spr_PublicExpenseList.Rows(row).Cells(1).Value.ToString
                If rowPriority.Equals(Me.inm_Yuusen.Text) Then
                    CheckCorrelation(Me.inm_Yuusen, Me.ied_HoubetsuNo, rowLawNo)
                End If
            Next
            '法別番号と優先の関連チェック
            For row As Integer = 0 To Me.spr_PublicExpenseList.RowCount - 1
                Dim rowPriority As String = Me.spr_PublicExpenseList.Rows(row).Cells(0).Value.ToString
                If Me.spr_PublicExpenseList.Rows(row).Cells(1).Value.ToString.Equals(Me.ied_HoubetsuNo.Text) Then
                    CheckCorrelation(Me.ied_HoubetsuNo, Me.inm_Yuusen, rowPriority)
                End If
            Next

            Dim publicExpenseController As New Controller.Master.PublicExpenseMasterController
            Dim listAllPublicExpenses As IList = _
                publicExpenseController.GetAllPublicExpenses()

            For Each publicExpense As Business.Master.TO.PublicExpense In listAllPublicExpenses
                Dim lawNo As String = publicExpense.GetLawNo
                Dim startMonth As String = Util.DateUtil.ToDominicalDate(Util.DateUtil.ToJapaneseMonth(publicExpense.GetStartMonth), True)
                Dim endMonth As String = Util.DateUtil.ToDominicalDate(Util.DateUtil.ToJapaneseMonth(publicExpense.GetEndMonth), False)

                ' 重複度チェック
                If lawNo.Equals(Me.ied_HoubetsuNo.Text) Then
                    UIDataValidator.CheckOverlapping(Me.idt_StartNengetsu, Me.idt_EndNengetsu, startMonth, endMonth, "WKW014")
                End If
            Next

        ElseIf Me.isNew = False Then
            '更新の場合は優先と法別番号の関連チェックを行わない

            Dim publicExpenseController As New Controller.Master.PublicExpenseMasterController
            Dim listAllPublicExpenses As IList = _
                publicExpenseController.GetAllPublicExpenses()


            For Each publicExpense As Business.Master.TO.PublicExpense In listAllPublicExpenses
                Dim lawNo As String = publicExpense.GetLawNo
                Dim startMonth As String = Util.DateUtil.ToDominicalDate(Util.DateUtil.ToJapaneseMonth(publicExpense.GetStartMonth), True)
                Dim endMonth As String = Util.DateUtil.ToDominicalDate(Util.DateUtil.ToJapaneseMonth(publicExpense.GetEndMonth), False)

                ' 重複度チェック
                If lawNo.Equals(Me.ied_HoubetsuNo.Text) AndAlso startMonth.Substring(0, 6).Equals(Me.idt_StartNengetsu.DominicalDate) = False Then
                    UIDataValidator.CheckOverlapping(Me.idt_StartNengetsu, Me.idt_EndNengetsu, startMonth, endMonth, "WKW014")
                End If
            Next
        End If

        ' 公費適用サービス種類情報
        Dim listPublicExpenseKinds As IList = Me.currentPublicExpense.GetPublicExpenseServices()

        ' 公費適用サービス種類必須チェック
        If listPublicExpenseKinds.Count = 0 Then
            ' At least one applicable service kind is required; the list belongs to
            ' currentPublicExpense, which the service-kind dialog edits.
            Throw New InvalidDataException("WKN076")
        End If

        '2018/4以降分 訪問介護・通所介護サービスチェック
        '2018/4以降で施行分の場合
        If Util.DateUtil.ToNumberDate(Me.idt_StartNengetsu.DominicalDate, False).CompareTo(Util.DateUtil.ToNumberDate("20180331")) > 0 Then

            '対象サービスの一覧を作成する
            Dim listKoufuApplicableServices As IList = New ArrayList
            For Each serviceGrade As Business.Master.TO.PublicExpenseService In _
                listPublicExpenseKinds
                Dim serviceKindCode As String = serviceGrade.GetServiceKindCode
                Dim serviceKindName As String = serviceGrade.GetServiceKindName
                If serviceKindCode.Equals("61") OrElse serviceKindCode.Equals("65") Then
                    listKoufuApplicableServices.Add(serviceKindCode + "：" + serviceKindName)
                End If
            Next
            '実際のメッセージを作成
            Dim str As String = String.Empty
            Dim strCr As String = System.Environment.NewLine
            If listKoufuApplicableServices.Count > 0 Then
                For i As Integer = 0 To listKoufuApplicableServices.Count - 1
                    If i = 0 Then
                        str = "　" + listKoufuApplicableServices.Item(i).ToString
                    Else
                        str = str & strCr & "　" & listKoufuApplicableServices.Item(i).ToString
                    End If
                Next
                Throw New InvalidDataException("WK0029", str)
            End If
        End If

        '2021/4以降分 サービスチェック
        If Util.DateUtil.ToNumberDate(Me.idt_StartNengetsu.DominicalDate, False).CompareTo(Util.DateUtil.ToNumberDate("20210331")) > 0 Then
            ' Same pattern with a later cutoff and the codes "A1" and "A5".
            Dim listSyohouhoumuyaku As IList = New ArrayList
            For Each serviceGrade As Business.Master.TO.PublicExpenseService In _
                listPublicExpenseKinds
                Dim serviceKindCode As String = serviceGrade.GetServiceKindCode
                Dim serviceKindName As String = serviceGrade.GetServiceKindName
                If serviceKindCode.Equals("A1") OrElse serviceKindCode.Equals("A5") Then
                    listSyohouhoumuyaku.Add(serviceKindCode + "：" + serviceKindName)
                End If
            Next
            '実際のメッセージを作成
            Dim str As String = String.Empty
            Dim strCr As String = System.Environment.NewLine
            If listSyohouhoumuyaku.Count > 0 Then
                For i As Integer = 0 To listSyohouhoumuyaku.Count - 1
                    If i = 0 Then
                        str = "　" + listSyohouhoumuyaku.Item(i).ToString
                    Else
                        str = str & strCr & "　" & listSyohouhoumuyaku.Item(i).ToString
                    End If
                Next
                Throw New InvalidDataException("WK0029", str)
            End If
        End If

        '2024/4以降不可のサービスチェック
        '施行日以降で施行分の場合
        If Util.DateUtil.ToNumberDate(Me.idt_StartNengetsu.DominicalDate, False).CompareTo(Util.DateUtil.ToNumberDate("20240331")) > 0 Then

            ' Same pattern with the latest cutoff and code "53". The three blocks run in order, so
            ' when a start month is past every cutoff, the first block with a match is the one
            ' reported.
            Dim listKA As IList = New ArrayList
            For Each serviceGrade As Business.Master.TO.PublicExpenseService In _
                listPublicExpenseKinds
                Dim serviceKindCode As String = serviceGrade.GetServiceKindCode
                Dim serviceKindName As String = serviceGrade.GetServiceKindName
                If serviceKindCode.Equals("53") Then
                    listKA.Add(serviceKindCode + "：" + serviceKindName)
                End If
            Next
            '実際のメッセージを作成
            Dim str As String = String.Empty
            Dim strCr As String = System.Environment.NewLine
            If listKA.Count > 0 Then
                For i As Integer = 0 To listKA.Count - 1
                    If i = 0 Then
                        str = "　" + listKA.Item(i).ToString
                    Else
                        str = str & strCr & "　" & listKA.Item(i).ToString
                    End If
                Next
                Throw New InvalidDataException("WK0029", str)
            End If
        End If

    End Sub

    ''' <summary>
    ''' 公費マスタを削除する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemovePublicExpense()

        ' Deletion targets the selected row, and the record is fetched again so that its
        ' undeletable flag and law number come from the controller.
        Dim row As Integer = Me.spr_PublicExpenseList.SelectedRows(0).Index

        Dim lawNo As String = Me.spr_PublicExpenseList.Rows(row).Cells(1).Value.ToString
        Dim startMonth As String = Util.DateUtil.ToDominicalMonth(Me.spr_PublicExpenseList.Rows(row).Cells(5).Value.ToString)

        Dim masterController As New Controller.Master.PublicExpenseMasterController

        Dim publicExpense As Business.Master.TO.PublicExpense = _
            masterController.GetPublicExpense(lawNo, startMonth)

        ' When IsUndeletable is True, WKW021 is shown and nothing is deleted.
        If publicExpense.IsUndeletable Then
            '削除不可
            Call MessageBoxViewer.ShowDialog("WKW021")
            Exit Sub
        End If

        '今使われている情報は削除できません
        If masterController.IsUsePublicExpenses(publicExpense.GetLawNo) Then
            ' While the law number is reported as in use, none of its periods can be deleted.
            Call MessageBoxViewer.ShowDialog("WKW033")
            Exit Sub
        End If

        If MessageBoxViewer.ShowDialog("QKC003") = Windows.Forms.DialogResult.Yes Then
            ' The key fields are set again from the grid row, the same values used for the lookup,
            ' before the record goes to RemovePublicExpense.
            publicExpense.SetLawNo(Me.spr_PublicExpenseList.Rows(row).Cells(1).Value.ToString)
            publicExpense.SetStartMonth(Util.DateUtil.ToDominicalMonth(Me.spr_PublicExpenseList.Rows(row).Cells(5).Value.ToString))
            masterController.RemovePublicExpense(publicExpense)
            ' Passing Nothing makes UpdatePublicExpenseList select the first row, if any, after
            ' the reload.
            Me.UpdatePublicExpenseList(Nothing)
        End If
    End Sub

#End Region

#Region "IMenuClosingHandlerメンバー"

    ''' <summary>
    ''' メニューから閉じる処理をハンドルする。
    ''' </summary>
    ''' <param name="e">ハンドル処理を行うイベントパラメーター</param>
    ''' <remarks></remarks>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' When the application itself is exiting, no prompt is shown. Otherwise an edit in
        ' progress triggers QKC004, and only a No cancels the close.
        If editting AndAlso e.CloseReason <> CloseReason.ApplicationExitCall Then
            If MessageBoxViewer.ShowDialog("QKC004") = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub


#End Region

#Region "チェックメソッド"

    ''' <summary>
    ''' 各コントロールの背景色をセットする
    ''' </summary>
    ''' <param name="color">色</param>
    ''' <remarks></remarks>
    Friend Sub SetColorControl(ByVal color As Color)
        ' The radio buttons share this color; SetAllControlBackColor covers the other editors.
        Me.rdo_No.BackColor = color
        Me.rdo_Yes.BackColor = color
    End Sub

    Private Sub btn_Service_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Service.Click
        ' The dialog receives currentPublicExpense, whose service list CheckData later requires to
        ' be non-empty and checks against the service cutoffs.
        Dim publicExpenseServiceKindForm As New PublicExpenseServiceKindForm
        publicExpenseServiceKindForm.ShowDialog(Me, Me.currentPublicExpense)
    End Sub

    Private Sub icmb_Select_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_Select.SelectedIndexChanged
        ' Index 0 reloads the recent list and index 1 reloads all records; any other index does
        ' nothing.
        Select Case icmb_Select.SelectedIndex
            Case 0
                '最新情報のみを表示する
                icmb_Select.Enabled = True
                Me.SetAllRecentPublicExpenseList()
            Case 1
                '全ての情報を表示する
                icmb_Select.Enabled = True
                Me.SetAllPublicExpenseList()
        End Select
    End Sub

    ''' <summary>
    ''' 関連チェックを行う。
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub CheckCorrelation(ByVal numberBox As CustomControl.CustomNumber, ByVal editBox As CustomControl.CustomTextBox, ByVal editCode As String)

        ' String CompareTo returns 0 only on a match. On a mismatch both controls turn pink and
        ' WKN069 is thrown with the text box as the control to focus; on a match both go back to
        ' white.
        If editCode.CompareTo(editBox.Text) <> 0 Then
            numberBox.BackColor = Color.Pink
            editBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN069", editBox)
        End If

        numberBox.BackColor = Color.White
        editBox.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' 関連チェックを行う。
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub CheckCorrelation(ByVal editBox As CustomControl.CustomTextBox, ByVal numberBox As CustomControl.CustomNumber, ByVal numberCode As String)

        ' The number box's Value is turned into text with CStr before it is compared with the
        ' row's priority text; a mismatch throws WKN070 with the text box as the control to focus.
        If numberCode.CompareTo(CStr(numberBox.Value)) <> 0 Then
            numberBox.BackColor = Color.Pink
            editBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN070", editBox)
        End If

        numberBox.BackColor = Color.White
        editBox.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Unicode文字が含まれているかチェックする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ied_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ied_KouhiRyakusyou.Leave, ied_KouhiName.Leave
        ' Runs when either name box loses focus, with that box as sender.
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

    Private Sub spr_PublicExpenseList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_PublicExpenseList.CellDoubleClick
        ' Double-clicks on the header row (index -1) are ignored; otherwise the row's first cell
        ' is selected and the same path as the Up button runs.
        If e.RowIndex <> -1 Then
            Me.spr_PublicExpenseList.Rows(e.RowIndex).Cells(0).Selected = True
            btn_Up_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' 閉じるボタン押したとき
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PublicExpenseMasterControl_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Follows the same rule as DoReturn: during an edit, only a Yes to QKC004 lets the close
        ' go ahead, and any other answer cancels it.
        If Me.editting Then
            If MessageBoxViewer.ShowDialog("QKC004") = DialogResult.Yes Then
                Me.observable.NotifyMenu()
                Me.Dispose()
            Else
                e.Cancel = True
            End If
        Else
            Me.observable.NotifyMenu()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' スプレッド上のscrollBar取得
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Spr_PublicExpenseList_ScrollBar_Load(ByVal datagrid As DataGridView)

        ' The grid's vertical scroll bar is found among its child controls. The handler is removed
        ' before it is added so that repeated loads attach it only once, and the bar is then
        ' forced visible.
        For Each ctlTemp As System.Windows.Forms.Control In datagrid.Controls
            If TypeOf (ctlTemp) Is VScrollBar Then
                spr_PublicExpenseListVsBar = DirectCast(ctlTemp, VScrollBar)
                RemoveHandler spr_PublicExpenseListVsBar.VisibleChanged, AddressOf Spr_PublicExpenseList_VsBar_VisibleChanged
                AddHandler spr_PublicExpenseListVsBar.VisibleChanged, AddressOf Spr_PublicExpenseList_VsBar_VisibleChanged
                spr_PublicExpenseListVsBar.Visible = True
                Exit For
            End If
        Next
    End Sub

    Private Sub Spr_PublicExpenseList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' The handler detaches itself while it repositions the bar, because Show changes Visible
        ' and would call this handler again; it reattaches at the end.
        RemoveHandler spr_PublicExpenseListVsBar.VisibleChanged, AddressOf Spr_PublicExpenseList_VsBar_VisibleChanged

        If Not spr_PublicExpenseListVsBar.Visible Then

            Dim tmpHeight As Integer = 2

            ' A hidden bar is placed against the right edge with a 1-pixel margin and sized to the
            ' client height minus tmpHeight. Example: for a 400×300 client and a bar 17 wide, the
            ' location is (382, 1) and the size is 17×298.
            spr_PublicExpenseListVsBar.Location = New Point(spr_PublicExpenseList.ClientRectangle.Width - spr_PublicExpenseListVsBar.Width - 1, 1)
            spr_PublicExpenseListVsBar.Size = New Size(spr_PublicExpenseListVsBar.Width, spr_PublicExpenseList.ClientRectangle.Height - tmpHeight)
            spr_PublicExpenseListVsBar.Show()

        End If

        AddHandler spr_PublicExpenseListVsBar.VisibleChanged, AddressOf Spr_PublicExpenseList_VsBar_VisibleChanged

    End Sub

    Private Sub spr_PublicExpenseList_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles spr_PublicExpenseList.RowValidating
        ' The prompt runs only when the grid itself has focus, the event is for a real row, and
        ' rows and a selection exist. During an edit, a Yes to QKC002 discards the edit and
        ' selects the new row, while No cancels validation so the current row stays selected.
        If Me.ActiveControl IsNot Nothing Then
            If Me.ActiveControl.Name = spr_PublicExpenseList.Name Then
                If e.RowIndex <> -1 Then
                    If spr_PublicExpenseList.RowCount <> 0 Then
                        If spr_PublicExpenseList.SelectedRows.Count <> 0 Then
                            'データがある場合の分岐
                            If editting Then
                                If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                                    '初期設定
                                    Call Me.SetDefaultMode()
                                    '新しい行を選択する
                                    spr_PublicExpenseList.ClearSelection()
                                    spr_PublicExpenseList.Rows(e.RowIndex).Selected = True
                                    spr_PublicExpenseList.Rows(e.RowIndex).Cells(0).Selected = True
                                    Call Me.SetLabelColor()
                                Else
                                    e.Cancel = True
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub spr_PublicExpenseList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles spr_PublicExpenseList.CellClick
        ' Clicking any cell of a row selects that row's first cell, as SelectRow does.
        If e.RowIndex <> -1 Then
            spr_PublicExpenseList.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' The manual submenu is set up again each time the help menu opens.
    ''' </summary>
    Private Sub mnu_Help_DropDownOpening(sender As Object, e As EventArgs) Handles mnu_Help.DropDownOpening
        'マニュアルメニューをセットする
        Hlp.SetFormHelp.SetSubItem(Me.mnu_Manual)
    End Sub

    ''' <summary>
    ''' Each label follows its editor's Enabled state: bold on lime when the field can be edited,
    ''' regular on light cyan when it is locked. It must run after any change of mode, and each call
    ''' creates new Font objects.
    ''' </summary>
    Private Sub SetLabelColor()

        If inm_Yuusen.Enabled = True Then
            lbl_Yuusen.BackColor = Color.Lime
            lbl_Yuusen.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_Yuusen.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Yuusen.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If ied_HoubetsuNo.Enabled = True Then
            lbl_HoubetsuNo.BackColor = Color.Lime
            lbl_HoubetsuNo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_HoubetsuNo.BackColor = Color.FromArgb(192, 255, 255)
            lbl_HoubetsuNo.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If ied_KouhiRyakusyou.Enabled = True Then
            lbl_KouhiRyakusyou.BackColor = Color.Lime
            lbl_KouhiRyakusyou.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_KouhiRyakusyou.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KouhiRyakusyou.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If inm_KyuufuRitsu.Enabled = True Then
            lbl_KyuufuRitu.BackColor = Color.Lime
            lbl_KyuufuRitu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_KyuufuRitu.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KyuufuRitu.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If idt_StartNengetsu.Enabled = True Then
            lbl_StartNengetsu.BackColor = Color.Lime
            lbl_StartNengetsu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_StartNengetsu.BackColor = Color.FromArgb(192, 255, 255)
            lbl_StartNengetsu.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If idt_EndNengetsu.Enabled = True Then
            lbl_EndNengetsu.BackColor = Color.Lime
            lbl_EndNengetsu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_EndNengetsu.BackColor = Color.FromArgb(192, 255, 255)
            lbl_EndNengetsu.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

    End Sub

#End Region

End Class
