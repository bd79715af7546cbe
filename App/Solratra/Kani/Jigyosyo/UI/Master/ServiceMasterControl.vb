' Implements the service master screen: a list of services on the left and, on the right, one of
' seven tabbed editor controls, chosen by the selected tab's Tag and used through
' IServiceRegister. Tab selection drives everything. SetDisplayServiceTab picks which pages exist
' from the login office and the import state, SelectedIndexChanged reloads the list and the guide
' page, and GetServiceRegister, isSelectedEnterpriseService and getEnterpriseServiceType all
' branch on the same Tag strings. The editting and isNew flags, set by SetUpdateMode,
' SetInsertMode and SetDefaultMode, decide whether leaving a row, a tab or the screen first asks
' to discard edits. On the SogojigyoServiceAlone and SogojigyoServiceFixed tabs the list stays
' empty until an insurer number is confirmed, which filters the cached serviceList. Saving goes
' through btn_Left_Click, which validates, registers or modifies through ServiceMasterController,
' and then reloads the list.
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports Solratra.Kani.Jigyosyo.Service
Imports System.IO
Imports Solratra.Kani.Jigyosyo.Util
Imports Solratra.Kani.Jigyosyo.Util.Info
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Kani.Jigyosyo.Business.Ledger.MOffice.TO

Namespace Solratra.Kani.Jigyosyo.UI.Master
''' <summary>
''' Implements IMenuClosingHandler so that a FormClosing can be vetoed while an edit is open; see
''' DoHandle.
''' </summary>
Public Class ServiceMasterControl
    Implements IMenuClosingHandler


