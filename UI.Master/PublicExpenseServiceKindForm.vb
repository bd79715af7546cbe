' Lets the user choose which service kinds a public expense applies to, using two grids:
' spr_ServiceList lists every service kind loaded from the controller, and spr_SelectionList
' mirrors the expense's current service list row for row. ShowDialog keeps cloned copies of the
' expense's services, fills both grids, greys the kinds already chosen and clears all selection.
' The add and remove buttons, and double-clicks, change the PublicExpense object directly and
' redraw the right grid from it. OK only closes, keeping those changes, while Cancel rebuilds the
' object's list from the clones. The Load handler keeps each grid's vertical scroll bar visible.
Imports Business.Master.TO
Public Class PublicExpenseServiceKindForm

    '編集した場合、TRUE
    Dim editting As Boolean = False

    'スプレッドのスクロールバー
    Private spr_ServiceListVsBar As VScrollBar
    ''' <summary>
    ''' Each bar is found among its grid's child controls by the ScrollBar_Load methods and shown
    ''' again by the VisibleChanged handlers.
    ''' </summary>
    Private spr_SelectionListVsBar As VScrollBar

    ' 2007/04/05 TimeStamp設定処理追加
    Dim spr_ServiceList_FirstLoad_Flg As Boolean = False
    ''' <summary>
    ''' ShowDialog sets these to True. The next SelectionChanged of that grid then only clears both
    ''' selections and resets its flag, so the first selection change after filling does not enable
    ''' the add or remove button.
    ''' </summary>
    Dim spr_SelectionList_FirstLoad_Flg As Boolean = False

    '現在の公費
    Private currentPublicExpense As PublicExpense
    '編集前の公費適用サービス一覧
    Private savePublicExpenseServiceList As IList = New ArrayList()

    'サービス種類一覧
    Dim ServiceKinds As New SortedList

    ''' <summary>
    ''' ダイアログを表示します。
    ''' </summary>
    ''' <param name="owner">ダイアログの持ち主</param>
    ''' <param name="publicExpense">公費</param>
    ''' <returns>DialogResult</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByRef publicExpense As PublicExpense) As DialogResult
        ' The caller's object is edited in place, so adds and removes reach it at once; the clones
        ' below are the only record of the state before editing.
        currentPublicExpense = publicExpense '公費情報をセット
        savePublicExpenseServiceList.Clear()
        Dim list As IList = currentPublicExpense.GetPublicExpenseServices()
        For i As Integer = 0 To list.Count - 1
            ' Clones are kept because the live service objects are removed from the expense during
            ' editing and on Cancel.
            savePublicExpenseServiceList.Add(CType(list(i), PublicExpenseService).Clone())
        Next

        ' 2007/04/05 TimeStamp設定処理追加
        spr_ServiceList_FirstLoad_Flg = True
        ' The order below matters: SetServiceKind must fill the left grid first, because
        ' SetPublicExpenseService looks up names there and ServiceCheck greys rows there.
        spr_SelectionList_FirstLoad_Flg = True

        '公費適用サービス種類をセット
        SetServiceKind()

        '公費適用サービスをセット
        SetPublicExpenseService(currentPublicExpense)

        '選択一覧に存在するサービスのチェック
        ServiceCheck()

        'ボタン設定
        SetDefaultMode()

        ' SetDefaultMode has just disabled add and remove, so focus starts on a button that always
        ' works.
        Me.ActiveControl = btn_Cancel

        ' Blocks until OK or Cancel closes the form.
        Return MyBase.ShowDialog(owner)
    End Function


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent() 'デフォルト生成部

    End Sub

    ''' <summary>
    ''' Builds a service with the current expense's law number and start month and all five flags
    ''' set to True. The name is read from the left grid's current row rather than found from
    ''' serviceKindCode, so it matches only when that row holds the code passed in.
    ''' </summary>
    Private Function AssemblePublicExpenseService(ByVal serviceKindCode As String) As PublicExpenseService
        Dim publicExpenseServices As New PublicExpenseService()
        publicExpenseServices.SetLawNo(currentPublicExpense.GetLawNo())
        publicExpenseServices.SetServiceKindCode(serviceKindCode)
        publicExpenseServices.SetStartMonth(currentPublicExpense.GetStartMonth())
        publicExpenseServices.SetDetails(True)
        publicExpenseServices.SetUrgent(True)
        publicExpenseServices.SetSpecificMedical(True)
        publicExpenseServices.SetMeal(True)
        publicExpenseServices.SetSpecificEntrance(True)
        publicExpenseServices.SetServiceKindName(spr_ServiceList.CurrentRow.Cells(Column2.Index).Value.ToString())
        Return publicExpenseServices
    End Function

    ''' <summary>
    ''' 追加ボタンクリック
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub btn_Right_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Right.Click
        Try
            editting = True '編集を行った場合TRUE
            ' Uses the first selected row; the add button is only enabled by SelectionChanged with
            ' a selected row or by a double-click that has just selected one.
            Dim serviceIndex As Integer = spr_ServiceList.SelectedRows(0).Index '選択行を取得
            Dim selectedServiceKind As String = spr_ServiceList.Rows(serviceIndex).Cells(Column1.Index).Value.ToString()

            '公費適用サービスの追加
            Dim pes As PublicExpenseService = AssemblePublicExpenseService(selectedServiceKind)
            ' The expense list is the source of truth, and the right grid is rebuilt from it in
            ' list order, so a row index there equals a list index.
            currentPublicExpense.AddPublicExpenseService(pes)
            SetPublicExpenseService(currentPublicExpense)

            ' Finds the newly added kind in the rebuilt right grid, selects it and greys its
            ' source row so it cannot be added twice. SelectRow raises SelectionChanged, and the
            ' button states below then set the same result explicitly.
            For i As Integer = 0 To spr_SelectionList.RowCount - 1
                Dim cellSelectionListKind As String = spr_SelectionList.Rows(i).Cells(Column4.Index).Value.ToString()
                If selectedServiceKind.Equals(cellSelectionListKind) Then
                    SelectRow(i) '登録した行の選択を行う
                    '選択した行にはグレーの色を塗る。
                    spr_ServiceList.Rows(serviceIndex).DefaultCellStyle.BackColor = System.Drawing.Color.Gainsboro
                End If
            Next

            btn_OK.Enabled = True
            btn_Right.Enabled = False
            btn_Left.Enabled = True
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode()) 'メッセージ画面表示
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus() 'フォーカス設定
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 削除ボタンクリック
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub btn_Left_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Left.Click
        Try
            editting = True '編集を行った場合TRUE
            ' The index and code are read before removal, because after the redraw that row may
            ' hold a different service.
            Dim serviceIndex As Integer = spr_SelectionList.SelectedRows(0).Index '選択行を取得
            Dim selectedServiceKind As String = spr_SelectionList.Rows(serviceIndex).Cells(Column4.Index).Value.ToString()

            ' GetSelectedPublicExpenseService maps the selected right-grid index to the same index
            ' in the expense list.
            currentPublicExpense.RemovePublicExpenseService(GetSelectedPublicExpenseService()) '公費適用サービスの削除
            ' Setting RowCount to the shorter count drops the last row, and the remaining rows are
            ' refilled in list order.
            SetPublicExpenseService(currentPublicExpense)
            '選択一覧から選択されたサービスの行の色を白くする。
            For i As Integer = 0 To spr_ServiceList.RowCount - 1
                ' The source row of the removed kind is made white again, and IsChosenServiceKind
                ' now returns False for it, so it can be added again.
                Dim cellServiceKind As String = spr_ServiceList.Rows(i).Cells(Column1.Index).Value.ToString()
                If cellServiceKind.Equals(selectedServiceKind) Then
                    spr_ServiceList.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.White
                End If
            Next
            '削除後、同じ位置の行（末尾を削除した場合は一つ前の行）を選択する
            If spr_SelectionList.Rows.Count > 0 Then
                ' Example: with three rows, removing index 2 leaves two rows, Count equals 2, and
                ' index 1 is selected; removing index 0 selects the new index 0, the row that
                ' moved up.
                If spr_SelectionList.Rows.Count = serviceIndex Then '一つ前を選択
                    SelectRow(serviceIndex - 1)
                Else
                    SelectRow(serviceIndex)
                End If
                btn_OK.Enabled = True
                btn_Right.Enabled = False
                btn_Left.Enabled = True
            Else
                ' An empty list disables every button, matching SetDefaultMode's rule that OK
                ' needs at least one service.
                btn_Cancel.Focus() 'フォーカスをキャンセルボタンへ
                btn_OK.Enabled = False
                btn_Right.Enabled = False
                btn_Left.Enabled = False
            End If
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode()) 'メッセージ画面表示
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus() 'フォーカス設定
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 確定ボタンクリック
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click
        ' Changes are already on the expense, so confirming only needs the flag reset and the
        ' close.
        editting = False '編集を行ったかをチェックするフラグを初期化
        Me.Close()
    End Sub

    ''' <summary>
    ''' キャンセルボタンクリック
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Cancel.Click
        'SelectionChangedイベントを解除する
        RemoveHandler Me.spr_SelectionList.SelectionChanged, AddressOf Me.spr_SelectionList_SelectionChanged
        ' The handlers are detached so that rebuilding both grids below does not run selection
        ' logic and toggle buttons.
        RemoveHandler Me.spr_ServiceList.SelectionChanged, AddressOf Me.spr_ServiceList_SelectionChanged

        If editting Then '登録または削除を行った場合
            ' Restoring happens only after an add or remove. Reloading the left grid then drops
            ' all grey rows, and ServiceCheck greys the original kinds again.
            RecoveryPublicExpenseServices() '公費適用サービスを初期値にもどす
            SetPublicExpenseService(currentPublicExpense)
            SetServiceKind()
            ServiceCheck()
        End If
        editting = False '編集を行ったかをチェックするフラグを初期化
        ' A form shown with ShowDialog is hidden, not disposed, by Close, so the handlers are
        ' attached again for the next ShowDialog.
        Me.Close()
        'SelectionChangedイベントを追加する
        AddHandler Me.spr_SelectionList.SelectionChanged, AddressOf Me.spr_SelectionList_SelectionChanged
        AddHandler Me.spr_ServiceList.SelectionChanged, AddressOf Me.spr_ServiceList_SelectionChanged
    End Sub

    ''' <summary>
    ''' デフォルト表示状態にする。
    ''' </summary>
    ''' <remarks>追加・削除ボタンを使用不可にし、OKボタンは選択一覧に行がある場合のみ使用可にする。</remarks>
    Private Sub SetDefaultMode()
        ' Default state: no add or remove until the user selects a row, OK only when at least one
        ' service is chosen, and no selection in either grid.
        btn_Right.Enabled = False
        btn_Left.Enabled = False
        If spr_SelectionList.Rows.Count > 0 Then
            btn_OK.Enabled = True
        Else
            btn_OK.Enabled = False
        End If
        spr_ServiceList.ClearSelection() '選択をクリア
        spr_SelectionList.ClearSelection() '選択をクリア
    End Sub

    ''' <summary>
    ''' サービス一覧・選択一覧の選択をクリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearService()
        spr_ServiceList.ClearSelection()
        spr_SelectionList.ClearSelection()
    End Sub

    ''' <summary>
    ''' サービス種類を設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetServiceKind()
        ' Each call asks a new controller for the kinds. Entries with code "59" are skipped, so
        ' they cannot be added here, and a right-grid row with that code gets an empty name.
        Dim controller As New Controller.Master.PublicExpenseMasterController '公費適用指定コントローラー 2007/04/05
        Dim serviceKindList As IList = controller.GetServiceKinds()
        ' Dropping every row also drops any grey row colours.
        spr_ServiceList.RowCount = 0 '行クリア
        ' rowIndex counts only the rows kept, separate from i. Example: kinds A, 59, B put A in
        ' row 0 and B in row 1.
        Dim rowIndex = 0
        For i As Integer = 0 To serviceKindList.Count - 1
            Dim sk As ServiceKind = CType(serviceKindList(i), ServiceKind)
            If Not sk.GetServiceKindCode().Equals("59") Then
                '行追加
                spr_ServiceList.RowCount += 1

                'セルに値を設定
                spr_ServiceList.Rows(rowIndex).Cells(Column1.Index).Value = sk.GetServiceKindCode()
                spr_ServiceList.Rows(rowIndex).Cells(Column2.Index).Value = sk.GetServiceKindName()

                rowIndex += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' 公費適用サービスを設定する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetPublicExpenseService(ByVal publicExpense As PublicExpense)
        ' Also rebinds currentPublicExpense, so the ShowDialog and Cancel paths and the add and
        ' remove handlers all work on the object passed last.
        currentPublicExpense = publicExpense
        Dim publicExpenseServices As IList = currentPublicExpense.GetPublicExpenseServices()
        ' RowCount grows or shrinks the grid to the list size, and every row is then overwritten.
        spr_SelectionList.RowCount = publicExpenseServices.Count '行数追加
        For i As Integer = 0 To publicExpenseServices.Count - 1
            Dim expenseService As PublicExpenseService = CType(publicExpenseServices(i), PublicExpenseService)
            'セルに値を設定
            spr_SelectionList.Rows(i).Cells(Column4.Index).Value = expenseService.GetServiceKindCode()
            ' The name starts empty and stays empty when no left-grid row has the code.
            spr_SelectionList.Rows(i).Cells(Column5.Index).Value = String.Empty

            Dim svKind As String = spr_SelectionList.Rows(i).Cells(Column4.Index).Value.ToString()
            ' Linear search of the left grid for the kind's display name, so the left grid must be
            ' filled first.
            For j As Integer = 0 To spr_ServiceList.RowCount - 1
                Dim cl As String = spr_ServiceList.Rows(j).Cells(Column1.Index).Value.ToString()
                If cl.Equals(svKind) Then
                    spr_SelectionList.Rows(i).Cells(Column5.Index).Value = _
                        spr_ServiceList.Rows(j).Cells(Column2.Index).Value.ToString()
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' 公費適用サービスを元に戻す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RecoveryPublicExpenseServices()
        ' Empties the live list from the end, so removing items does not shift the indexes still
        ' to be visited.
        Dim publicExpenseServices As IList = currentPublicExpense.GetPublicExpenseServices()
        For i As Integer = publicExpenseServices.Count - 1 To 0 Step -1
            Dim pes As PublicExpenseService = CType(publicExpenseServices(i), PublicExpenseService)
            currentPublicExpense.RemovePublicExpenseService(pes)
        Next
        ' The kept clones themselves go back into the expense; ShowDialog takes new clones each
        ' time, so every session starts from fresh copies.
        For i As Integer = 0 To savePublicExpenseServiceList.Count - 1
            Dim pes As PublicExpenseService = CType(savePublicExpenseServiceList(i), PublicExpenseService)
            currentPublicExpense.AddPublicExpenseService(pes)
        Next
    End Sub

    ''' <summary>
    ''' サービス一覧行選択（背景のみ変更）
    ''' </summary>
    ''' <param name="rowIndex">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub ServiceRow(ByVal rowIndex As Integer)
        '選択を解除
        spr_SelectionList.ClearSelection()
        ' Both grids are cleared so that only one grid holds a selection, which the
        ' SelectionChanged handlers rely on to choose the button state.
        spr_ServiceList.ClearSelection()

        spr_ServiceList.Rows(rowIndex).Selected = True
        ' Selects the first cell of the row as well as the row itself.
        spr_ServiceList.Rows(rowIndex).Cells(Column1.Index).Selected = True '編集行フォーカスへ
    End Sub

    ''' <summary>
    ''' 選択一覧行選択
    ''' </summary>
    ''' <param name="rowIndex">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SelectRow(ByVal rowIndex As Integer)
        ' As in ServiceRow, both grids are cleared first, so only the right grid ends up with a
        ' selection.
        spr_ServiceList.ClearSelection()
        spr_SelectionList.ClearSelection()

        spr_SelectionList.Rows(rowIndex).Selected = True
        ' Selects the first cell of the row as well as the row itself.
        spr_SelectionList.Rows(rowIndex).Cells(Column4.Index).Selected = True '編集行フォーカスへ
    End Sub

    ''' <summary>
    ''' 選択されている公費適用サービスを取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedPublicExpenseService() As PublicExpenseService
        ' Valid because SetPublicExpenseService fills row i from list item i; it needs a selected
        ' row.
        Dim index As Integer = spr_SelectionList.SelectedRows(0).Index
        Return CType(currentPublicExpense.GetPublicExpenseServices()(index), PublicExpenseService)
    End Function

    ''' <summary>
    ''' サービスのチェック
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ServiceCheck()
        '選択一覧に存在するサービスのチェック
        For i As Integer = 0 To spr_SelectionList.RowCount - 1
            ' Greys every left row whose code appears in the right grid. It never makes a row
            ' white again, so callers reset colours by reloading the left grid or per row as in
            ' btn_Left_Click.
            Dim svKind As String = spr_SelectionList.Rows(i).Cells(Column4.Index).Value.ToString()
            For j As Integer = 0 To spr_ServiceList.RowCount - 1
                Dim cl As String = spr_ServiceList.Rows(j).Cells(Column1.Index).Value.ToString()
                If cl.Equals(svKind) Then
                    ' Runs on each match; it keeps the left grid unselected after colouring.
                    spr_ServiceList.ClearSelection() '選択をクリア
                    spr_ServiceList.Rows(j).DefaultCellStyle.BackColor = System.Drawing.Color.Gainsboro '選択した行にはグレーの色を塗る。
                End If
            Next
        Next
    End Sub

    ''' <summary>
    '''  全て選択しているサービスであるかをチェック
    ''' </summary>
    ''' <param name="index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsChosenServiceKind(ByVal index As Integer) As Boolean
        ' Column1 and Column4 (column 0 of each grid) hold the codes. Returning True means the kind
        ' is already chosen, which keeps duplicates out.
        Dim selectedServiceKind As String = spr_ServiceList.Rows(index).Cells(Column1.Index).Value.ToString()
        ' Linear scan of the right grid. True means the kind is already chosen, and callers then
        ' keep the add button disabled.
        For i As Integer = 0 To spr_SelectionList.RowCount - 1
            Dim cellSelectionListKind As String = spr_SelectionList.Rows(i).Cells(Column4.Index).Value.ToString()
            If selectedServiceKind.Equals(cellSelectionListKind) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' サービス一覧のダブルクリック処理
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">DataGridViewCellEventArgs</param>
    ''' <remarks></remarks>
    Private Sub ServiceKindList_DoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles spr_ServiceList.CellDoubleClick
        ' RowIndex -1 is the header row, which is ignored.
        If e.RowIndex <> -1 Then
            spr_ServiceList.Rows(e.RowIndex).Cells(0).Selected = True '選択
            ' Example: double-clicking a grey row finds its code in the right grid, so add stays
            ' disabled and nothing is added; otherwise the add handler runs as if the button were
            ' pressed.
            If Me.IsChosenServiceKind(e.RowIndex) Then
                btn_Right.Enabled = False
            Else
                btn_Right.Enabled = True
                btn_Right_Click(sender, e) 'ダブルクリック時の処理
            End If
        End If
    End Sub

    ''' <summary>
    ''' サービス一覧のセルの選択が変わった場合
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Public Sub spr_ServiceList_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles spr_ServiceList.SelectionChanged
        ' With an empty grid the button state is left unchanged.
        If spr_ServiceList.RowCount > 0 Then

            ' 2007/04/05 TimeStamp設定処理追加
            If (spr_ServiceList_FirstLoad_Flg = True) Then
                spr_ServiceList.ClearSelection() '選択をクリア
                spr_SelectionList.ClearSelection() '選択をクリア
                ' Swallows the first selection change after ShowDialog, as set up by the flag.
                spr_ServiceList_FirstLoad_Flg = False
                Exit Sub
            End If

            ' A change can leave no selected row, for example after ClearSelection, and then the
            ' buttons are left as they are.
            If spr_ServiceList.SelectedRows.Count > 0 Then
                spr_SelectionList.ClearSelection() '選択をクリア
                btn_Right.Enabled = True '追加を可能にする
                btn_Left.Enabled = False '削除を不可にする
                ' Example: selecting a grey row gives True, so both add and remove end up
                ' disabled.
                Dim index As Integer = spr_ServiceList.SelectedRows(0).Index
                If Me.IsChosenServiceKind(index) Then
                    btn_Right.Enabled = False
                Else
                    btn_Right.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 選択一覧のセルの選択が変わった場合
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Public Sub spr_SelectionList_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles spr_SelectionList.SelectionChanged
        ' With an empty grid the button state is left unchanged.
        If spr_SelectionList.RowCount > 0 Then

            ' 2007/04/05 TimeStamp設定処理追加
            If (spr_SelectionList_FirstLoad_Flg = True) Then
                spr_SelectionList.ClearSelection() '選択をクリア
                spr_ServiceList.ClearSelection() '選択をクリア
                spr_SelectionList_FirstLoad_Flg = False
                Exit Sub
            End If

            ' Selecting a chosen service clears the left grid and allows only removal.
            If spr_SelectionList.SelectedRows.Count > 0 Then
                spr_ServiceList.ClearSelection() '選択をクリア
                btn_Right.Enabled = False '追加を不可にする
                btn_Left.Enabled = True '削除を可能にする
            End If
        End If
    End Sub

    ''' <summary>
    ''' 選択一覧のダブルクリック処理
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">DataGridViewCellEventArgs</param>
    ''' <remarks></remarks>
    Private Sub SelectionList_DoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles spr_SelectionList.CellDoubleClick
        ' Double-clicking a data row removes its service at once.
        If e.RowIndex <> -1 Then
            spr_SelectionList.Rows(e.RowIndex).Cells(0).Selected = True '選択
            ' Runs the remove handler as if the remove button were pressed.
            btn_Left_Click(sender, e) 'ダブルクリック時の処理
        End If
    End Sub

    ''' <summary>
    ''' Uses the first VScrollBar among the grid's child controls. The handler is removed before it
    ''' is added, so repeated calls hook it only once, and the bar is then forced visible.
    ''' </summary>
    Public Sub Spr_ServiceList_ScrollBar_Load(ByVal datagrid As DataGridView)
        For Each c As Control In datagrid.Controls
            If TypeOf (c) Is System.Windows.Forms.VScrollBar Then
                spr_ServiceListVsBar = CType((c), VScrollBar)

                RemoveHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Spr_ServiceList_VsBar_VisibleChanged
                AddHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Spr_ServiceList_VsBar_VisibleChanged

                spr_ServiceListVsBar.Visible = True
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Whenever the grid hides the bar, it is placed back along the right edge and shown. The
    ''' handler is detached meanwhile, so Show's own VisibleChanged does not call it again. Example:
    ''' client width 300 and bar width 17 give x = 282 and top 1, with a height two pixels less than
    ''' the client height.
    ''' </summary>
    Private Sub Spr_ServiceList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Spr_ServiceList_VsBar_VisibleChanged
        If spr_ServiceListVsBar.Visible = False Then
            Dim x As Integer = 2
            spr_ServiceListVsBar.Location = New System.Drawing.Point(spr_ServiceList.ClientRectangle.Width - spr_ServiceListVsBar.Width - 1, 1)
            spr_ServiceListVsBar.Size = New System.Drawing.Size(spr_ServiceListVsBar.Width, spr_ServiceList.ClientRectangle.Height - x)
            spr_ServiceListVsBar.Show()
        End If
        AddHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Spr_ServiceList_VsBar_VisibleChanged
    End Sub

    ''' <summary>
    ''' Same lookup and hooking as Spr_ServiceList_ScrollBar_Load, for the right grid.
    ''' </summary>
    Public Sub Spr_SelectionList_ScrollBar_Load(ByVal datagrid As DataGridView)
        For Each c As Control In datagrid.Controls
            If TypeOf (c) Is System.Windows.Forms.VScrollBar Then
                spr_SelectionListVsBar = CType((c), VScrollBar)

                RemoveHandler spr_SelectionListVsBar.VisibleChanged, AddressOf Spr_SelectionList_VsBar_VisibleChanged
                AddHandler spr_SelectionListVsBar.VisibleChanged, AddressOf Spr_SelectionList_VsBar_VisibleChanged

                spr_SelectionListVsBar.Visible = True
                Exit For
            End If
        Next

    End Sub

    Private Sub Spr_SelectionList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Mono's grid hides the bar again on each paint of a short list, so showing it here would never end.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Exit Sub
        ' Same detach, reposition, show and reattach steps as the left grid's handler, using the
        ' right grid's client area.
        RemoveHandler spr_SelectionListVsBar.VisibleChanged, AddressOf Spr_SelectionList_VsBar_VisibleChanged
        If spr_SelectionListVsBar.Visible = False Then
            Dim x As Integer = 2
            spr_SelectionListVsBar.Location = New System.Drawing.Point(spr_SelectionList.ClientRectangle.Width - spr_SelectionListVsBar.Width - 1, 1)
            spr_SelectionListVsBar.Size = New System.Drawing.Size(spr_SelectionListVsBar.Width, spr_SelectionList.ClientRectangle.Height - x)
            spr_SelectionListVsBar.Show()
        End If
        AddHandler spr_SelectionListVsBar.VisibleChanged, AddressOf Spr_SelectionList_VsBar_VisibleChanged
    End Sub

    ''' <summary>
    ''' Load runs before the form is first shown, so both bars are hooked once for the form's
    ''' lifetime.
    ''' </summary>
    Private Sub PublicExpenseServiceKindForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Spr_ServiceList_ScrollBar_Load(spr_ServiceList)
        Spr_SelectionList_ScrollBar_Load(spr_SelectionList)
    End Sub

    ''' <summary>
    ''' Any click on a data row moves the selection to that row's first cell, so the same row
    ''' handling follows whichever column was clicked.
    ''' </summary>
    Private Sub spr_ServiceList_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_ServiceList.CellClick
        If e.RowIndex <> -1 Then
            spr_ServiceList.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Same as the left grid: a click on a data row selects that row's first cell.
    ''' </summary>
    Private Sub spr_SelectionList_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_SelectionList.CellClick
        If e.RowIndex <> -1 Then
            spr_SelectionList.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub
End Class