#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Holds the observers passed to the second constructor; DoReturn calls NotifyMenu on it just
    ''' before the control disposes itself.
    ''' </summary>
    Private observable As New UIObservable
    ''' <summary>
    ''' Only ever set to True in this class, so once the first load is done every later tab change
    ''' reloads the list and the guide.
    ''' </summary>
    Private loaded As Boolean = False
    ''' <summary>
    ''' Result of IsImported(False), read once at load. When True, the care, prevention and Minashi
    ''' tabs cannot be entered, and the required-insurer rule in checkHokenNo also applies to the
    ''' Alone tab.
    ''' </summary>
    Private imported As Boolean = False

    ''' <summary>
    ''' 編集中なら真
    ''' </summary>
    ''' <remarks></remarks>
    Private editting As Boolean = False

    ''' <summary>
    ''' 新規レコードを入力する場合は真
    ''' </summary>
    ''' <remarks></remarks>
    Private isNew As Boolean = False

    ''' <summary>
    ''' 現在選択されている事業者サービスのコード
    ''' </summary>
    ''' <remarks></remarks>
    Private selectedServiceKindCode As String = String.Empty

    ''' <summary>
    ''' 有効終了月を表示する列の位置
    ''' </summary>
    ''' <remarks></remarks>
    Public Const SERVICE_ENDDATE_COLUMN_INDEX As Integer = 4

    ''' <summary>
    ''' 処遇改善加算
    ''' </summary>
    ''' <remarks></remarks>
    Public Const SERVICE_SYOGUKSN_COLUMN_INDEX As Integer = 5

    ''' <summary>
    ''' 各施設の利用状況
    ''' </summary>
    ''' <remarks></remarks>
    Public Const SERVICE_FACILITY_TYPE_COLUMN_INDEX As Integer = 6
    ''' <summary>
    ''' 証記載保険者番号
    ''' </summary>
    ''' <remarks></remarks>
    Public Const SERVICE_HOKENNO As Integer = 7

    ''' <summary>
    ''' ﾋﾞｭｰｺﾝﾄﾛｰﾙを初期化します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'ここでTabに含まれるコントロールのサイズを設定する
        Me.tab_SogojigyoServiceMinashi.SuspendLayout()
        ' Each SuspendLayout here is matched at once by ResumeLayout(False), so no layout pass is
        ' forced before the Sogo editors are added below.
        Me.tab_SogojigyoServiceAlone.SuspendLayout()
        Me.tab_SogojigyoServiceFixed.SuspendLayout()
        Me.tab_SogojigyoServiceMinashi.ResumeLayout(False)
        Me.tab_SogojigyoServiceAlone.ResumeLayout(False)
        Me.tab_SogojigyoServiceFixed.ResumeLayout(False)

        ' The three Sogo editor controls are placed into their tab pages here rather than in
        ' InitializeComponent; all three get the same colour, font, origin (1, 0) and 485x528
        ' size.
        Me.tab_SogojigyoServiceMinashi.Controls.Add(Me.ctrl_SogojigyoServiceMinashi)
        ctrl_SogojigyoServiceMinashi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        ctrl_SogojigyoServiceMinashi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ctrl_SogojigyoServiceMinashi.Location = New System.Drawing.Point(1, 0)
        ctrl_SogojigyoServiceMinashi.Name = "ctrl_SogojigyoServiceMinashi"
        ctrl_SogojigyoServiceMinashi.Size = New System.Drawing.Size(485, 528)
        ctrl_SogojigyoServiceMinashi.TabIndex = 0

        Me.tab_SogojigyoServiceAlone.Controls.Add(Me.ctrl_SogojigyoServiceAlone)
        ctrl_SogojigyoServiceAlone.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        ctrl_SogojigyoServiceAlone.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ctrl_SogojigyoServiceAlone.Location = New System.Drawing.Point(1, 0)
        ctrl_SogojigyoServiceAlone.Name = "ctrl_SogojigyoServiceAlone"
        ctrl_SogojigyoServiceAlone.Size = New System.Drawing.Size(485, 528)
        ctrl_SogojigyoServiceAlone.TabIndex = 0

        Me.tab_SogojigyoServiceFixed.Controls.Add(Me.ctrl_SogojigyoServiceFixed)
        ctrl_SogojigyoServiceFixed.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        ctrl_SogojigyoServiceFixed.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ctrl_SogojigyoServiceFixed.Location = New System.Drawing.Point(1, 0)
        ctrl_SogojigyoServiceFixed.Name = "ctrl_SogojigyoServiceFixed"
        ctrl_SogojigyoServiceFixed.Size = New System.Drawing.Size(485, 528)
        ctrl_SogojigyoServiceFixed.TabIndex = 0

    End Sub

#End Region
    ''' <summary>
    ''' ﾋﾞｭｰｺﾝﾄﾛｰﾙを初期化します。
    ''' </summary>
    ''' <param name="observer"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal observer As Solratra.Kani.Jigyosyo.Service.IUIObserver)

        ' Runs all of the layout set-up in the parameterless constructor first, then registers the
        ' observer that DoReturn will notify.
        Me.New()
        observable.AddObserver(observer)
    End Sub

    '*****************************************
    'イベントハンドラー
    '*****************************************

    ''初期処理
    Private Sub ServiceMasterControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handlers are detached while every page is removed from tab_Service, so clearing the
        ' pages runs no Selecting or SelectedIndexChanged work; re-attaching afterwards leaves one
        ' subscription each.
        RemoveHandler tab_Service.Selecting, AddressOf tab_Service_Selecting
        RemoveHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged
        Me.tab_Service.Controls.Clear()
        AddHandler tab_Service.Selecting, AddressOf tab_Service_Selecting
        AddHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged

        ' Adds back only the pages that fit the login office and then selects a tab, which loads
        ' the list through tab_Service_SelectedIndexChanged.
        SetDisplayServiceTab()

        '保険者番号を入力する画面で、タブ遷移が動作しない点を修正
        tab_List.SelectedIndex = 1

        Me.ToolTip1.SetToolTip(icmb_InsNo, "初めて登録する保険者の場合は直接入力")


    End Sub

    '選択処理
    Private Sub btn_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Right.Click
        ' 現在行の開始月
        Dim startDate As String

        ' Loads the active list row into the current tab's editor for update. Layout is suspended
        ' for the whole operation and resumed on both the cancel path and the normal path.
        Me.SuspendLayout()

        ' An edit that is already open is only replaced after the user answers Yes to the discard
        ' prompt C002; any other answer leaves the current edit untouched.
        If editting = True Then
            If Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes Then
                SetUpdateMode()
            Else
                Me.ResumeLayout()
                Return
            End If
            ' 現在のデータを取得して画面を書き換える。
        Else
            SetUpdateMode()
        End If

        Dim register As IServiceRegister = Me.GetServiceRegister
        ' Called before the record is looked up, so the editor's kind data is refreshed even when
        ' the lookup below fails.
        register.SetServiceKindData()

        Dim rowIndex As Integer = spr_List_Sheet1.ActiveRowIndex
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_List_Sheet1.Models.Data

        ' サービス区分とサービス項目に分割
        Dim serviceKindItem As String = model.GetValue(rowIndex, 0).ToString
        ' Column 0 holds kind and item joined by a hyphen, as written by SetServiceList and
        ' setList; for "12-3456", Substring(0, 2) gives "12" and Substring(3, 4) gives "3456". A
        ' text shorter than seven characters would throw here.
        Dim serviceKindCode As String = serviceKindItem.Substring(0, 2)
        Dim serviceItemCode As String = serviceKindItem.Substring(3, 4)

        ' Column 1 holds the start month in the Japanese form produced by ToJapaneseMonth; it is
        ' converted back to a Western date before it becomes part of the lookup key.
        startDate = DateUtil.ToDominicalDate(model.GetValue(rowIndex, 1).ToString, True)
        selectedServiceKindCode = serviceKindCode

        Try
            Dim manager As ServiceMasterController = New ServiceMasterController
            Dim service As CareService
            ' Enterprise rows are keyed by the insurer number from column 7, kind, item, start
            ' date and the name from column 2; care rows are keyed by kind, item and start date
            ' only.
            If isSelectedEnterpriseService() Then
                Dim hokensya As EnterpriseService = New EnterpriseService
                hokensya.SetInsuranceNo(model.GetValue(rowIndex, 7).ToString)
                hokensya.SetServiceKindCode(serviceKindCode)
                hokensya.SetServiceItemCode(serviceItemCode)
                hokensya.SetStartDate(startDate)
                hokensya.SetServiceName(model.GetValue(rowIndex, 2).ToString)
                service = manager.GetOneEnterpriseServiceMaster(hokensya)
                'ヘッダに保険者番号を表示する
                icmb_InsNo.Text = CType(service, EnterpriseService).GetInsuranceNo()
                ' After an enterprise record is loaded, the insurer combo, Clear and Kakutei are
                ' locked so the insurer cannot change during the edit; setEnterpriseDecide
                ' re-enables Clear when the edit is abandoned from the list.
                icmb_InsNo.Enabled = False
                btn_Clear.Enabled = False
                btn_Kakutei.Enabled = False
            Else
                service = manager.GetCareService(serviceKindCode, serviceItemCode, startDate)
            End If


            ' Skipped when the lookup throws; the error dialog is then shown and the update mode
            ' set above stays in effect.
            register.SetService(service)


        Catch ex As Solratra.Kani.Jigyosyo.Business.BusinessException
            Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowErrorDialog(ex)
        End Try

        Me.ResumeLayout()

    End Sub

    '戻る処理
    Private Sub btn_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Left.Click
        ' Saves the editor's content in a fixed order: reset the highlight colours, validate the
        ' insurer number, let the editor check its own fields against the list, then register or
        ' modify only if the editor reports CanRegist.
        Me.SuspendLayout()

        Try

            '全ての項目の背景色を元に戻す
            Dim register As IServiceRegister = Me.GetServiceRegister
            ' Colours are reset first so that a field highlighted by an earlier failed save does
            ' not stay pink after it has been corrected.
            register.SetAllControlBackColor(Color.White)
            '事業者サービスの場合　保険者番号の入力チェック
            checkHokenNo()

            ' The editor gets isNew, editting and the list model; whether saving goes ahead is
            ' decided afterwards by CanRegist.
            register.CheckData(isNew, editting, spr_List_Sheet1.Models.Data)


            If register.CanRegist() Then
                If isSelectedEnterpriseService() Then
                    ' Copies the insurer number into the editor before RegistEnterpriseService
                    ' assembles the record; checkHokenNo has already trimmed and validated it.
                    setHokenNo()
                    Me.RegistEnterpriseService()
                Else
                    Me.RegistCareService()
                End If

                ' Leaving update or insert mode clears editting and isNew, so later tab or row
                ' changes no longer prompt.
                Me.SetDefaultMode()

                ' Scrolls the list so that the row reselected by UpdateServiceList is visible.
                spr_List.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

            End If

        Catch ex As Solratra.Kani.Jigyosyo.UI.InvalidDataException
            ' The exception carries the message code, its parameters and, optionally, the control
            ' that failed; that control receives focus so the user can correct it.
            Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Solratra.Kani.Jigyosyo.Business.BusinessException
            Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowErrorDialog(ex)
        End Try

        Me.ResumeLayout()
    End Sub

    '☆☆プレビュー一覧　ﾀﾞﾌﾞﾙｸﾘｯｸイベント
    Private Sub spr_List_DoubleClick(ByVal sender As System.Object, _
                                  ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_List.CellDoubleClick
        ' A double-click on a header only moves focus to the list tab. On a data cell it acts like
        ' the select button and cancels the grid's own double-click handling.
        If e.ColumnHeader Then
            Me.ActiveControl = tab_List
        Else
            btn_Right_Click(sender, e)
            e.Cancel = True
        End If
    End Sub

    '☆☆プレビュー一覧　ｸﾘｯｸイベント
    Private Sub spr_List_Click(ByVal sender As System.Object, _
                                   ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_List.CellClick
        If e.ColumnHeader Then
            Me.ActiveControl = tab_List
            Return
        End If

        '編集中ならば破棄するかどうかたずねる
        If editting Then
            ' Only runs while editing. A Yes discards the edit and then selects the clicked row by
            ' hand; any other answer cancels the click, so the row being edited stays active.
            If Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes Then
                ' On the Alone and Fixed tabs the insurer stays decided, so setEnterpriseDecide
                ' re-enables the list, Clear and New after SetDefaultMode.
                If Me.getEnterpriseServiceType() = EnterpriseServiceType.KANRI OrElse Me.getEnterpriseServiceType() = EnterpriseServiceType.FIXED Then
                    Me.SetDefaultMode()
                    Me.setEnterpriseDecide()
                Else
                    Me.SetDefaultMode()
                End If

                spr_List_Sheet1.ClearSelection()
                spr_List_Sheet1.ActiveRowIndex = e.Row
                ' Selects columns 0 to 2 of the clicked row, the same range that SelectRow uses.
                spr_List_Sheet1.AddSelection(e.Row, 0, 1, 3)
                SetDeleteButtonEnabled(e.Row)
            Else
                e.Cancel = True
                Return
            End If

        End If
    End Sub

    ''' <summary>
    ''' Keeps the delete button in step with selection changes made by mouse or keyboard; an empty
    ''' sheet is ignored.
    ''' </summary>
    Private Sub spr_List_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_List.SelectionChanged
        If spr_List_Sheet1.RowCount <= 0 Then
            Return
        End If

        Dim rowIndex As Integer = e.Range.Row
        SetDeleteButtonEnabled(rowIndex)

    End Sub

    ''' <summary>
    ''' タブ移動しようとしたら制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tab_Service_Selecting(ByVal sender As System.Object, ByVal e As GrapeCity.Win.Containers.TabControlCancelEventArgs) Handles tab_Service.Selecting
        ' Both tab handlers ignore events until SetDisplayServiceTab sets loaded. The
        ' SelectedIndex = -1 reset done before that point therefore loads no list.
        If (Not loaded) Then
            Return
        End If
        ' GetSelectingServiceType maps only the four care tabs and returns NONE for the three Sogo
        ' tabs, which is why the Minashi check below tests the Tag instead.
        Dim serviceType As ServiceType = Me.GetSelectingServiceType(e)
        'インポート済みならば介護サービスと介護予防サービスのタブには移動できない
        If imported Then
            If serviceType = ServiceType.KAIGO OrElse serviceType = ServiceType.KAIGO_YOBO Then
                e.Cancel = True
                Return
            End If
        End If

        'インポート済みの場合総合事業（みなし事業所）タブでは登録、更新、削除が出来ない
        If (imported AndAlso e.TabPage.Tag.Equals("SogojigyoServiceMinashi")) Then
            ' Equals is called on the Tag directly, so every page added to tab_Service must have a
            ' Tag set.
            e.Cancel = True
        ElseIf editting Then
            ' Leaving a tab with an open edit needs a Yes to C002; SetDefaultMode then drops the
            ' edit before the new tab is shown.
            If Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes Then
                e.Cancel = False
                Me.SetDefaultMode()
            Else
                e.Cancel = True
                Return
            End If
        End If



    End Sub

    ''' <summary>
    ''' サービスタブの変化に伴う一覧のサービスタブの再描画
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tab_Service_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_Service.SelectedIndexChanged
        If (Not loaded) Then
            Return
        End If
        ' The handler detaches itself while the list and guide are rebuilt, so a selection change
        ' raised inside does not re-enter it; the Finally block re-attaches it even after a
        ' BusinessException has been shown.
        RemoveHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged

        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()
        Try
            Dim register As IServiceRegister = Me.GetServiceRegister()
            ' Clears the editor of the newly selected tab before the list is reloaded.
            register.ClearGrpTouroku()
            ' Sogo tabs load enterprise services by EnterpriseServiceType; the other tabs load
            ' care services by the editor's ServiceType.
            If isSelectedEnterpriseService() Then
                SetServiceList(getEnterpriseServiceType())
            Else
                SetServiceList(register.GetServiceType())
            End If
            ' The guide page is chosen from the editor's ServiceType; for SOGO, SetGuide refines
            ' the choice by the tab Tag.
            SetGuide(register.GetServiceType())

            ' サービスタブのヘッダ部分でもスクロールし表示される項目が異なるため オフセットを解除
            spr_List.SetViewportLeftColumn(0, 0)

            'エリア毎に使える表示項目にブレがあるため再度行う。
            searchAreaChange()
        Catch ex As Solratra.Kani.Jigyosyo.Business.BusinessException
            Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowErrorDialog(ex)

        Finally
            Me.Cursor = Cursors.Default
            Me.ResumeLayout()
            AddHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged

        End Try

    End Sub

    ''' <summary>
    ''' htmlファイルを設定する。
    ''' </summary>
    ''' <param name="serviceType"></param>
    ''' <remarks></remarks>
    Private Sub SetGuide(ByVal serviceType As Jigyosyo.Business.Master.TO.ServiceType)
        ' Points the embedded browser at a help page under the application's HTML directory. The
        ' directory string is joined directly to "Master/...", so it has to end with a path
        ' separator.
        Select Case serviceType

            Case ServiceType.KAIGO
                WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory & "Master/CareService.html")
            Case ServiceType.KAIGO_YOBO
                WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory & "Master/PreservationService.html")
            Case ServiceType.TIIKI_MITTYAKU
                WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory & "Master/CommunityService.html")
            Case ServiceType.TOKUBETU_KYUHU
                WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory & "Master/MunicipalityService.html")
            Case ServiceType.SOGO
                WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory & "Master/SogoService.html")

                ' For SOGO the general page is requested first and is then replaced by the page
                ' for the selected Sogo tab; a Tag that matches none of the three keeps the
                ' general page.
                Dim strTag As String = Me.tab_Service.SelectedTab.Tag
                If strTag = "SogojigyoServiceAlone" Then
                    WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory & "Master/SogoServiceAlone.html")
                ElseIf strTag = "SogojigyoServiceFixed" Then
                    WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory & "Master/SogoServiceFixed.html")
                ElseIf strTag = "SogojigyoServiceMinashi" Then
                    WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory & "Master/SogoServiceMinash.html")
                End If

        End Select
        ' Turning RegisterAsDropTarget off stops files that are dragged onto the browser from
        ' opening in it.
        WebBrowser.RegisterAsDropTarget = False

    End Sub

    ''' <summary>
    ''' ツールメニューを押した処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' Buttons are identified by position: 0 returns, 2 starts a new record and 3 deletes the
        ' active row; setEnterpriseDefault and setEnterpriseDecide toggle the same positions 2 and
        ' 3. Any other index does nothing.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)

            Case 0
                Me.DoReturn()
            Case 2
                CreateNewCareService()
            Case 3
                ' Only deletion is wrapped here, because DeleteCareService calls the controller
                ' without a handler of its own, while CreateNewCareService catches its own
                ' InvalidDataException.
                Try
                    DeleteCareService()
                Catch ex As Solratra.Kani.Jigyosyo.Business.BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try
        End Select
    End Sub


    '*****************************************
    'プライベートメソッド
    '*****************************************
    '規定のモードに設定する
    Private Sub SetDefaultMode()
        ' Returns to browsing: the list can be tabbed to again, the editor goes to its default
        ' state and the save button is disabled. Delete is not re-enabled here;
        ' SetDeleteButtonEnabled does that on the next selection or list load.
        spr_List.TabStop = True
        Me.GetServiceRegister().SetDefaultMode()
        btn_Left.Enabled = False
        editting = False
        isNew = False
        selectedServiceKindCode = String.Empty

        'オフセットを直す
        spr_List.SetViewportLeftColumn(0, 0)
    End Sub

    '更新モード
    Private Sub SetUpdateMode()
        ' Starts editing an existing row: the list leaves the tab order, delete is disabled, focus
        ' moves to the editor tab and save is enabled. editting True with isNew False makes the
        ' Regist methods modify rather than register.
        spr_List.TabStop = False
        tlb_btn_Delete.Enabled = False
        Me.ActiveControl = Me.tab_Service
        Me.GetServiceRegister().SetUpdateMode()
        btn_Left.Enabled = True
        editting = True
        isNew = False
    End Sub

    '新規追加モード
    Private Sub SetInsertMode()
        ' Works like SetUpdateMode except that isNew becomes True, so the next successful save
        ' registers a new record and then clears isNew.
        spr_List.TabStop = False
        tlb_btn_Delete.Enabled = False

        Me.ActiveControl = Me.tab_Service
        Me.GetServiceRegister().SetInsertMode()
        btn_Left.Enabled = True
        editting = True
        isNew = True
    End Sub

    ''' <summary>
    ''' サービスタブをセットする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDisplayServiceTab()

        ' IsImported is read once here and kept in imported for the tab and insurer checks
        ' elsewhere.
        Dim m As ServiceMasterController = New ServiceMasterController

        ' インポート済みかどうか
        imported = m.IsImported(False)

        '事業所種別によりタブの表示を変える。
        'サービスは、ログインしている事業所・保険者の切り替えによって変わるので、
        'ログインしている情報を取得する
        Dim mctrl As ServiceMasterDataController = New ServiceMasterDataController()
        Dim office As Office = DirectCast(mctrl.GetLoginOffice, Office)

        ' オフィス情報が取得できない場合は、全タイプのタブを表示する（現在ログイン中の利用者のみ操作可能）
        ' （オフィス情報が取得できない場合は保険財政共同安定化事業に設定されている場合）
        If (office Is Nothing) Then
            ' サービスタブをすべて表示
            Me.tab_Service.Controls.Add(Me.tab_CareService)
            ' All seven pages are added in this order, so the indexes are 0 CareService, 1
            ' PreservationService, 2 CommunityService, 3 MunicipalityService, 4 Minashi, 5 Alone
            ' and 6 Fixed.
            Me.tab_Service.Controls.Add(Me.tab_PreservationService)
            Me.tab_Service.Controls.Add(Me.tab_CommunityService)
            Me.tab_Service.Controls.Add(Me.tab_MunicipalityService)
            Me.tab_Service.Controls.Add(Me.tab_SogojigyoServiceMinashi)
            Me.tab_Service.Controls.Add(Me.tab_SogojigyoServiceAlone)
            Me.tab_Service.Controls.Add(Me.tab_SogojigyoServiceFixed)

            'タブコントロールのタブ遷移が所感と異なる場合があるので
            'タブが移動する前にタブを既定の場所には移動する
            Me.tab_Service.SelectedIndex = -1

            ' Setting loaded only after the -1 reset means the SelectedIndex assignment that
            ' follows is the first one that loads a list and guide.
            loaded = True

            ' When imported, index 2 (CommunityService) is selected because Selecting refuses
            ' indexes 0 and 1; the refused tabs are drawn in grey.
            If (imported) Then
                ' サービスなし
                Me.tab_CareService.ForeColor = Color.Gray
                Me.tab_PreservationService.ForeColor = Color.Gray
                Me.tab_SogojigyoServiceMinashi.ForeColor = Color.Gray
                Me.tab_Service.SelectedIndex = 2
            Else
                Me.tab_CareService.ForeColor = Color.Black
                Me.tab_PreservationService.ForeColor = Color.Black
                Me.tab_SogojigyoServiceMinashi.ForeColor = Color.Black
                Me.tab_Service.SelectedIndex = 0
            End If
            Me.tab_CommunityService.ForeColor = Color.Black
            Me.tab_MunicipalityService.ForeColor = Color.Black
            Me.tab_SogojigyoServiceAlone.ForeColor = Color.Black
            Me.tab_SogojigyoServiceFixed.ForeColor = Color.Black

            ' The four care tabs each take a quarter of the control width and the three Sogo tabs
            ' a third, less 2 pixels each; with a width of 600 that gives 148 and 198.
            Dim i As Integer = Me.tab_Service.Width \ 4 - 2
            Me.tab_CareService.Width = i
            Me.tab_PreservationService.Width = i
            Me.tab_CommunityService.Width = i
            Me.tab_MunicipalityService.Width = i

            i = Me.tab_Service.Width \ 3 - 2
            Me.tab_SogojigyoServiceAlone.Width = i
            Me.tab_SogojigyoServiceFixed.Width = i
            Me.tab_SogojigyoServiceMinashi.Width = i

            Me.tab_Service.SizeMode = GrapeCity.Win.Containers.TabSizeMode.FillToRight
        Else
            'サービスタブを削除
            If (office.GetBusinessOfficeType().Equals("4")) Then
                ' Office type "4" gets the municipality page and the three Sogo pages, at indexes
                ' 0 to 3.
                Me.tab_Service.TabPages.Add(Me.tab_MunicipalityService)
                Me.tab_Service.Controls.Add(Me.tab_SogojigyoServiceMinashi)
                Me.tab_Service.Controls.Add(Me.tab_SogojigyoServiceAlone)
                Me.tab_Service.Controls.Add(Me.tab_SogojigyoServiceFixed)

                Me.tab_Service.SelectedIndex = -1

                loaded = True

                'xtab_Serviceはタブの位置を固定化しているので
                '上記のSelectedIndex = -1はxtab_Serviceを緩和する為に必要な処理
                Me.tab_Service.SelectedIndex = 0


                Me.tab_MunicipalityService.ForeColor = Color.Black
                Me.tab_Service.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Normal
            Else
                ' Every other office type gets six pages without MunicipalityService: 0
                ' CareService, 1 PreservationService, 2 CommunityService, 3 Minashi, 4 Alone and 5
                ' Fixed.
                Me.tab_Service.TabPages.Add(Me.tab_CareService)
                Me.tab_Service.TabPages.Add(Me.tab_PreservationService)
                Me.tab_Service.TabPages.Add(Me.tab_CommunityService)
                Me.tab_Service.TabPages.Add(Me.tab_SogojigyoServiceMinashi)
                Me.tab_Service.TabPages.Add(Me.tab_SogojigyoServiceAlone)
                Me.tab_Service.TabPages.Add(Me.tab_SogojigyoServiceFixed)

                'タブコントロールのタブ遷移が所感と異なる場合があるので
                'タブが移動する前にタブを既定の場所には移動する
                Me.tab_Service.SelectedIndex = -1

                loaded = True

                'タブコントロールはタブの位置を固定化しているので
                '上記のSelectedIndex = -1はタブコントロールを緩和する為に必要な処理

                'タブコントロール内のタブのサイズ
                tab_Service.ItemSize = New Size(tab_Service.Width \ 3 - 2, tab_Service.ItemSize.Height)
                ' Fixed size mode makes every tab use ItemSize, whose width was just set to a
                ' third of the control width less 2 pixels.
                Me.tab_Service.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fixed

            End If
            ' This block also runs for office type "4", where SelectedIndex was already set to 0;
            ' when imported, the assignment of 2 moves the selection from MunicipalityService to
            ' the Alone page.
            If (imported) Then
                ' サービスなし
                Me.tab_CareService.ForeColor = Color.Gray
                Me.tab_PreservationService.ForeColor = Color.Gray
                Me.tab_SogojigyoServiceMinashi.ForeColor = Color.Gray
                Me.tab_Service.SelectedIndex = 2
            Else

                Me.tab_CareService.ForeColor = Color.Black
                Me.tab_PreservationService.ForeColor = Color.Black
                Me.tab_SogojigyoServiceMinashi.ForeColor = Color.Black
                Me.tab_Service.SelectedIndex = 0
            End If
            Me.tab_CommunityService.ForeColor = Color.Black
            Me.tab_MunicipalityService.ForeColor = Color.Black
            Me.tab_SogojigyoServiceAlone.ForeColor = Color.Black
            Me.tab_SogojigyoServiceFixed.ForeColor = Color.Black

        End If


    End Sub

    '戻る処理
    Private Sub DoReturn()

        '編集中ならば捨てるかどうかたずねる
        If editting Then
            ' Both paths notify the observers before Dispose, so they run while the control still
            ' exists; any answer other than Yes keeps the screen open with the edit intact.
            If Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes Then
                observable.NotifyMenu()
                Me.Dispose()
            Else
                Exit Sub
            End If
        Else
            observable.NotifyMenu()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' 新規サービス登録
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateNewCareService()


        ' Starts a new record in the current tab's editor. While editing, only an explicit No to
        ' C002 stops it; when not editing, the insurer combo is locked for the new record.
        Try
            If editting Then
                If Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.No Then
                    Return
                End If
            Else
                icmb_InsNo.Enabled = False

            End If
            ' SetInsertMode sets isNew, so the next successful save registers rather than
            ' modifies.
            SetInsertMode()
            Dim register As IServiceRegister = Me.GetServiceRegister()
            register.SetServiceKindData()
            editting = True

        Catch ex As Solratra.Kani.Jigyosyo.UI.InvalidDataException
            Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' 介護サービスの削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteCareService()
        ' Deletes the record behind the active row after a Yes to C003, building the same key that
        ' btn_Right_Click uses to load it.
        If Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog("C003") = System.Windows.Forms.DialogResult.Yes Then

            Dim rowIndex As Integer = spr_List_Sheet1.ActiveRowIndex
            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_List_Sheet1.Models.Data
            Dim cell As String = model.GetValue(rowIndex, 0).ToString

            If isSelectedEnterpriseService() Then

                Dim hokensya As EnterpriseService = New EnterpriseService
                ' Enterprise records also need the insurer number from column 7 and the name from
                ' column 2.
                hokensya.SetInsuranceNo(model.GetValue(rowIndex, 7).ToString)
                hokensya.SetServiceKindCode(cell.Substring(0, 2))
                hokensya.SetServiceItemCode(cell.Substring(3, 4))
                hokensya.SetStartDate(DateUtil.ToDominicalDate(model.GetValue(rowIndex, 1).ToString, True))
                hokensya.SetServiceName(model.GetValue(rowIndex, 2).ToString)

                Dim manager = New ServiceMasterController()
                manager.RemoveEnterpriseService(hokensya)
            Else
                Dim value As CareService = New CareService
                value.SetServiceKindCode(cell.Substring(0, 2))
                value.SetServiceItemCode(cell.Substring(3, 4))
                value.SetStartDate(DateUtil.ToDominicalDate(model.GetValue(rowIndex, 1).ToString, True))
                ' Care records are keyed by kind, item, start date and the current editor's
                ' ServiceType.
                value.SetServiceType(GetServiceRegister().GetServiceType())

                Dim manager = New ServiceMasterController()
                manager.RemoveCareService(value)
            End If
            ' Passing Nothing reloads the list for the current tab and selects row 0.
            UpdateServiceList(Nothing)

            'サービスマスタ画面が表示している保険者がその保険者に置き換われり
            '表示しているサービスの中で任意のサービスの内容が変わってしまうので
            'それを回避する
            If Me.icmb_InsNo.Visible Then
                ' Calling the Kakutei handler directly re-filters the reloaded list to the insurer
                ' number still in the combo; UpdateServiceList has already done the same for Alone
                ' and Fixed.
                btn_Kakutei_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 介護サービスの登録
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RegistCareService()
        ' AssembleCareService builds the record from the editor's fields. isNew picks
        ' RegistCareService or ModifyCareService, and UpdateServiceList then reloads the list and
        ' reselects the saved row by kind, item and start month.
        Dim value As CareService = Me.GetServiceRegister().AssembleCareService()
        Dim manager = New ServiceMasterController()

        If isNew Then
            manager.RegistCareService(value)
            isNew = False
        Else
            manager.ModifyCareService(value)
        End If

        Me.UpdateServiceList(value)

    End Sub

    ''' <summary>
    ''' サービスマスタの一覧を表示する
    ''' </summary>
    ''' <param name="serviceType"></param>
    ''' <remarks></remarks>
    Private Sub SetServiceList(ByVal serviceType As ServiceType)
        ' Fills the grid from GetCareServices for one care ServiceType.
        Dim controller As ServiceMasterController = New ServiceMasterController
        Dim list As IList = controller.GetCareServices(serviceType)

        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_List_Sheet1.Models.Data
        ' Setting RowCount to 0 before the new count drops every old row, so rows from a longer
        ' earlier list do not linger.
        model.RowCount = 0
        model.RowCount = list.Count
        For i As Integer = 0 To list.Count - 1
            Dim service As CareService = DirectCast(list(i), CareService)

            ' Columns are 0 kind-item, 1 start month, 2 name spanning column 3, 4 end month, and 5
            ' and 6 from the search configuration; these positions match the
            ' SERVICE_..._COLUMN_INDEX constants.
            model.SetValue(i, 0, service.GetServiceKindCode & "-" & service.GetServiceItemCode)
            model.SetValue(i, 1, (DateUtil.ToJapaneseMonth(service.GetStartDate)))
            model.SetValue(i, 2, service.GetServiceName)
            spr_List_Sheet1.Cells(i, 2).ColumnSpan = 2
            model.SetValue(i, 4, (DateUtil.ToJapaneseMonth(service.GetEndDate)))
            Dim searchService As ServiceSearchConfiguration = service.GetSearchConfiguration
            model.SetValue(i, 5, searchService.GetSyoguksn)
            model.SetValue(i, 6, searchService.GetFacilityType)
        Next

        ' With rows present, the first row is selected and the select and delete buttons follow
        ' it; an empty list disables both.
        If model.RowCount > 0 Then
            SelectRow(0)

            btn_Right.Enabled = True
            Me.SetDeleteButtonEnabled(0)
        Else
            btn_Right.Enabled = False
            tlb_btn_Delete.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' サービスマスタの一覧を表示する.
    ''' </summary>
    ''' <param name="serviceType"></param>
    ''' <remarks></remarks>
    Private Sub SetServiceList(ByVal serviceType As EnterpriseServiceType)
        ' Loads the enterprise services for one Sogo tab into serviceList, filtered by a category
        ' code set per type; only the Minashi tab shows the rows straight away.
        Dim controller As ServiceMasterController = New ServiceMasterController
        Dim serviceToBeSearched As New EnterpriseService

        ' The category codes "2", empty and "1" are passed to the controller as they stand; NONE
        ' sets no category.
        Select Case serviceType
            '保険者番号だけ指定
            Case EnterpriseServiceType.KANRI
                serviceToBeSearched.SetSogoServiceCategoryType("2")
            Case EnterpriseServiceType.FIXED
                serviceToBeSearched.SetSogoServiceCategoryType(String.Empty)
            Case EnterpriseServiceType.MINASI
                serviceToBeSearched.SetSogoServiceCategoryType("1")
        End Select

        Dim list As IList = controller.GetCareServices(serviceType, serviceToBeSearched)
        ' serviceList keeps the full, unfiltered result, so btn_Kakutei_Click can filter it by
        ' insurer without another query.
        serviceList = list
        ' Minashi rows also fill column 7 with the insurer number, which btn_Right_Click and
        ' DeleteCareService read back.
        If serviceType = EnterpriseServiceType.MINASI Then

            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_List_Sheet1.Models.Data
            model.RowCount = 0
            model.RowCount = list.Count
            For i As Integer = 0 To list.Count - 1
                Dim service As EnterpriseService = DirectCast(list(i), EnterpriseService)

                model.SetValue(i, 0, service.GetServiceKindCode & "-" & service.GetServiceItemCode)
                model.SetValue(i, 1, (DateUtil.ToJapaneseMonth(service.GetStartDate)))
                model.SetValue(i, 2, service.GetServiceName)
                spr_List_Sheet1.Cells(i, 2).ColumnSpan = 2
                model.SetValue(i, 4, (DateUtil.ToJapaneseMonth(service.GetEndDate)))
                Dim searchService As ServiceSearchConfiguration = service.GetSearchConfiguration
                model.SetValue(i, 5, searchService.GetSyoguksn)
                model.SetValue(i, 6, searchService.GetFacilityType)
                model.SetValue(i, 7, service.GetInsuranceNo())
            Next

            If model.RowCount > 0 Then
                SelectRow(0)

                btn_Right.Enabled = True
                Me.SetDeleteButtonEnabled(0)
            Else
                btn_Right.Enabled = False
                tlb_btn_Delete.Enabled = False
            End If
        Else
            ' Alone and Fixed start with an empty grid; rows appear only after an insurer is
            ' confirmed.
            Me.clearList()
        End If


        ' For Alone and Fixed the insurer combo is rebuilt from the numbers found in this list.
        If tab_Service.SelectedTab.Tag.Equals("SogojigyoServiceAlone") OrElse tab_Service.SelectedTab.Tag.Equals("SogojigyoServiceFixed") Then
            Me.setHokenshaList(list)
        End If
    End Sub

    ''' <summary>
    ''' サービス追加ボタンがクリックされたときの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateServiceList(ByVal service As CareService)
        ' Reloads the list for the current tab and then tries to reselect the given service;
        ' Nothing selects row 0.
        If isSelectedEnterpriseService() Then
            SetServiceList(getEnterpriseServiceType())
        Else
            SetServiceList(Me.GetServiceRegister.GetServiceType)
        End If


        '保険者番号を入力する画面で、タブ遷移が動作しない点を修正
        tab_List.SelectedIndex = 1


        ' For Alone and Fixed the reloaded grid is empty until it is filtered, so Kakutei runs
        ' with the combo's current insurer; its validation errors are shown and caught inside
        ' btn_Kakutei_Click.
        If getEnterpriseServiceType() = EnterpriseServiceType.KANRI OrElse getEnterpriseServiceType() = EnterpriseServiceType.FIXED Then
            btn_Kakutei_Click(Nothing, Nothing)
        End If

        ' サービスがnullの場合は先頭行を選択する
        If service Is Nothing Then
            SelectRow(0)
            Return
        End If

        ' 更新した項目を選択するためにリストより更新行を検索する
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_List_Sheet1.Models.Data
        ' A row matches when column 0 equals kind-hyphen-item and column 1 equals the start month
        ' in the same Japanese form used to fill it; kind "12" with item "3456" gives "12-3456".
        ' The first match is selected, and without a match the selection left by the reload stays.
        For i As Integer = 0 To model.RowCount - 1
            Dim serviceKindItem As String = model.GetValue(i, 0).ToString
            Dim startDate As String = model.GetValue(i, 1).ToString
            If serviceKindItem.Equals(service.GetServiceKindCode & "-" & service.GetServiceItemCode) And _
                    startDate.Equals(DateUtil.ToJapaneseMonth(service.GetStartDate)) Then

                SelectRow(i)
                SetDeleteButtonEnabled(i)

                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' 行上の項目を指定された行を選択する
    ''' </summary>
    ''' <param name="rowIndex"></param>
    ''' <remarks></remarks>
    Private Sub SelectRow(ByVal rowIndex As Integer)
        ' Clears the old selection, moves the active row and selects columns 0 to 2 of it: start
        ' column 0, one row, three columns.
        spr_List_Sheet1.ClearSelection()
        spr_List_Sheet1.ActiveRowIndex = rowIndex
        spr_List_Sheet1.AddSelection(rowIndex, 0, 1, 3)
    End Sub

    ''' <summary>
    ''' 行上の削除ボタンの可否をセットする
    ''' </summary>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Private Sub SetDeleteButtonEnabled(ByVal row As Integer)
        ' Only ever enables the delete button. A kind-item text shorter than the seven characters
        ' of "12-3456" leaves the button as it was.
        Dim code As String = spr_List_Sheet1.Cells(row, 0).Text
        If code.Length < 7 Then
            Return
        End If
        Dim serviceKindCode As String = code.Substring(0, 2)
        tlb_btn_Delete.Enabled = True
    End Sub

    ''' <summary>
    ''' Maps the selected page's Tag to its editor control. An unknown Tag returns Nothing and
    ''' callers use the result without a check, so every page added in SetDisplayServiceTab must
    ''' carry one of these seven Tags; Tag is compared as a string through implicit conversion.
    ''' </summary>
    Private Function GetServiceRegister() As IServiceRegister

        Dim strTag As String = Me.tab_Service.SelectedTab.Tag
        If strTag = "CareService" Then
            Return ctrl_CareService
        ElseIf strTag = "PreservationService" Then
            Return ctrl_PreventionService
        ElseIf strTag = "CommunityService" Then
            Return ctrl_CommunityService
        ElseIf strTag = "MunicipalityService" Then
            Return ctrl_MunicipalityService
        ElseIf strTag = "SogojigyoServiceMinashi" Then
            Return ctrl_SogojigyoServiceMinashi
        ElseIf strTag = "SogojigyoServiceAlone" Then
            Return ctrl_SogojigyoServiceAlone
        ElseIf strTag = "SogojigyoServiceFixed" Then
            Return ctrl_SogojigyoServiceFixed
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' イベント引数から選択されたタブの介護／支援の種別を返す
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectingServiceType(ByVal e As GrapeCity.Win.Containers.TabControlCancelEventArgs) As Jigyosyo.Business.Master.TO.ServiceType
        ' Reads the Tag of the page being selected rather than the current one, since Selecting
        ' fires before the change.
        Select Case CStr(e.TabPage.Tag)
            Case "CareService"
                Return Business.Master.TO.ServiceType.KAIGO
            Case "PreservationService"
                Return Business.Master.TO.ServiceType.KAIGO_YOBO
            Case "CommunityService"
                Return Business.Master.TO.ServiceType.TIIKI_MITTYAKU
            Case "MunicipalityService"
                Return Business.Master.TO.ServiceType.TOKUBETU_KYUHU
        End Select

        '無し
        Return ServiceType.NONE
    End Function

    ''' <summary>
    ''' 終了要求を処理する
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        '登録中なら終了してよいか否かを尋ねて状況を復帰させる
        If editting Then
            ' Only prompts while an edit is open and the close was not an Application.Exit call; a
            ' No to C004 cancels the close, and any other answer lets it continue.
            If e.CloseReason <> System.Windows.Forms.CloseReason.ApplicationExitCall Then
                If Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog("C004") = System.Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' サービスタブの変更に伴い表示項目を変更する.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub searchAreaChange()

        '保険タブを選択
        Dim flag As Boolean

        ' flag is True only for Alone and Fixed, the tabs that have an insurer area; an unknown
        ' Tag leaves it False.
        Dim strTag As String = Me.tab_Service.SelectedTab.Tag
        If strTag = "CareService" OrElse strTag = "PreservationService" OrElse strTag = "CommunityService" OrElse strTag = "MunicipalityService" OrElse strTag = "SogojigyoServiceMinashi" Then
            flag = False
        ElseIf strTag = "SogojigyoServiceAlone" OrElse strTag = "SogojigyoServiceFixed" Then
            flag = True
        End If

        If flag Then
            'サービスリストのエリア表示位置を変更 
            Me.spr_List.Location = New System.Drawing.Point(3, 86)
            Me.spr_List.Size = New System.Drawing.Size(259, 443)
            '事業者サービスの表示
            Me.lbl_InsNo.Visible = True
            Me.icmb_InsNo.Visible = True
            Me.lbl_InsName.Visible = True
            Me.ied_InsName.Visible = True
            Me.btn_Clear.Visible = True
            Me.btn_Kakutei.Visible = True
            icmb_InsNo.SelectedIndex = -1
            'コンボで操作後、必ず直接入力をする場合は　↓の一文が必要
            icmb_InsNo.Text = String.Empty
            ied_InsName.Text = String.Empty

            ' Disables the list and the New and Delete buttons until an insurer is confirmed.
            setEnterpriseDefault()

        Else
            'サービスリストのエリア表示位置を元に戻す
            Me.spr_List.Location = New System.Drawing.Point(3, 6)
            Me.spr_List.Size = New System.Drawing.Size(259, 523)
            '介護サービスの表示 
            Me.lbl_InsNo.Visible = False
            Me.icmb_InsNo.Visible = False
            Me.lbl_InsName.Visible = False
            Me.ied_InsName.Visible = False
            Me.btn_Clear.Visible = False
            Me.btn_Kakutei.Visible = False
            ' Enables the list and New, and enables Delete only when there are rows.
            setCareserviceDefault()



        End If
        'エリア入れ替え初期表示　背景色設定


        '背景色は　ＷＨＩＴＥと想定
        Me.icmb_InsNo.BackColor = Color.White

    End Sub


#Region "事業者サービス"

    '判断　選択されたタブが　事業者サービスかを表す
    Private Function isSelectedEnterpriseService() As Boolean

        ' True for the three Sogo tabs. Unlike getEnterpriseServiceType, this reads SelectedTab
        ' without a null check, so a tab must be selected.
        Dim strTag As String = Me.tab_Service.SelectedTab.Tag
        If strTag = "CareService" OrElse strTag = "PreservationService" OrElse strTag = "CommunityService" OrElse strTag = "MunicipalityService" Then
            Return False
        ElseIf strTag = "SogojigyoServiceAlone" OrElse strTag = "SogojigyoServiceFixed" OrElse strTag = "SogojigyoServiceMinashi" Then
            Return True
        End If
        Return False

    End Function

    '判断　事業者サービスの場合　その詳細は
    '独自・定額定率・みなしか　を表す
    Private Function getEnterpriseServiceType() As EnterpriseServiceType

        ' Returns NONE when no tab is selected or a care tab is selected, so comparisons against
        ' KANRI, FIXED or MINASI are False in those cases.
        If Not tab_Service.SelectedTab Is Nothing Then
            Dim strTag As String = Me.tab_Service.SelectedTab.Tag
            If strTag = "SogojigyoServiceAlone" Then
                Return EnterpriseServiceType.KANRI
            ElseIf strTag = "SogojigyoServiceFixed" Then
                Return EnterpriseServiceType.FIXED
            ElseIf strTag = "SogojigyoServiceMinashi" Then
                Return EnterpriseServiceType.MINASI
            End If
            Return EnterpriseServiceType.NONE
        End If

        Return EnterpriseServiceType.NONE


    End Function

    ''' <summary>
    ''' 事業者サービスの登録
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RegistEnterpriseService()
        ' The assembled record is cast to EnterpriseService, so the Sogo editors must return one.
        Dim value As Jigyosyo.Business.Master.TO.Service = Me.GetServiceRegister().AssembleCareService()
        Dim manager = New ServiceMasterController()

        If isNew Then
            manager.RegistEnterpriseService(DirectCast(value, EnterpriseService))
            isNew = False
        Else
            ' For a modification the insurer number is copied from the editor's insuranceNo field,
            ' which setHokenNo filled during the save.
            Dim enterprise As EnterpriseService = DirectCast(value, EnterpriseService)
            enterprise.SetInsuranceNo(DirectCast(GetServiceRegister(), SogojigyoServiceControl).insuranceNo)
            manager.ModifyEnterpriseService(enterprise)
        End If

        ' The saved record is passed on so that UpdateServiceList can reselect its row after
        ' Kakutei has re-filtered the list.
        Me.UpdateServiceList(value)

    End Sub

    ''' <summary>
    ''' 一覧に出てから、保険者コンボの内容がある程度アルファベットソートされる必要がある！！
    ''' </summary>
    ''' <param name="serviesList"></param>
    ''' <remarks></remarks>
    Private Sub setHokenshaList(ByVal serviesList As IList)
        Dim m As ServiceMasterController

        ' Collects distinct insurer numbers from the list, skipping the constant that setHokenNo
        ' assigns on the Minashi tab, and sorts them before refilling the combo; the numbers
        ' 222222, 111111 and 222222 give a combo with 111111 then 222222.
        Dim insuranceList As ArrayList = New ArrayList()

        For i As Integer = 0 To serviesList.Count - 1
            Dim service As EnterpriseService = DirectCast(serviesList.Item(i), EnterpriseService)
            If Not insuranceList.Contains(service.GetInsuranceNo()) AndAlso _
                    Not service.GetInsuranceNo().Equals("000000") Then
                insuranceList.Add(service.GetInsuranceNo())

            End If
        Next

        Me.icmb_InsNo.Items.Clear()
        insuranceList.Sort()

        For Each element As Object In insuranceList

            Me.icmb_InsNo.Items.Add(element.ToString())
        Next


        ' The insurer entity list is reloaded on every call; the combo's TextChanged handler looks
        ' up names in it.
        m = New ServiceMasterController

        Me.insuranceEntityList = m.GetSingleInsurances()
    End Sub


    ''' <summary>
    ''' Nothing until setHokenshaList first runs, and until then the name lookup does nothing.
    ''' </summary>
    Private insuranceEntityList As IList

    ''' <summary>
    ''' 対応する名称が画面に表示しているコードと複数件一致するケースは今後発生しない予定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_InsNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icmb_InsNo.TextChanged
        ' Runs on every text change, including typing, not only when an item is picked from the
        ' list. An exact match gives the first insurer name found and no match empties the name
        ' box, while empty text leaves the name box unchanged.
        If insuranceEntityList Is Nothing Then
            Return
        End If

        ' LINQは2008環境のものを使うとする。
        Dim currentNo = icmb_InsNo.Text

        If currentNo.Equals(String.Empty) Then
            Return
        End If

        ' The query casts each element of the untyped IList to Insurance, and ToList yields the
        ' matching names.
        Dim entitylist2 As IList = (From o In insuranceEntityList Where DirectCast(o, Insurance).GetInsuranceNo() = currentNo Select DirectCast(o, Insurance).GetInsuranceName()).ToList

        If entitylist2.Count > 0 Then
            ied_InsName.Text = entitylist2(0).ToString()

        Else
            ied_InsName.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' 保険者選択　決定
    ''' エリア内　リスト情報　更新　及び　項目データ　訂正
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        Try
            ' Validation comes first, so an invalid number shows its message and focuses the
            ' combo, and the list and controls stay as they were.
            checkHokenNo()

            ' Filters the cached serviceList by an exact match on the combo text that checkHokenNo
            ' has trimmed; no match shows an empty grid.
            Dim viewList As IList = (From o In serviceList Where DirectCast(o, EnterpriseService).GetInsuranceNo() = icmb_InsNo.Text).ToList()

            ' setEnterpriseDecide locks the insurer choice and enables the list and New before
            ' setList fills the rows and sets the select and delete buttons.
            setEnterpriseDecide()
            setList(viewList)
        Catch ex2 As Solratra.Kani.Jigyosyo.UI.InvalidDataException
            Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog(ex2.GetCode, ex2.GetParams)
            If ex2.GetControl IsNot Nothing Then
                ex2.GetControl.Focus()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' クリア　ボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click

        ' While editing, this needs a Yes to C002. The insurer is then forgotten, the grid is
        ' emptied and the screen returns to the state it has before an insurer is chosen.
        If editting Then
            If Solratra.Kani.Jigyosyo.UI.MessageBoxViewer.ShowDialog("C002") <> System.Windows.Forms.DialogResult.Yes Then
                Return
            End If

        End If

        icmb_InsNo.Text = ""
        ied_InsName.Text = ""

        Me.clearList()

        setEnterpriseDefault()

        editting = False
    End Sub

    ''' <summary>
    ''' Latest unfiltered result of SetServiceList for a Sogo tab; btn_Kakutei_Click filters it.
    ''' </summary>
    Private serviceList As IList


    ''' <summary>
    ''' Uses the same column layout as the Minashi branch of SetServiceList, including the insurer
    ''' number in column 7, but for a list that is already filtered.
    ''' </summary>
    Private Sub setList(ByVal services As IList)

        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_List_Sheet1.Models.Data
        model.RowCount = 0
        model.RowCount = services.Count
        For i As Integer = 0 To services.Count - 1
            Dim service As EnterpriseService = DirectCast(services(i), EnterpriseService)

            model.SetValue(i, 0, service.GetServiceKindCode & "-" & service.GetServiceItemCode)
            model.SetValue(i, 1, (DateUtil.ToJapaneseMonth(service.GetStartDate)))
            model.SetValue(i, 2, service.GetServiceName)
            spr_List_Sheet1.Cells(i, 2).ColumnSpan = 2
            model.SetValue(i, 4, (DateUtil.ToJapaneseMonth(service.GetEndDate)))
            Dim searchService As ServiceSearchConfiguration = service.GetSearchConfiguration
            model.SetValue(i, 5, searchService.GetSyoguksn)
            model.SetValue(i, 6, searchService.GetFacilityType)
            model.SetValue(i, 7, service.GetInsuranceNo())

        Next

        If model.RowCount > 0 Then
            SelectRow(0)

            btn_Right.Enabled = True
            Me.SetDeleteButtonEnabled(0)
        Else
            btn_Right.Enabled = False
            tlb_btn_Delete.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Insurance.ValidateInsuranceNo reports a bad number with InvalidInsuranceNoException, which
    ''' is turned into InvalidDataException N013 carrying the combo, so the callers' handlers can
    ''' focus it.
    ''' </summary>
    Private Sub CheckDigit()
        Try

            Insurance.ValidateInsuranceNo(icmb_InsNo.Text)
            icmb_InsNo.BackColor = Color.White
        Catch ex As InvalidInsuranceNoException
            ' N013	≪入力チェック≫≪警告≫上記
            icmb_InsNo.BackColor = Color.Pink
            Throw New Solratra.Kani.Jigyosyo.UI.InvalidDataException("N013", icmb_InsNo)
        End Try



    End Sub

    '事業者サービスの場合　保険者番号の入力チェック
    Private Sub checkHokenNo()
        ' Validates the insurer number only for the Alone and Fixed tabs; the Minashi tab skips
        ' validation and only gets its fixed number through setHokenNo at the end.
        If isSelectedEnterpriseService() Then
            If getEnterpriseServiceType() = EnterpriseServiceType.MINASI Then
                '更新や削除などの場合　保険者選択部品は表示されている
                'だけであって操作はできない

            Else

                '保険者選択エリア　表示の場合
                'でも値は保持されているはず！
                icmb_InsNo.Text = icmb_InsNo.Text.Trim()
                ' AndAlso binds tighter than OrElse, so this reads (imported AndAlso KANRI) OrElse
                ' FIXED: the W073 check for an empty number applies on Fixed always and on Alone
                ' only after import.
                If imported = True AndAlso getEnterpriseServiceType() = EnterpriseServiceType.KANRI OrElse getEnterpriseServiceType() = EnterpriseServiceType.FIXED Then
                    If icmb_InsNo.Text.Equals(String.Empty) Then
                        'W073	≪入力チェック≫≪警告≫事業者サービスが行政による定型サービスの場合に、保険者番号を入　力してください。
                        icmb_InsNo.BackColor = Color.Pink
                        Throw New Solratra.Kani.Jigyosyo.UI.InvalidDataException("W073", icmb_InsNo)
                    Else
                        icmb_InsNo.BackColor = Color.White
                    End If
                End If
                ' Runs after the trim, so " 123456 " passes as six characters; an empty number
                ' that skipped W073 fails here with N003.
                If icmb_InsNo.Text.Length <> 6 Then
                    ' N003	≪入力チェック≫≪警告≫桁数=6　チェック　NG　上記
                    icmb_InsNo.BackColor = Color.Pink
                    Throw New Solratra.Kani.Jigyosyo.UI.InvalidDataException("N003", icmb_InsNo)
                Else
                    icmb_InsNo.BackColor = Color.White
                End If

                ' Only a six-character number reaches the check-digit test, and only a number that
                ' passes it is stored in the editor.
                CheckDigit()
                setHokenNo()
            End If
        End If

        If getEnterpriseServiceType() = EnterpriseServiceType.MINASI Then
            setHokenNo()
        End If

    End Sub

    ''' <summary>
    ''' 保険者番号をデータ(ser)に格納する.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setHokenNo()
        ' The editor of each Sogo tab is cast to SogojigyoServiceControl. Minashi always stores
        ' the fixed number, and the other two tabs store the combo text.
        If Me.tab_Service.SelectedTab.Tag.Equals("SogojigyoServiceMinashi") Then
            DirectCast(GetServiceRegister(), SogojigyoServiceControl).insuranceNo = "000000"
        Else
            DirectCast(GetServiceRegister(), SogojigyoServiceControl).insuranceNo = Me.icmb_InsNo.Text
        End If
    End Sub


    ''' <summary>
    ''' サービスタブが表示している状態を初期化する.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub clearHokenNo()

        '表示状態
        'コンボ有効
        Me.icmb_InsNo.Enabled = True
        icmb_InsNo.Text = String.Empty
        '選択されてない状態
        icmb_InsNo.SelectedIndex = -1
        ied_InsName.Text = String.Empty

        btn_Clear.Enabled = True
        btn_Kakutei.Enabled = True
    End Sub

    ''' <summary>
    ''' サービスタブが表示する状態を初期表示状態(事業者サービス)にする.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setEnterpriseDefault()
        '事業者サービス　初期表示　共通部分
        SetDefaultMode()

        '基本状態
        Me.icmb_InsNo.Enabled = True
        ' Before an insurer is confirmed, only the combo and Kakutei can be used; Clear, the list,
        ' select, save, New and Delete are all off. SetDefaultMode has already dropped any open
        ' edit without a prompt, so callers ask first.
        Me.btn_Kakutei.Enabled = True
        Me.btn_Clear.Enabled = False

        Me.spr_List.Enabled = False
        Me.btn_Right.Enabled = False
        Me.btn_Left.Enabled = False
        Me.tlb_Menu.Buttons(2).Enabled = False      '新規で登録
        Me.tlb_Menu.Buttons(3).Enabled = False      '削除
        Dim register As IServiceRegister = GetServiceRegister()
        register.ClearGrpTouroku()
    End Sub

    ''' <summary>
    ''' サービスタブが表示する状態を初期表示状態(介護サービス)にする.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setCareserviceDefault()
        '介護サービス　初期表示　共通部分
        Me.spr_List.Enabled = True
        ' The care tabs need no insurer, so the list and New are always enabled; Delete follows
        ' whether the reloaded grid has rows.
        Me.tlb_Menu.Buttons(2).Enabled = True       '新規で登録

        If Me.spr_List_Sheet1.Models.Data.RowCount > 0 Then
            Me.tlb_Menu.Buttons(3).Enabled = True       '削除
        Else
            Me.tlb_Menu.Buttons(3).Enabled = False      '削除
        End If

    End Sub
    ''' <summary>
    '''　事業者向け　選択状態
    '''選択対象のコンボボックスは決定している場合
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setEnterpriseDecide()

        '事業者サービス　選択後　決定後
        Me.icmb_InsNo.Enabled = False
        ' Once an insurer is confirmed, the choice is locked with the combo and Kakutei off and
        ' can only be undone with Clear; save stays off until SetUpdateMode or SetInsertMode turns
        ' it on.
        Me.btn_Kakutei.Enabled = False
        Me.btn_Clear.Enabled = True
        Me.spr_List.Enabled = True
        Me.btn_Right.Enabled = True
        Me.btn_Left.Enabled = False

        Me.tlb_Menu.Buttons(2).Enabled = True       '新規で登録


    End Sub

    ''' <summary>
    ''' 行政2/共同内にある表が持つリストを空にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub clearList()
        ' Only empties the grid; the select and delete buttons are left as they are.
        Me.spr_List_Sheet1.Models.Data.RowCount = 0

    End Sub

#End Region


End Class
End Namespace
