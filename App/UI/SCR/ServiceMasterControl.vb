' Maintains service unit master records: a tab control picks the service category, each tab page
' holds a register control (IServiceRegister) that shows and edits one record, and the grid
' spr_List lists the records of the current tab. Show stores the observer, common info and
' reference mode. Load builds the tabs through SetDisplayServiceTab, and the loaded flag lets the
' tab events work from then on. Each tab change reloads the list (SetServiceList) and switches the
' layout (searchAreaChange); the edit, new and copy actions set the shared flags editting, isNew
' and isCopy, which btn_Left_Click reads when it saves through ServiceMasterController. On the
' Sogojigyo Alone and Fixed tabs an insurer number must be decided with btn_Kakutei before any
' rows appear, and oldSelectedTab records which tab's register SetDefaultMode resets.
Imports UI.Hlp
Imports Business
Imports Business.Master
Imports Business.Master.TO
Imports Business.Ledger
Imports Business.Ledger.MInsurance
Imports Business.Ledger.MInsurance.TO
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Controller.Master
Imports Util
Imports UI.MNU191110
Imports UI.SCR.SogojigyoServiceControl
Namespace UI.SCR
Partial Public Class ServiceMasterControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

    '
    ' 単位数マスタサービスコントロール
    '
    ' 作成日時 2011/11/1
    ' 
    ' 修正履歴 2013/02/07 グレースケール対応にて記述を変更


    ''' <summary>オブザーバー（通知先）</summary>
    Private observable As UIObservable = New UIObservable

    ''' <summary>True once the tabs are built. Tab events are skipped until then.</summary>
    Private loaded As Boolean = False

    ''' <summary>
    ''' Set in SetDisplayServiceTab from IsImported(False). When True, the Alone tab is selected at
    ''' start, tab_Service_Selecting blocks four tabs, tab_Service_DrawItem draws those four in
    ''' gray, CopyNewCareService may show IK0006, and checkHokenNo reads it in its required-input
    ''' check.
    ''' </summary>
    Private imported As Boolean = False

    ''' <summary>更新中であるかを表すフラグ</summary>
    Private editting As Boolean = False

    ''' <summary>新規作成中であるかを表すフラグ</summary>
    Private isNew As Boolean = False

    ''' <summary>複写作成中であるかを表すフラグ</summary>
    Private isCopy As Boolean = False

    ''' <summary>登録対象のサービス種別</summary>
    Private selectedServiceKindCode As String = String.Empty

    ''' <summary>
    ''' Column positions in spr_List. Columns 0 (code "KK-IIII"), 1 (start month) and 2 (name) are
    ''' addressed by literal index elsewhere. SERVICE_HOKENNO is filled only by the enterprise list
    ''' fillers and is read back when an enterprise row is edited, copied or deleted.
    ''' </summary>
    Public Const SERVICE_ENDDATE_COLUMN_INDEX As Integer = 4
    Public Const SERVICE_SYOGUKSN_COLUMN_INDEX As Integer = 5
    Public Const SERVICE_FACILITY_TYPE_COLUMN_INDEX As Integer = 6
    Public Const SERVICE_HOKENNO As Integer = 7
    Public Const SERVICE_TOKUTEISYOGUKSN_COLUMN_INDEX As Integer = 8

    ''' <summary>
    ''' Recently used insurers from GetRecentInsurances, stored by setHokenshaList.
    ''' icmb_InsNo_TextChanged looks up insurer names here and does nothing while this is still
    ''' Nothing.
    ''' </summary>
    Private insuranceEntityList As IList
    ''' <summary>
    ''' Holds the unfiltered result of the enterprise SetServiceList overload only, because the
    ''' ServiceType overload uses a local of the same name. btn_Kakutei_Click filters this list by
    ''' insurer number, so it must be filled before an insurer can be decided.
    ''' </summary>
    Private serviceList As IList

    ''' <summary>
    ''' Either the CommonInfo passed to Show or a new one. Load writes the screen name and reference
    ''' flag into it before building the window title.
    ''' </summary>
    Private screenCommonInfo As CommonInfo
    ''' <summary>
    ''' Reference (view-only) mode. It hides the editing toolbar buttons and btn_Left, keeps the
    ''' register out of update mode, skips the discard prompts when editing ends, and makes closing
    ''' return to perForm.
    ''' </summary>
    Private isReference As Boolean = False

    ''' <summary>選択されていたタブ</summary>
    Private oldSelectedTab As String = String.Empty

    ''' <summary>
    ''' The form passed to Show. In reference mode, closing restores it to a normal window and
    ''' brings it to the front.
    ''' </summary>
    Private perForm As System.Windows.Forms.Form

    ' 総合事業のサービスコントロールは、２重の初期化を避けるため「定義＋初期化」を行う。
    Friend WithEvents ctrl_SogojigyoServiceMinashi As SogojigyoServiceControl = New SogojigyoServiceControl(EnterpriseServiceType.みなし)
    ''' <summary>
    ''' setHokenNo and RegistEnterpriseService cast the current register to SogojigyoServiceControl
    ''' to write or read insuranceNo, so those paths work only while one of these three tabs is
    ''' selected.
    ''' </summary>
    Friend WithEvents ctrl_SogojigyoServiceAlone As SogojigyoServiceControl = New SogojigyoServiceControl(EnterpriseServiceType.独自)
    Friend WithEvents ctrl_SogojigyoServiceFixed As SogojigyoServiceControl = New SogojigyoServiceControl(EnterpriseServiceType.定率定額)


    ''' <summary>
    '''共通部 表示時処理
    ''' </summary>
    ''' <param name="observer">オブザーバー</param>
    ''' <remarks></remarks>
    Public Overloads Sub Show(ByVal observer As IUIObserver, ByVal commInfo As CommonInfo, ByVal form As System.Windows.Forms.Form)
        '親FORM自動クリア時に、クリア出来るように参照渡し
        observable.AddObserver(observer)
        ' A missing commInfo is replaced here, so Load can set GamenName and IsReference without a
        ' null check.
        screenCommonInfo = If(commInfo, New CommonInfo())
        perForm = form

        ' Reference mode is on only when commInfo is given and its IsReference is True. Every
        ' other case sets it back to False.
        If (Not (IsNothing(commInfo))) AndAlso commInfo.IsReference Then
            isReference = commInfo.IsReference
        Else
            isReference = False
        End If
        ' デフォルト用メソッドをコールし、オーバーライドされたShowメソッドを呼び出す
        MyBase.Show()
    End Sub

    Public Sub New()
        InitializeComponent()
        tab_SogojigyoServiceMinashi.SuspendLayout()
        tab_SogojigyoServiceAlone.SuspendLayout()
        tab_SogojigyoServiceFixed.SuspendLayout()

        tab_SogojigyoServiceMinashi.ResumeLayout(False)
        tab_SogojigyoServiceAlone.ResumeLayout(False)
        tab_SogojigyoServiceFixed.ResumeLayout(False)

        ' Each enterprise control is attached to its own tab page in code, at the page origin with
        ' a 600x500 size and the same background colour and font as the rest of the screen.
        ' TabIndex 0 makes it the first stop inside its page.
        tab_SogojigyoServiceMinashi.Controls.Add(ctrl_SogojigyoServiceMinashi)
        Me.ctrl_SogojigyoServiceMinashi.BackColor = System.Drawing.Color.FromArgb(250, 240, 183)
        Me.ctrl_SogojigyoServiceMinashi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_SogojigyoServiceMinashi.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_SogojigyoServiceMinashi.Name = "ctrl_SogojigyoServiceMinashi"
        Me.ctrl_SogojigyoServiceMinashi.Size = New System.Drawing.Size(600, 500)
        Me.ctrl_SogojigyoServiceMinashi.TabIndex = 0

        tab_SogojigyoServiceAlone.Controls.Add(ctrl_SogojigyoServiceAlone)
        Me.ctrl_SogojigyoServiceAlone.BackColor = System.Drawing.Color.FromArgb(250, 240, 183)
        Me.ctrl_SogojigyoServiceAlone.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_SogojigyoServiceAlone.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_SogojigyoServiceAlone.Name = "ctrl_SogojigyoServiceAlone"
        Me.ctrl_SogojigyoServiceAlone.Size = New System.Drawing.Size(600, 500)
        Me.ctrl_SogojigyoServiceAlone.TabIndex = 0

        tab_SogojigyoServiceFixed.Controls.Add(ctrl_SogojigyoServiceFixed)
        Me.ctrl_SogojigyoServiceFixed.BackColor = System.Drawing.Color.FromArgb(250, 240, 183)
        Me.ctrl_SogojigyoServiceFixed.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_SogojigyoServiceFixed.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_SogojigyoServiceFixed.Name = "ctrl_SogojigyoServiceFixed"
        Me.ctrl_SogojigyoServiceFixed.Size = New System.Drawing.Size(600, 500)
        Me.ctrl_SogojigyoServiceFixed.TabIndex = 0
    End Sub

#Region "画面制御イベント"
    ''' <summary>
    ''' フォームロード時処理
    ''' </summary>
    ''' <param name="sender">FROMイベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub ServiceMasterControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Connects the grid's row validation to spr_List_RowValidating. The lambda passed in
        ' selects the given row and disables Delete; when it runs is decided by GridRowValidation.
        GridRowValidation.Attach(spr_List, AddressOf spr_List_RowValidating, Sub(row As Integer)
                                                                                SelectRow(row)
                                                                                tlb_btn_Delete.Enabled = False
                                                                            End Sub)
        ' Both values must be in place before SetTitle reads screenCommonInfo, because the title
        ' depends on the screen name and on reference mode.
        screenCommonInfo.GamenName = FormName.FormName_SCR
        screenCommonInfo.IsReference = isReference
        Me.Text = SetFormTitle.SetTitle(screenCommonInfo)
        SetFormHelp.SetFormHelp(Me, Me.ToolStripMenuItem)

        ' In reference mode btn_Right is relabelled, the register button and every editing toolbar
        ' button are hidden, and the reference title and remarks labels replace the normal title.
        If isReference Then
            btn_Right.Text = "参照"
            btn_Left.Visible = False
            lbl_TitleSansyou.Visible = True
            lbl_Remarks.Visible = True
            lbl_Title.Visible = False
            tlb_sep_Sep.Visible = False
            ToolBarButton1.Visible = False
            tlb_btn_New.Visible = False
            tlb_btn_Fukusya.Visible = False
            ToolBarButton2.Visible = False
            tlb_btn_Delete.Visible = False

            ' Centres the form in the working area and then shifts it 50 pixels right and down.
            ' For example, a width of 1920 and a form width of 800 give (1920 - 800) / 2 + 50 =
            ' 610. CInt rounds a half to even, so a difference of 1121 gives 560 before the
            ' offset.
            Dim leftPosition As Integer = CInt((System.Windows.Forms.SystemInformation.WorkingArea.Width - Me.Size.Width) / 2) + 50
            Dim topPosition As Integer = CInt((System.Windows.Forms.SystemInformation.WorkingArea.Height - Me.Size.Height) / 2) + 50

            ' Manual start position keeps the Location computed above from being replaced by
            ' another start position setting.
            Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            Me.Location = New Point(leftPosition, topPosition)
        End If

        ' The handlers are detached while every page is removed, so emptying the control runs no
        ' tab logic. They are reattached before SetDisplayServiceTab, which needs them to fire
        ' once loaded becomes True.
        RemoveHandler tab_Service.Selecting, AddressOf tab_Service_Selecting
        RemoveHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged
        tab_Service.Controls.Clear()
        AddHandler tab_Service.Selecting, AddressOf tab_Service_Selecting
        AddHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged

        ' Adds the pages allowed for the login office and selects the first tab. The list for that
        ' tab is loaded through tab_Service_SelectedIndexChanged.
        SetDisplayServiceTab()

        ' [opt]選択にはコメントを必ずつける
        ToolTip1.SetToolTip(Me.icmb_InsNo, "初めて登録する保険者の場合は直接入力")
    End Sub

    ''' <summary>
    ''' 「編集」ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender">参照イベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Right.Click
        ' Handles the edit (or view) button: leave any edit in progress, check for claim records,
        ' switch to update mode, then load the selected record into the current tab's register.
        Me.SuspendLayout()
        ' If an edit is already in progress, it is dropped silently in reference mode. Otherwise
        ' QKC002 must be answered Yes before the claim check runs.
        If (editting) Then
            If isReference Then
                SetUpdateMode()
            Else
                If MessageBoxViewer.ShowDialog("QKC002") <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If

                ' GetHasUntransmission looks up claim records for the selected row's code and
                ' period and reports the result as a code string; "3" stops the edit.
                Dim no As String = GetHasUntransmission("WKW096")
                If "3".Equals(no) Then
                    Exit Sub
                End If

                SetUpdateMode()
            End If
        Else

            If Not isReference Then
                Dim no As String = GetHasUntransmission("WKW096")
                If "3".Equals(no) Then
                    Exit Sub
                End If
            End If

            SetUpdateMode()
        End If
        ' SetServiceKindData is called on the register before SetService fills it with the chosen
        ' record.
        Dim register As IServiceRegister = GetServiceRegister()
        register.SetServiceKindData()
        ' A selected row is required, because SelectedRows(0) is read without a count check.
        ' SetServiceList disables this button when the list is empty.
        Dim selectedRowIndex As Integer = spr_List.SelectedRows(0).Index
        Dim selectedKindItemCode As String = spr_List.Rows(selectedRowIndex).Cells(0).Value.ToString()
        ' Column 0 is "kind-item". For example, "AF-1234" gives kind "AF" from characters 0-1 and
        ' item "1234" from characters 3-6, skipping the hyphen.
        Dim serviceKindCode As String = selectedKindItemCode.Substring(0, 2)
        Dim serviceItemCode As String = selectedKindItemCode.Substring(3, 4)
        Dim startDate As String = Util.DateUtil.ToDominicalDate(spr_List.Rows(selectedRowIndex).Cells(1).Value.ToString(), True)
        selectedServiceKindCode = serviceKindCode
        Try
            Dim masterController As New Controller.Master.ServiceMasterController()
            Dim targetService As CareService
            ' Enterprise records are fetched with insurer number, kind, item, start date and name.
            ' Other records are fetched with kind, item and start date only.
            If isSelectedEnterpriseService() Then
                Dim searchCondition As New EnterpriseService()
                searchCondition.SetInsuranceNo(spr_List.Rows(selectedRowIndex).Cells(SERVICE_HOKENNO).Value.ToString())
                searchCondition.SetServiceKindCode(serviceKindCode)
                searchCondition.SetServiceItemCode(serviceItemCode)
                searchCondition.SetStartDate(startDate)
                searchCondition.SetServiceName(spr_List.Rows(selectedRowIndex).Cells(2).Value.ToString())
                targetService = masterController.GetOneEnterpriseServiceMaster(searchCondition)

                ' An enterprise record fixes the insurer, so the insurer box is locked to the
                ' record's number and given the same decided look that setEnterpriseDecide
                ' applies.
                Me.icmb_InsNo.Text = DirectCast(targetService, EnterpriseService).GetInsuranceNo()
                Me.icmb_InsNo.Enabled = False
                Me.lbl_InsNo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_InsNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                btn_Clear.Enabled = True
                btn_Kakutei.Enabled = False
            Else
                targetService = masterController.GetCareService(serviceKindCode, serviceItemCode, startDate)
            End If
            ' The third argument is False here and True in CopyNewCareService, which is the only
            ' difference between loading for edit and loading for copy.
            register.SetService(targetService, isReference, False)
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' 「登録」ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender">参照イベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>登録を行います。</remarks>
    Private Sub btn_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Left.Click
        ' Layout is suspended for the whole save. It is resumed after both catch blocks, so an
        ' error does not leave the form suspended.
        Me.SuspendLayout()
        Try
            Dim register As IServiceRegister = GetServiceRegister()
            ' Clears earlier error highlighting before validation, so only fields that fail this
            ' time remain coloured.
            Call register.SetAllControlBackColor(Color.White)
            ' On the Alone and Fixed tabs checkHokenNo throws InvalidDataException for a missing
            ' or malformed insurer number before the register's own checks run.
            checkHokenNo()
            ' CheckData receives the mode flags and the list. CanRegist then decides whether
            ' anything is saved, so a failed check that does not throw simply skips the save.
            register.CheckData(isNew, editting, isCopy, spr_List)
            If register.CanRegist() Then

                ' The insurer number is copied onto the enterprise control again just before the
                ' record is assembled from it.
                If isSelectedEnterpriseService() Then
                    setHokenNo()
                    RegistEnterpriseService()
                Else
                    RegistCareService()
                End If
                ' Editing ends only after the save and the list refresh inside
                ' RegistEnterpriseService or RegistCareService have succeeded. If either throws,
                ' the form stays in edit mode with the entered values.
                SetDefaultMode()

                ' UpdateServiceList has already selected the saved row. These lines reselect it
                ' with its first cell and scroll it to the top of the view.
                spr_List.Rows(spr_List.SelectedRows(0).Index).Selected = True
                spr_List.Rows(spr_List.SelectedRows(0).Index).Cells(0).Selected = True
                spr_List.FirstDisplayedScrollingRowIndex = spr_List.SelectedRows(0).Index
            End If

        Catch ex1 As InvalidDataException
            ' InvalidDataException carries the message code, its parameters and, optionally, the
            ' control that caused the error, which receives focus.
            MessageBoxViewer.ShowDialog(ex1.GetCode, ex1.GetParams)
            If ex1.GetControl IsNot Nothing Then
                ex1.GetControl.Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' グリッドをダブルクリック時処理
    ''' </summary>
    ''' <param name="sender">参照イベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub spr_List_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_List.CellDoubleClick

        ' A double click on the header row (index -1) moves focus to the list tab instead of
        ' opening a record.
        If (e.RowIndex = -1) Then
            Me.ActiveControl = tab_List
            Exit Sub
        End If

        ' Selects the first cell of the clicked row so that btn_Right_Click, which reads
        ' SelectedRows(0), works on this row.
        spr_List.Rows(e.RowIndex).Cells(0).Selected = True

        btn_Right_Click(sender, e)

    End Sub

    ''' <summary>
    ''' グリッドで行のバリデーション後処理
    ''' </summary>
    ''' <param name="sender">参照イベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub spr_List_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles spr_List.RowValidating
        ' Runs only while the grid itself has focus, so rows selected by code while focus is
        ' elsewhere are not validated here.
        If (Not (Me.ActiveControl Is Nothing)) AndAlso Me.ActiveControl.Name = spr_List.Name Then

            ' With a header row, an empty list or no selection there is nothing to validate, so
            ' focus is simply moved away from the grid.
            If e.RowIndex = -1 OrElse spr_List.RowCount = 0 OrElse spr_List.SelectedRows.Count = 0 Then
                Me.ActiveControl = tab_List
                Exit Sub
            End If

            ' Leaving a row while editing ends the edit. In reference mode this happens without
            ' asking; otherwise QKC002 must be answered Yes.
            If editting Then
                If isReference OrElse MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then

                    If getEnterpriseServiceType() = EnterpriseServiceType.独自 OrElse getEnterpriseServiceType() = EnterpriseServiceType.定率定額 Then
                        ' 選択項目を一覧選択したときは値が残っていたらセットなかったらクリア
                        SetDefaultMode()
                        setEnterpriseDecide()
                    Else
                        SetDefaultMode()
                    End If

                    ' Selection is rebuilt on e.RowIndex, the row this event reports, and Delete
                    ' and Copy are enabled when its code is a full code.
                    spr_List.ClearSelection()
                    spr_List.Rows(e.RowIndex).Selected = True
                    spr_List.Rows(e.RowIndex).Cells(0).Selected = True
                    SetDeleteButtonEnabled(e.RowIndex)
                Else
                    ' Declining keeps the grid on the current row, so the edit and its unsaved
                    ' values remain.
                    e.Cancel = True
                End If
            Else
                Exit Sub
            End If

        End If
    End Sub
    ''' <summary>
    ''' 一覧の「選択行」が 変更された時の処理
    ''' </summary>
    ''' <param name="sender">参照イベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>一覧の、選択範囲が変更されたときの処理を行う。</remarks>
    Private Sub spr_List_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spr_List.SelectionChanged
        ' This handler can only enable Delete and Copy (see SetDeleteButtonEnabled). Disabling
        ' them is left to the list fillers and the mode setters.
        If spr_List.RowCount > 0 Then

            If spr_List.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            Dim selectedRowIndex As Integer = spr_List.SelectedRows(0).Index

            SetDeleteButtonEnabled(selectedRowIndex)
        End If
    End Sub

    ''' <summary>
    ''' タブがクリック時に選択の処理
    ''' </summary>
    ''' <param name="sender">参照イベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub tab_Service_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tab_Service.Selecting
        ' 画面ロード中は、Selecting 処理は無視。
        If (Not loaded) Then
            ' Pages are added and selected during Load before loaded is set, so none of those
            ' selections reach this logic.
            Return
        End If

        ' The three enterprise tabs map to ServiceType.NULL, so they pass the check below and the
        ' Minashi tab has its own Tag check.
        Dim selectedServiceType As ServiceType = GetSelectingServiceType(e)
        ' When imported is set, the care, prevention, community and Minashi tabs cannot be
        ' selected. These are the same four tabs that tab_Service_DrawItem draws in gray.
        If imported Then
            If selectedServiceType = ServiceType.CARE OrElse _
               selectedServiceType = ServiceType.PRESERVATION OrElse _
               selectedServiceType = ServiceType.COMMUNITY Then
                e.Cancel = True
                Return
            End If
        End If

        ' The Tag must not be Nothing here, because Equals is called on it directly.
        If imported AndAlso e.TabPage.Tag.Equals("SogojigyoServiceMinashi") Then
            e.Cancel = True
            Return
        End If

        ' oldSelectedTab still names the tab being left, because SelectedIndexChanged has not run
        ' yet. So SetDefaultMode here resets that tab's register, not the register of the tab
        ' being entered.
        If editting Then
            If isReference Then
                e.Cancel = False
                SetDefaultMode()
                Exit Sub
            End If

            If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                e.Cancel = False
                SetDefaultMode()
            Else
                e.Cancel = True
            End If
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' タブがクリック時の処理
    ''' </summary>
    ''' <param name="sender">参照イベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>タブの値を選択済み状態にする</remarks>
    Private Sub tab_Service_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_Service.SelectedIndexChanged

        ' Selections made before loaded is True, including the -1 reset in SetDisplayServiceTab,
        ' leave the list and layout untouched.
        If (Not loaded) Then
            Return
        End If

        ' Records the tab now shown. GetPreviousTabServiceRegister, and through it SetDefaultMode,
        ' resets the control of this tab.
        Me.oldSelectedTab = Me.tab_Service.SelectedTab.Tag

        ' The handler is detached while the list reloads so nothing in the reload re-enters it.
        ' Finally reattaches it and restores the cursor and layout even when a BusinessException
        ' is shown.
        RemoveHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()
        Try

            Dim register As IServiceRegister = GetServiceRegister()
            ' Clears the entry area of the register on the newly selected tab before its list is
            ' loaded.
            register.ClearGrpTouroku()

            ' Enterprise tabs load by EnterpriseServiceType, which also fills the insurer list.
            ' Other tabs load by the ServiceType their register reports.
            If isSelectedEnterpriseService() Then
                SetServiceList(getEnterpriseServiceType())
            Else
                Call SetServiceList(register.GetServiceType())
            End If
            ' Must run after the list is loaded: for the Alone and Fixed tabs it blanks the
            ' insurer and disables the buttons that the list filler may have enabled. For other
            ' tabs it sets New, Copy and Delete from the row count.
            searchAreaChange()
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            Me.Cursor = Cursors.Default
            Me.ResumeLayout()
            AddHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged
        End Try


    End Sub

    ''' <summary>
    ''' ツールバーがクリックされた時の処理
    ''' </summary>
    ''' <param name="sender">参照イベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>ツールバーがクリックされた時の処理</remarks>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' Toolbar buttons are identified by their position in tlb_Menu.Buttons, not by reference.
        Dim buttonIndex As Integer = tlb_Menu.Buttons.IndexOf(e.Button)

        Select Case buttonIndex

            ' These indexes count the separator buttons too: 0 close, 2 new, 4 copy, 6 delete, 8
            ' manual. Reordering tlb_Menu buttons in the designer changes these cases.
            Case 0 '- [0]閉る
                DoReturn()

            Case 2 '- [2]新規作成
                CreateNewCareService()
            Case 4 '- [4]複写作成
                CopyNewCareService()

            Case 6 '- [6]削除
                Try
                    ' Delete flow: "1" (no claim records found) asks QKC069 and deletes on Yes;
                    ' "2" (records found and QKC074 answered Yes) deletes without a second prompt;
                    ' any other result deletes nothing.
                    Dim no As String = GetHasUntransmission("QKC074")
                    If "1".Equals(no) Then
                        Dim res As DialogResult = MessageBoxViewer.ShowDialog("QKC069")
                        If res = System.Windows.Forms.DialogResult.Yes Then
                            DeleteCareService()
                        End If
                    ElseIf "2".Equals(no) Then
                        DeleteCareService()
                    End If
                Catch exr As BusinessException
                    MessageBoxViewer.ShowErrorDialog(exr)
                End Try

            Case 8 '- [8]マニュアル
                ' Opens the manual entry registered under this screen's name.
                Call SetFormHelp.DoManual("ServiceMasterControl")
        End Select
    End Sub

    ''' <summary>
    ''' Looks up claim records for the selected row's code and period. Returns "1" when none are
    ''' found. Otherwise it shows messageCode with a summary of those records: for WKW096 it returns
    ''' "2" on OK and an empty string for any other answer; for other codes it returns "2" on Yes
    ''' and "3" on any other answer. A selected row is required.
    ''' </summary>
    Private Function GetHasUntransmission(ByVal messageCode As String) As String
        Dim hasUntransmissionRet As String = String.Empty
        Dim selectedRowIndex As Integer = spr_List.SelectedRows(0).Index
        Dim currentKindItemCode As String = spr_List.Rows(selectedRowIndex).Cells(0).Value.ToString()

        Dim condition As New ServiceCondition()
        Dim ysk_banFlg As Boolean = False
        ' The enterprise tabs are recognised here by their visible text, not by Tag as elsewhere,
        ' so renaming a tab caption changes the flag sent to the query.
        If tab_Service.SelectedTab.Text.Trim().Equals("総合事業(みなし)") _
        OrElse tab_Service.SelectedTab.Text.Trim().Equals("総合事業(独自)") _
        OrElse tab_Service.SelectedTab.Text.Trim().Equals("総合事業(定率／定額)") Then
            ysk_banFlg = True
        Else
            ysk_banFlg = False
        End If
        Dim masterController As New ServiceMasterController
        Dim listSeikyuumeyi As IList = New ArrayList
        ' Same "kind-item" split as elsewhere: characters 0-1 and 3-6 of column 0.
        condition.SetServiceKindCode(currentKindItemCode.Substring(0, 2))
        condition.SetServiceItemCode(currentKindItemCode.Substring(3, 4))
        condition.SetStartDate(Util.DateUtil.ToDominicalMonth(spr_List.Rows(selectedRowIndex).Cells(1).Value.ToString()))
        condition.SetEndDate(Util.DateUtil.ToDominicalMonth(spr_List.Rows(selectedRowIndex).Cells(SERVICE_ENDDATE_COLUMN_INDEX).Value.ToString()))
        condition.SetYsk_banFlg(ysk_banFlg)
        listSeikyuumeyi = masterController.SeyikyuuMeyisayisyo(condition)
        'listのカウント０の場合
        If listSeikyuumeyi.Count = 0 Then
            'メッセージを出さない(未送信なし)
            hasUntransmissionRet = "1"
        Else
            'メッセージを出（未送信あり）
            'メッセージの作成
            Dim msg As String = GetHasUntransmissionMessage(listSeikyuumeyi)
            ' The whole summary is passed as the single parameter of the message.
            Dim list1 As String() = New String(0) {}
            list1(0) = msg

            'メッセージ出力
            If "WKW096".Equals(messageCode) Then
                Dim res2 As DialogResult = MessageBoxViewer.ShowDialog(messageCode, list1)
                If res2 = System.Windows.Forms.DialogResult.OK Then
                    hasUntransmissionRet = "2"
                End If
            Else
                Dim res2 As DialogResult = MessageBoxViewer.ShowDialog(messageCode, list1)
                If res2 = System.Windows.Forms.DialogResult.Yes Then
                    hasUntransmissionRet = "2"
                Else
                    hasUntransmissionRet = "3"
                End If
            End If

        End If

        Return hasUntransmissionRet
    End Function

    ''' <summary>
    ''' Builds the text shown with the claim message. Claims are grouped by office, ordered within
    ''' an office by the priority of their code, and then by month. The output has a "◆office"
    ''' header line and then "・month：style：name" lines, at most maxLine lines in all, with "他"
    ''' appended when the text is cut short.
    ''' </summary>
    Private Function GetHasUntransmissionMessage(ByVal claimYearList As IList) As String
        Dim msg As String = String.Empty
        'メッセージ
        Dim lineFeed As String = Environment.NewLine
        Dim punctuation As String = "・"
        Dim colon As String = "："
        Dim blackDiamond As String = "◆"
        Dim countKanzyaSya As Integer = 0
        ' The maximum number of lines, headers included, in the returned text.
        Dim maxLine As Integer = 10
        Dim prefixHoken8002 As String = "18"
        Dim postfixHoken8002 As String = "07"
        Dim ysk_banNo As Integer = 0
        Dim strClassName As String = "String"
        '優先順位ソート
        Dim hokenList As ArrayList = New ArrayList(New String() {"03", "14", "27", "04", "15", "05", "16", "29", "30", "06", "17", "07", "19", "20", "21", "22", "23", "25", "12", "24", "28", "08", "09", "31", "10", ""})
        ' Maps an office key to its list of priority slots. Each slot holds either a placeholder
        ' string or an ArrayList of claim lines.
        Dim seikyuuList As IDictionary(Of String, ArrayList) = New Dictionary(Of String, ArrayList)()
        Dim listServiceYmm As ArrayList = New ArrayList
        For Each result As SeyikyuuMeyisayisyo In claimYearList
            ' Office key in the form "officeNo：name", which becomes the header line of that
            ' office.
            Dim keyofficeName As String = result.GetOfficeNo() + colon + result.GetJgsnam_knj()
            If Not seikyuuList.ContainsKey(keyofficeName) Then
                ' Each office key gets its own copy of the priority list, plus one slot because the
                ' slots are shifted by one below. Its string entries mark slots that have no claims
                ' yet, and the order of the slots fixes the order in which claim lines are read out.
                seikyuuList.Add(keyofficeName, New ArrayList(hokenList))
                seikyuuList(keyofficeName).Add(String.Empty)
                countKanzyaSya = countKanzyaSya + 1
            End If
            ' Each claim line has the form "・month：style：name". The loops below split it on "："
            ' into exactly these three parts.
            Dim stockText As String = punctuation + DateUtil.ToJapaneseMonth(result.GetSvstky_ymm()) + colon + result.GetStyleName() + colon + result.GetKnjName()
            Dim txtYsk_ban As String = result.GetYsk_ban()
            '防止８と介２で仕様が異なるのでする
            If (txtYsk_ban.Equals(prefixHoken8002)) Then
                txtYsk_ban = postfixHoken8002
            End If
            ' Slots are shifted by one: a code at position 0 of hokenList lands in slot 1, and a
            ' code not in the list (IndexOf -1) lands in slot 0. For example, "03" goes to slot 1,
            ' "18", once mapped to "07", goes to slot 12, and an empty code goes to the last slot, 26.
            ysk_banNo = hokenList.IndexOf(txtYsk_ban) + 1
            ' A slot still holding a string (a code copied from hokenList, or the added
            ' String.Empty) or Nothing is replaced by a new list on its first claim. Later claims
            ' for the same slot are appended to it.
            If (IsNothing(seikyuuList(keyofficeName)(ysk_banNo)) OrElse (seikyuuList(keyofficeName)(ysk_banNo).GetType().Name.Equals(strClassName))) Then
                seikyuuList(keyofficeName)(ysk_banNo) = New ArrayList
            End If
            DirectCast(seikyuuList(keyofficeName)(ysk_banNo), ArrayList).Add(stockText)
            countKanzyaSya = countKanzyaSya + 1
            ' Collects each distinct service month once. The loops below walk them in ascending
            ' order.
            If Not listServiceYmm.Contains(result.GetSvstky_ymm()) Then
                listServiceYmm.Add(result.GetSvstky_ymm())
            End If

        Next result

        Dim resultTable As IDictionary(Of String, IDictionary(Of String, IList)) = New Dictionary(Of String, IDictionary(Of String, IList))()
        Dim countLine As Integer = 0
        Dim listTemp As New ArrayList
        Dim listTempKeys As New ArrayList
        Dim ysk_banCurrent As String = String.Empty
        Dim ysk_banBefore As String = String.Empty
        Dim ryiyouMono As String = String.Empty
        ' Offices are processed in ascending key order.
        Dim sortedKeys As List(Of String) = seikyuuList.Keys.Select(Function(key) key).OrderBy(Function(key) key).ToList()
        ' Months are ordered ascending with the default object comparison of their stored values.
        Dim listServiceYear As IList = listServiceYmm.Cast(Of Object)().Select(Function(serviceYmm) serviceYmm).OrderBy(Function(serviceYmm) serviceYmm).ToList()
        For Each currentKey As String In sortedKeys
            Dim listKeysValue As ArrayList = New ArrayList()
            Dim hashMapTemp As IDictionary(Of String, IList) = New Dictionary(Of String, IList)()
            ' For each month, each filled slot of the office is scanned in priority order, and
            ' only lines that contain that month's Japanese-era text are taken.
            For Each serviceYmm As String In listServiceYear
                For Each seikyuuElement As Object In seikyuuList(currentKey)
                    If Not seikyuuElement.GetType().Name.Equals(strClassName) Then
                        Dim arrayListTemp As ArrayList = CType(seikyuuElement, ArrayList)
                        For Each strMei As String In arrayListTemp
                            ' listKeysValue remembers lines already placed, so a line whose text
                            ' matches more than one month is used only once.
                            If listKeysValue.Contains(strMei) Then
                                Continue For
                            End If
                            If strMei.Contains(DateUtil.ToJapaneseMonth(serviceYmm)) Then
                                listKeysValue.Add(strMei)
                                'KEYを生成
                                ysk_banCurrent = strMei.Split("："c)(0) + colon + strMei.Split("："c)(1)
                                'Copy文字をセット
                                ryiyouMono = strMei.Split("："c)(2)
                                ' An empty ysk_banBefore means no group is open yet, so the first
                                ' key seen opens one.
                                If String.Empty.Equals(ysk_banBefore) Then
                                    ysk_banBefore = ysk_banCurrent
                                End If
                                ' A name is collected only once within the current group.
                                If Not listTemp.Contains(ryiyouMono) Then
                                    listTemp.Add(ryiyouMono)
                                End If
                                ' When the key changes, the names collected so far are sorted and
                                ' stored under the previous key, and a new group starts with the
                                ' current key.
                                If Not ysk_banBefore.Equals(ysk_banCurrent) Then
                                    Dim listTempSort = CType(listTemp.Cast(Of Object)().Select(Function(ryiyouMono1) ryiyouMono1).OrderBy(Function(ryiyouMono1) ryiyouMono1).ToList(), IList)
                                    hashMapTemp.Add(ysk_banBefore, listTempSort)
                                    listTemp.Clear()
                                    listTemp = New ArrayList()
                                    ysk_banBefore = ysk_banCurrent
                                End If
                            End If
                        Next

                        ' At the end of each slot any remaining names are stored under the open
                        ' key and the key is reset, so a group never continues into the next slot
                        ' or month.
                        Dim listTempSort2 = CType(listTemp.Cast(Of Object)().Select(Function(ryiyouMono1) ryiyouMono1).OrderBy(Function(ryiyouMono1) ryiyouMono1).ToList(), IList)
                        If listTempSort2.Count > 0 Then
                            hashMapTemp.Add(ysk_banBefore, listTempSort2)
                            listTemp.Clear()
                            listTemp = New ArrayList()
                            ysk_banBefore = String.Empty
                        End If
                    End If
                Next

            Next
            'ソート完了後、HASMAPにセット
            resultTable.Add(currentKey, hashMapTemp)
        Next
        Dim isFinish As Boolean = False
        For Each sName As String In resultTable.Keys
            If (countLine >= (maxLine - 1)) Then
                isFinish = True
                Exit For
            End If
            msg = msg + blackDiamond + sName + lineFeed
            countLine = countLine + 1
            For Each strMeiName As String In resultTable(sName).Keys
                For Each userName As String In resultTable(sName)(strMeiName)
                    ' Reaching maxLine stops both inner loops, and the flag then stops the outer
                    ' loop, so the text never exceeds maxLine lines.
                    If (countLine = maxLine) Then
                        isFinish = True
                        Exit For
                    End If
                    msg = msg + strMeiName + colon + userName + lineFeed
                    countLine = countLine + 1
                Next
                If (isFinish) Then
                    Exit For
                End If
            Next
        Next
        ' "他" is appended to the last line without a line break, to show that entries were left
        ' out.
        If (isFinish) Then
            msg += "他"

        End If
        Return msg

    End Function

    ''' <summary>
    ''' デフォルトコントロール状態にする
    ''' </summary>
    ''' <remarks>デフォルトコントロール状態にする</remarks>
    Private Sub SetDefaultMode()
        ' Resets the register of oldSelectedTab. When called from tab_Service_Selecting this is
        ' the tab being left, and otherwise it is the current tab. A tab must have been shown
        ' once, or the lookup returns Nothing. isCopy is not cleared here; the mode setters and
        ' the save methods manage it.
        spr_List.TabStop = True
        GetPreviousTabServiceRegister().SetDefaultMode()
        btn_Left.Enabled = False
        editting = False
        isNew = False
        selectedServiceKindCode = String.Empty
    End Sub

    ''' <summary>
    ''' 更新モード（編集）状態にする
    ''' </summary>
    ''' <remarks>更新モードにする</remarks>
    Private Sub SetUpdateMode()
        ' While editing, the grid is removed from the Tab order and focus moves to the tabs, so
        ' keyboard navigation cannot leave the row being edited through the grid.
        spr_List.TabStop = False
        tlb_btn_Delete.Enabled = False
        Me.ActiveControl = tab_Service
        ' In reference mode the register is loaded but not switched to update mode. btn_Left is
        ' enabled below but stays hidden in that mode.
        If Not isReference Then
            GetServiceRegister().SetUpdateMode()
        End If
        btn_Left.Enabled = True
        editting = True
        isNew = False
        isCopy = False

    End Sub

    ''' <summary>
    ''' 登録モード（新規）状態にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInsertMode()
        ' Same screen state as update mode, but the register enters insert mode and isNew is set,
        ' so the save inserts instead of modifying.
        spr_List.TabStop = False
        tlb_btn_Delete.Enabled = False
        Me.ActiveControl = tab_Service
        GetServiceRegister().SetInsertMode()
        btn_Left.Enabled = True
        editting = True
        isNew = True
        isCopy = False
    End Sub

    ''' <summary>
    ''' 複写作成モード状態にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCopyMode()
        ' Like insert mode, but with isCopy set. RegistCareService and RegistEnterpriseService
        ' insert for this flag as well.
        spr_List.TabStop = False
        tlb_btn_Delete.Enabled = False
        Me.ActiveControl = tab_Service
        GetServiceRegister().SetCopyMode()
        btn_Left.Enabled = True
        editting = True
        isNew = False
        isCopy = True
    End Sub

    ''' <summary>
    ''' Chooses the pages by login office: no office gives all seven pages, office type "4" gives
    ''' the municipality page and the three enterprise pages, and any other type gives six pages
    ''' without the municipality page. It then selects the first tab, or the Alone tab when imported
    ''' is set.
    ''' </summary>
    Private Sub SetDisplayServiceTab()
        '登録済みの法改正の有無を判定する
        Dim serviceController As New ServiceMasterController
        '登録済みの法改正の有無をthis.importedに設定する
        Me.imported = serviceController.IsImported(False)

        Dim serviceMasterDataController As New ServiceMasterDataController

        Dim loginOffice As Office = serviceMasterDataController.GetLoginOffice()
        If (loginOffice Is Nothing) Then
            ' With no login office the tabs share the row width (FillToRight), and the seven pages
            ' keep this order: care, prevention, community, municipality, Minashi, Alone, Fixed.
            tab_Service.Controls.Add(tab_CareService)
            tab_Service.Controls.Add(tab_PreservationService)
            tab_Service.Controls.Add(tab_CommunityService)
            tab_Service.Controls.Add(tab_MunicipalityService)
            tab_Service.Controls.Add(tab_SogojigyoServiceMinashi)
            tab_Service.Controls.Add(tab_SogojigyoServiceAlone)
            tab_Service.Controls.Add(tab_SogojigyoServiceFixed)
            ' Setting -1 first makes the next real index always raise the change events, even if
            ' the index was already 0. loaded is set only after this, so the -1 change itself is
            ' ignored.
            tab_Service.SelectedIndex = -1
            loaded = True
            If imported Then
                ' Index 5 is tab_SogojigyoServiceAlone in the seven-page order above.
                tab_Service.SelectedIndex = 5
            Else
                tab_Service.SelectedIndex = 0
            End If
            tab_Service.SizeMode = TabSizeMode.FillToRight
        Else

            If (loginOffice.GetBusinessOfficeType().Equals("4")) Then
                ' Four fixed-width tabs per row. For example, a control 600 pixels wide gives 600
                ' \ 4 - 2 = 148 pixels per tab.
                Dim widthItemWidth As Integer = (tab_Service.Width \ 4) - 2
                tab_Service.ItemSize = New Size(widthItemWidth, tab_Service.ItemSize.Height)
                tab_Service.SizeMode = TabSizeMode.Fixed
                tab_Service.TabPages.Add(tab_MunicipalityService)
                tab_Service.Controls.Add(tab_SogojigyoServiceMinashi)
                tab_Service.Controls.Add(tab_SogojigyoServiceAlone)
                tab_Service.Controls.Add(tab_SogojigyoServiceFixed)
                ' The same -1 step as above runs before loaded is set, so only the selection of
                ' index 0 loads the list.
                tab_Service.SelectedIndex = -1
                loaded = True
                tab_Service.SelectedIndex = 0
                ' Colours the municipality tab text black.
                tab_MunicipalityService.ForeColor = Color.Black
            Else
                ' Three fixed-width tabs per row. For example, a control 600 pixels wide gives 198
                ' pixels per tab, and 201 under Mono.
                Dim widthItemWidth As Integer = (tab_Service.Width \ 3) - 2
                ' Mono's TabControl ends a row only after the tab that crosses its right edge, so there
                ' the third tab is made to cross it by a few pixels (rows of three, two and one).
                If Type.GetType("Mono.Runtime") IsNot Nothing Then
                    widthItemWidth = (tab_Service.Width \ 3) + 1
                End If
                tab_Service.ItemSize = New Size(widthItemWidth, tab_Service.ItemSize.Height)
                tab_Service.SizeMode = TabSizeMode.Fixed
                tab_Service.TabPages.Add(tab_CareService)
                tab_Service.TabPages.Add(tab_PreservationService)
                tab_Service.TabPages.Add(tab_CommunityService)
                tab_Service.TabPages.Add(tab_SogojigyoServiceMinashi)
                tab_Service.TabPages.Add(tab_SogojigyoServiceAlone)
                tab_Service.TabPages.Add(tab_SogojigyoServiceFixed)
                ' The six pages are left with no selection here. The block below selects either
                ' the Alone tab or index 0.
                tab_Service.SelectedIndex = -1
                loaded = True
            End If

            If imported Then
                ' Selects tab_SogojigyoServiceAlone: index 4 in the six-tab order, 2 in the four-tab one.
                tab_Service.SelectedIndex = tab_Service.TabPages.IndexOf(tab_SogojigyoServiceAlone)
            Else
                ' The -1 reset happens with the handlers detached, so nothing runs for it. Index 0
                ' is then set with the handlers attached, so selecting the first tab always loads
                ' its list, even on the office type "4" path where index 0 was already selected.
                RemoveHandler tab_Service.Selecting, AddressOf tab_Service_Selecting
                RemoveHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged
                tab_Service.SelectedIndex = -1
                AddHandler tab_Service.Selecting, AddressOf tab_Service_Selecting
                AddHandler tab_Service.SelectedIndexChanged, AddressOf tab_Service_SelectedIndexChanged
                tab_Service.SelectedIndex = 0
            End If
        End If

        ' Mono's TabControl does not hide the page shown before SelectedIndex = -1 (the first page),
        ' which then stays drawn over the page selected after it.
        If tab_Service.SelectedIndex > 0 Then
            tab_Service.TabPages(0).Hide()
        End If

    End Sub

    ''' <summary>
    ''' Owner-draws each tab: the background comes from TabRenderer when visual styles are
    ''' supported, and the caption is centred in the tab bounds shifted 2 pixels down.
    ''' </summary>
    Private Sub tab_Service_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tab_Service.DrawItem
        '  Get the item from the collection.
        Dim strTabPageName = DirectCast(sender, TabControl).TabPages.Item(e.Index).Text

        ' タブのテキストの描画位置を調整
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' Only the shifted bounds of this copy are used, as the caption rectangle. For example,
        ' bounds (10, 2, 100, 20) give the text rectangle (10, 4, 100, 20).
        Dim newE As DrawItemEventArgs = New DrawItemEventArgs(e.Graphics, e.Font, New Rectangle(e.Bounds.X, e.Bounds.Y + 2, e.Bounds.Width, e.Bounds.Height), e.Index, e.State, e.ForeColor, e.BackColor)

        '  Draw the control's text and/or image based on the state of e.State.
        Dim textBrush As Brush
        ' Gray is used only for the four captions checked below, and only while imported is set.
        ' Every other caption is drawn black.
        If Me.imported = True Then
            textBrush = System.Drawing.Brushes.Gray

        Else
            textBrush = System.Drawing.Brushes.Black
        End If

        ' Selectedを明示的に描画していることに対  
        If tab_Service.SelectedIndex = e.Index Then

            ' The background rectangle is 2 pixels wider on the left, 1 pixel wider on the right
            ' and 2 pixels taller than the tab. For example, (10, 2, 100, 20) becomes (8, 2, 103,
            ' 22). The selected tab is drawn as Selected and shows focus when tab_Service has it.
            Dim draw_area As New Rectangle(e.Bounds.X - 2, e.Bounds.Y, e.Bounds.Width + 3, e.Bounds.Height + 2)
            'ブラシの選択と描画 
            If TabRenderer.IsSupported Then
                TabRenderer.DrawTabItem(e.Graphics, draw_area, tab_Service.Focused, System.Windows.Forms.VisualStyles.TabItemState.Selected)
            End If

        Else
            Dim draw_area As New Rectangle(e.Bounds.X - 2, e.Bounds.Y, e.Bounds.Width + 3, e.Bounds.Height + 2)
            'ブラシの選択と描画 
            If TabRenderer.IsSupported Then
                TabRenderer.DrawTabItem(e.Graphics, draw_area, System.Windows.Forms.VisualStyles.TabItemState.Normal)
            End If
        End If

        ' Tabs are identified here by caption text, while tab_Service_Selecting uses Tags, so a
        ' renamed caption is no longer grayed.
        If strTabPageName.Trim.Equals("介護サービス") OrElse strTabPageName.Trim.Equals("介護予防サービス") OrElse strTabPageName.Trim.Equals("地域密着型サービス") OrElse strTabPageName.Trim.Equals("総合事業(みなし)") Then
            e.Graphics.DrawString(strTabPageName, e.Font, textBrush, newE.Bounds, sf)
        Else
            e.Graphics.DrawString(strTabPageName, e.Font, System.Drawing.Brushes.Black, newE.Bounds, sf)
        End If

    End Sub

#End Region

#Region "メニュー"

    ''' <summary>
    ''' メニューから画面が閉じられる時の処理
    ''' </summary>
    ''' <param name="e">ダイアログのイベント</param>
    ''' <remarks></remarks>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' Closing from the menu asks QKC004 only while editing and only when the reason is not
        ' ApplicationExitCall. No cancels the close; an application exit closes without asking.
        If editting Then
            If e.CloseReason <> CloseReason.ApplicationExitCall Then
                If MessageBoxViewer.ShowDialog("QKC004") = Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' 画面が閉じる時戻る処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoReturn()
        ' In reference mode the form closes without notifying the menu and hands focus back to
        ' perForm, restored to a normal window.
        If (isReference) Then
            '親がいるなら前に戻す
            Me.Dispose()

            If Not (perForm Is Nothing) Then
                perForm.WindowState = FormWindowState.Normal
                perForm.BringToFront()
            End If
            Exit Sub
        End If

        ' While editing, QKC004 must be answered Yes to leave. The menu observers are notified
        ' before the form is disposed.
        If editting Then
            If MessageBoxViewer.ShowDialog("QKC004") = Windows.Forms.DialogResult.Yes Then
                observable.NotifyMenu()
                Me.Dispose()
            End If
        Else
            observable.NotifyMenu()
            Me.Dispose()
        End If
    End Sub

#End Region

#Region "イベント"

    ''' <summary>
    ''' 介護サービスの「新規作成」の処理
    ''' </summary>
    ''' <remarks>新規作成書面をデフォルト状態にする</remarks>
    Private Sub CreateNewCareService()
        ' Starts a new record on the current tab. Only an explicit No to QKC002 stops it while an
        ' edit is in progress; any other answer discards that edit.
        Try
            If editting Then
                Dim result As DialogResult
                result = MessageBoxViewer.ShowDialog("QKC002")
                If result = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            Else

                ' When not editing, the insurer box is locked with the decided label style, so the
                ' insurer cannot change while the new record is entered.
                icmb_InsNo.Enabled = False
                Me.lbl_InsNo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_InsNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If

            ' The register gets its kind data before entering insert mode.
            GetServiceRegister().SetServiceKindData()
            SetInsertMode()
            editting = True

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' 複写作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CopyNewCareService()
        ' Starts a new record pre-filled from the selected row. This needs a selected row and
        ' follows the same QKC002 rule as CreateNewCareService.
        Try
            If editting Then
                Dim result As DialogResult
                result = MessageBoxViewer.ShowDialog("QKC002")
                If result = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            Else
                icmb_InsNo.Enabled = False
                Me.lbl_InsNo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_InsNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
            GetServiceRegister().SetServiceKindData()

            Dim register As IServiceRegister = GetServiceRegister()
            register.SetServiceKindData()
            Dim selectedRowIndex As Integer = spr_List.SelectedRows(0).Index
            Dim selectedKindItemCode As String = spr_List.Rows(selectedRowIndex).Cells(0).Value.ToString()
            Dim serviceKindCode As String = selectedKindItemCode.Substring(0, 2)
            Dim serviceItemCode As String = selectedKindItemCode.Substring(3, 4)
            Dim startDate As String = Util.DateUtil.ToDominicalDate(spr_List.Rows(selectedRowIndex).Cells(1).Value.ToString(), True)
            selectedServiceKindCode = serviceKindCode
            Try
                Dim masterController As New Controller.Master.ServiceMasterController()
                Dim targetService As CareService
                If isSelectedEnterpriseService() Then
                    ' On the Alone tab with imported data, copying a record whose kind code is not
                    ' "AF" shows IK0006 first; the copy still continues.
                    If tab_Service.SelectedTab.Tag.Equals("SogojigyoServiceAlone") _
                    AndAlso masterController.IsImported(False) _
                    AndAlso Not selectedServiceKindCode.Equals("AF") Then
                        MessageBoxViewer.ShowDialog("IK0006")
                    End If
                    '一覧選択から
                    Dim searchCondition As New EnterpriseService()
                    searchCondition.SetInsuranceNo(spr_List.Rows(selectedRowIndex).Cells(SERVICE_HOKENNO).Value.ToString())
                    searchCondition.SetServiceKindCode(serviceKindCode)
                    searchCondition.SetServiceItemCode(serviceItemCode)
                    searchCondition.SetStartDate(startDate)
                    searchCondition.SetServiceName(spr_List.Rows(selectedRowIndex).Cells(2).Value.ToString())
                    targetService = masterController.GetOneEnterpriseServiceMaster(searchCondition)

                    Me.icmb_InsNo.Text = DirectCast(targetService, EnterpriseService).GetInsuranceNo()
                    Me.icmb_InsNo.Enabled = False
                    Me.lbl_InsNo.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_InsNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

                    btn_Clear.Enabled = True
                    btn_Kakutei.Enabled = False

                Else

                    targetService = masterController.GetCareService(serviceKindCode, serviceItemCode, startDate)
                End If
                ' Copy mode is set before SetService so the register is already in copy mode when
                ' it receives the record, with True as the copy argument.
                SetCopyMode()
                register.SetService(targetService, isReference, True)
            Catch ex As BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

            Me.ResumeLayout()

            editting = True

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 介護サービスの「削除」の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteCareService()
        ' Builds the delete key from the selected row in the same way the edit lookup does.
        ' Enterprise records also need the insurer number and name, and care records need the
        ' ServiceType of the current register.
        Dim selectedRowIndex As Integer = spr_List.SelectedRows(0).Index
        Dim selectedKindItemCode As String = spr_List.Rows(selectedRowIndex).Cells(0).Value.ToString()

        If isSelectedEnterpriseService() Then

            '削除対象のサービスを表すエンティティを組み立てる
            Dim deleteEnterpriseService As New EnterpriseService()
            deleteEnterpriseService.SetInsuranceNo(spr_List.Rows(selectedRowIndex).Cells(SERVICE_HOKENNO).Value.ToString())
            deleteEnterpriseService.SetServiceKindCode(selectedKindItemCode.Substring(0, 2))
            deleteEnterpriseService.SetServiceItemCode(selectedKindItemCode.Substring(3, 4))
            deleteEnterpriseService.SetStartDate(Util.DateUtil.ToDominicalDate(spr_List.Rows(selectedRowIndex).Cells(1).Value.ToString(), True))
            deleteEnterpriseService.SetServiceName(spr_List.Rows(selectedRowIndex).Cells(2).Value.ToString())
            Dim enterpriseServiceMasterController As New ServiceMasterController
            enterpriseServiceMasterController.RemoveEnterpriseService(deleteEnterpriseService)
        Else
            '削除対象のサービスを表すエンティティを組み立てる
            Dim deleteService As New CareService()
            deleteService.SetServiceKindCode(selectedKindItemCode.Substring(0, 2))
            deleteService.SetServiceItemCode(selectedKindItemCode.Substring(3, 4))
            deleteService.SetStartDate(Util.DateUtil.ToDominicalDate(spr_List.Rows(selectedRowIndex).Cells(1).Value.ToString(), True))
            deleteService.SetServiceType(GetServiceRegister().GetServiceType())
            Dim masterController As New ServiceMasterController()
            masterController.RemoveCareService(deleteService)
        End If

        ' 一覧も更新した範囲を再セットする
        UpdateServiceList(Nothing)
        ' The insurer box is visible only on the Alone and Fixed tabs. There the list is filtered
        ' again by the insurer that is still entered.
        If icmb_InsNo.Visible Then
            btn_Kakutei_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' 介護サービスの「登録」時処理（更新処理もまとめられています）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RegistCareService()

        ' One method handles both insert and update. isNew and isCopy both insert, anything else
        ' modifies, and the flag used is cleared after a successful call.
        Dim registService As CareService = GetServiceRegister().AssembleCareService()

        Dim masterController As New ServiceMasterController()
        If (isNew) Then
            masterController.RegistCareService(registService)
            isNew = False
        ElseIf isCopy Then
            masterController.RegistCareService(registService)
            isCopy = False
        Else
            masterController.ModifyCareService(registService)
        End If

        ' 一覧も更新した範囲を再セットする
        UpdateServiceList(registService)

    End Sub


    ''' <summary>
    ''' 単位数マスタ一覧の表示
    ''' </summary>
    ''' <param name="targetServiceType">単位数マスタ一覧表示する場合のサービス区分</param>
    ''' <remarks>単位数マスタ一覧の再表示を行う</remarks>
    Private Sub SetServiceList(ByVal targetServiceType As ServiceType)

        ' Fills the grid with every record of a non-enterprise ServiceType. The insurer column is
        ' not written here.
        Dim masterController As New ServiceMasterController()
        Dim serviceList As IList = masterController.GetCareServices(targetServiceType)

        ' The grid is emptied first, then resized with SelectionChanged detached so that creating
        ' rows does not run the Delete and Copy update for each row.
        spr_List.RowCount = 0
        RemoveHandler spr_List.SelectionChanged, AddressOf spr_List_SelectionChanged
        spr_List.RowCount = serviceList.Count
        AddHandler spr_List.SelectionChanged, AddressOf spr_List_SelectionChanged
        For i As Integer = 0 To serviceList.Count - 1 Step 1
            Dim rowService As CareService = serviceList(i)
            ' ArrayListからヘッダー順にデータをセット
            spr_List.Rows(i).Cells(0).Value = rowService.GetServiceKindCode() + "-" + rowService.GetServiceItemCode
            spr_List.Rows(i).Cells(1).Value = Util.DateUtil.ToJapaneseMonth(rowService.GetStartDate())
            spr_List.Rows(i).Cells(2).Value = rowService.GetServiceName()
            spr_List.Rows(i).Cells(SERVICE_ENDDATE_COLUMN_INDEX).Value = DateUtil.ToJapaneseMonth(rowService.GetEndDate())
            Dim searchConfig As ServiceSearchConfiguration = rowService.GetSearchConfiguration()
            spr_List.Rows(i).Cells(SERVICE_SYOGUKSN_COLUMN_INDEX).Value = searchConfig.GetSyoguksn()

            spr_List.Rows(i).Cells(SERVICE_FACILITY_TYPE_COLUMN_INDEX).Value = searchConfig.GetFacilityType()
            spr_List.Rows(i).Cells(SERVICE_TOKUTEISYOGUKSN_COLUMN_INDEX).Value = searchConfig.GetTokuteiSyoguksn()
        Next i
        ' A non-empty list selects its first row and enables editing. An empty list disables Edit,
        ' Delete and Copy, since each of them reads the selected row.
        If spr_List.RowCount > 0 Then
            Call SelectRow(0)
            btn_Right.Enabled = True
            SetDeleteButtonEnabled(0)
        Else
            btn_Right.Enabled = False
            tlb_btn_Delete.Enabled = False
            tlb_btn_Fukusya.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 単位数マスタ一覧の表示
    ''' </summary>
    ''' <param name="targetServiceType">単位数マスタ一覧表示する場合のサービス区分</param>
    ''' <remarks>単位数マスタ一覧の再表示を行う</remarks>
    Private Sub SetServiceList(ByVal targetServiceType As EnterpriseServiceType)

        Dim masterController As New ServiceMasterController()
        Dim searchCondition As New EnterpriseService()

        ' The category code sent with the search is "2" for 独自, "1" for みなし and empty for 定率定額.
        Select Case targetServiceType
            Case EnterpriseServiceType.独自
                searchCondition.SetSogoServiceCategoryType("2")
            Case EnterpriseServiceType.定率定額
                searchCondition.SetSogoServiceCategoryType(String.Empty)
            Case EnterpriseServiceType.みなし
                searchCondition.SetSogoServiceCategoryType("1")
        End Select
        Dim serviceList As IList = masterController.GetCareServices(targetServiceType, searchCondition)

        Me.serviceList = serviceList

        ' Only the Minashi tab lists records at once. On the Alone and Fixed tabs the grid stays
        ' empty until btn_Kakutei_Click filters serviceList by an insurer.
        If targetServiceType = EnterpriseServiceType.みなし Then
            spr_List.RowCount = 0
            RemoveHandler spr_List.SelectionChanged, AddressOf spr_List_SelectionChanged
            spr_List.RowCount = serviceList.Count
            AddHandler spr_List.SelectionChanged, AddressOf spr_List_SelectionChanged
            For i As Integer = 0 To serviceList.Count - 1 Step 1
                ' ArrayListからヘッダー順にデータをセット
                Dim rowService As EnterpriseService = serviceList(i)

                spr_List.Rows(i).Cells(0).Value = rowService.GetServiceKindCode() + "-" + rowService.GetServiceItemCode
                spr_List.Rows(i).Cells(1).Value = Util.DateUtil.ToJapaneseMonth(rowService.GetStartDate())
                spr_List.Rows(i).Cells(2).Value = rowService.GetServiceName()
                spr_List.Rows(i).Cells(SERVICE_ENDDATE_COLUMN_INDEX).Value = DateUtil.ToJapaneseMonth(rowService.GetEndDate())
                Dim searchConfig As ServiceSearchConfiguration = rowService.GetSearchConfiguration()
                spr_List.Rows(i).Cells(SERVICE_SYOGUKSN_COLUMN_INDEX).Value = searchConfig.GetSyoguksn()

                spr_List.Rows(i).Cells(SERVICE_FACILITY_TYPE_COLUMN_INDEX).Value = searchConfig.GetFacilityType()
                spr_List.Rows(i).Cells(SERVICE_HOKENNO).Value = rowService.GetInsuranceNo()
                spr_List.Rows(i).Cells(SERVICE_TOKUTEISYOGUKSN_COLUMN_INDEX).Value = searchConfig.GetTokuteiSyoguksn()


            Next i
            If spr_List.RowCount > 0 Then
                Call SelectRow(0)
                btn_Right.Enabled = True
                SetDeleteButtonEnabled(0)
            Else
                btn_Right.Enabled = False
                tlb_btn_Delete.Enabled = False
                tlb_btn_Fukusya.Enabled = False
            End If
        Else
            Call clearList()
        End If
        ' The insurer choices for Alone and Fixed come from the insurer numbers in the fetched
        ' list plus the recently used insurers.
        If tab_Service.SelectedTab.Tag.Equals("SogojigyoServiceAlone") OrElse _
        tab_Service.SelectedTab.Tag.Equals("SogojigyoServiceFixed") Then
            setHokenshaList(serviceList)

        End If
    End Sub


    ''' <summary>
    ''' 単位数マスタ一覧の選択範囲を指定のサービスで選択状態にする
    ''' </summary>
    ''' <param name="service">選択範囲にしたいサービス種別</param>
    ''' <remarks></remarks>
    Public Sub UpdateServiceList(ByVal service As CareService)

        ' 単位数マスタ一覧を更新
        If isSelectedEnterpriseService() Then
            SetServiceList(getEnterpriseServiceType())
        Else
            SetServiceList(GetServiceRegister().GetServiceType())
        End If

        ' btn_Kakutei_Click validates the insurer box again and handles its own validation error,
        ' so a bad insurer leaves the list empty instead of throwing here.
        If getEnterpriseServiceType() = EnterpriseServiceType.独自 OrElse getEnterpriseServiceType() = EnterpriseServiceType.定率定額 Then
            btn_Kakutei_Click(Nothing, Nothing)
        End If

        If service Is Nothing Then

            ' SelectRow(0) leaves nothing selected when the reloaded list is empty.
            SelectRow(0)
            Exit Sub
        End If

        ' 単位数マスタ一覧の選択範囲を指定のサービスで選択状態にする
        For i As Integer = 0 To spr_List.RowCount - 1 Step 1
            ' Rows are matched on their displayed text. For example, kind "AF" and item "1234"
            ' match "AF-1234" in column 0, together with ToJapaneseMonth of the start date in
            ' column 1. If no row matches, the selection made by the reload stays.
            Dim serviceCode As String = spr_List.Rows(i).Cells(0).Value.ToString()
            Dim startDate As String = spr_List.Rows(i).Cells(1).Value.ToString()
            'A単位数リストの先頭カラムからコードを読み取る
            If serviceCode.Equals(service.GetServiceKindCode + "-" + service.GetServiceItemCode) _
            And startDate.Equals(Util.DateUtil.ToJapaneseMonth(service.GetStartDate())) Then
                SelectRow(i)
                SetDeleteButtonEnabled(i)
                ' 該当データが見つかった時点で終了
                Exit Sub
            End If
        Next i
    End Sub

    ''' <summary>
    ''' 指定行を選択状態にする
    ''' </summary>
    ''' <param name="rowIndex">選択する行のインデックス</param>
    ''' <remarks></remarks>
    Private Sub SelectRow(ByVal rowIndex As Integer)
        ' Clearing first keeps exactly one row selected. rowIndex must be less than RowCount when
        ' the grid is not empty.
        spr_List.ClearSelection()
        If spr_List.RowCount > 0 Then
            spr_List.Rows(rowIndex).Selected = True
            spr_List.Rows(rowIndex).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' 一覧の指定行にコードがあれば、削除ボタンと複写ボタンを使用可にする
    ''' </summary>
    ''' <param name="row">対象行のインデックス</param>
    ''' <remarks></remarks>
    Private Sub SetDeleteButtonEnabled(ByVal row As Integer)
        ' Only a full "KK-IIII" code (7 characters) enables Delete and Copy. A shorter code leaves
        ' both buttons as they were, because this method never disables them.
        Dim serviceCode As String = spr_List.Rows(row).Cells(0).Value.ToString()
        If serviceCode.Length < 7 Then
            Exit Sub
        End If

        tlb_btn_Delete.Enabled = True
        tlb_btn_Fukusya.Enabled = True
    End Sub

    ''' <summary>
    ''' 介護サービスに応じたサービス登録コンポーネントを返却する
    ''' </summary>
    ''' <returns>現在のタブに応じたサービス登録コンポーネント</returns>
    ''' <remarks></remarks>
    Private Function GetServiceRegister() As IServiceRegister

        ' Every tab page must carry one of these seven Tags. Any other Tag returns Nothing, and
        ' callers use the result without a null check.
        Select Case CStr(Me.tab_Service.SelectedTab.Tag)
            Case "CareService"
                Return ctrl_CareService

            Case "PreservationService"
                ' The "PreservationService" tab is served by ctrl_PreventionService.
                Return ctrl_PreventionService

            Case "CommunityService"
                Return ctrl_CommunityService

            Case "MunicipalityService"
                Return ctrl_MunicipalityService

            Case "SogojigyoServiceMinashi"
                Return ctrl_SogojigyoServiceMinashi

            Case "SogojigyoServiceAlone"
                Return ctrl_SogojigyoServiceAlone

            Case "SogojigyoServiceFixed"
                Return ctrl_SogojigyoServiceFixed

            Case Else
                Return Nothing

        End Select
    End Function
    Private Function GetPreviousTabServiceRegister() As IServiceRegister
        ' Same Tag-to-control mapping, applied to the last tab recorded by SelectedIndexChanged.
        ' Before the first recorded tab, oldSelectedTab is empty and Nothing is returned.
        Select Case Me.oldSelectedTab
            Case "CareService"
                Return ctrl_CareService

            Case "PreservationService"
                Return ctrl_PreventionService

            Case "CommunityService"
                Return ctrl_CommunityService

            Case "MunicipalityService"
                Return ctrl_MunicipalityService

            Case "SogojigyoServiceMinashi"
                Return ctrl_SogojigyoServiceMinashi

            Case "SogojigyoServiceAlone"
                Return ctrl_SogojigyoServiceAlone

            Case "SogojigyoServiceFixed"
                Return ctrl_SogojigyoServiceFixed

            Case Else
                Return Nothing

        End Select
    End Function
    ''' <summary>
    ''' タブがクリック時に選択の処理
    ''' </summary>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Function GetSelectingServiceType(ByVal e As System.Windows.Forms.TabControlCancelEventArgs) As ServiceType
        ' 対象のサービスを表す単位数エンティティを生成する
        Dim selectingServiceType As ServiceType

        ' The enterprise tabs have no ServiceType and fall to NULL.
        Select Case CStr(e.TabPage.Tag)
            Case "CareService"
                selectingServiceType = ServiceType.CARE
            Case "PreservationService"
                selectingServiceType = ServiceType.PRESERVATION
            Case "CommunityService"
                selectingServiceType = ServiceType.COMMUNITY
            Case "MunicipalityService"
                selectingServiceType = ServiceType.MUNICIPALITY
            Case Else
                selectingServiceType = ServiceType.NULL
        End Select
        Return selectingServiceType
    End Function


    ''' <summary>
    ''' タブ状態を介護コードに応じた状態に変更する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub searchAreaChange()

        Dim areaChanged As Boolean

        ' areaChanged becomes True only for the Alone and Fixed tabs; every other Tag leaves it
        ' False.
        Select Case CStr(Me.tab_Service.SelectedTab.Tag)
            Case "CareService"
                areaChanged = False
            Case "PreservationService"
                areaChanged = False
            Case "CommunityService"
                areaChanged = False
            Case "MunicipalityService"
                areaChanged = False
            Case "SogojigyoServiceMinashi"
                areaChanged = False
            Case "SogojigyoServiceAlone"
                areaChanged = True
            Case "SogojigyoServiceFixed"
                areaChanged = True
        End Select

        If areaChanged Then
            ' Moves the list down and shortens it to make room for the insurer row. Unscaled, this
            ' keeps the bottom edge at 629, close to the 628 of the default layout below.
            spr_List.Location = New Point(18, 234)
            spr_List.Size = New System.Drawing.Size(355, 395)
            ' The insurer panel is scaled with the font (AutoScaleMode.Font), the numbers above are not:
            ' the list starts 10 pixels below the panel (y=234 unscaled) and keeps its bottom edge.
            spr_List.Bounds = Rectangle.FromLTRB(spr_List.Left, tab_List.Top + tab_p_ServiceMaster.Bottom + 10, spr_List.Right, spr_List.Bottom)

            ' Shows the insurer number, insurer name and the Clear and Decide buttons.
            lbl_InsNo.Visible = True
            icmb_InsNo.Visible = True
            lbl_InsName.Visible = True
            ied_InsName.Visible = True
            btn_Clear.Visible = True
            btn_Kakutei.Visible = True

            ' 総合事業(独自・定率定額)へ移動したら常に一覧を空にして未決定扱いにする
            icmb_InsNo.SelectedIndex = -1
            icmb_InsNo.Text = String.Empty
            ied_InsName.Text = String.Empty
            setEnterpriseDefault()

        Else
            ' Restores the full-height list (108 + 520 = 628) and hides the insurer controls,
            ' which these tabs do not use.
            spr_List.Location = New Point(18, 108)
            spr_List.Size = New System.Drawing.Size(355, 520)
            lbl_InsNo.Visible = False
            icmb_InsNo.Visible = False
            lbl_InsName.Visible = False
            ied_InsName.Visible = False
            btn_Clear.Visible = False
            btn_Kakutei.Visible = False
            ' The toolbar state follows the rows already loaded by SetServiceList.
            setCareserviceDefault()
        End If

        ' Removes the pink error colour that checkHokenNo or CheckDigit may have left on the
        ' insurer box.
        icmb_InsNo.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' True only for the three Sogojigyo tabs. These tabs store records through the enterprise
    ''' controller calls and key them by insurer number.
    ''' </summary>
    Private Function isSelectedEnterpriseService() As Boolean
        Select Case CStr(Me.tab_Service.SelectedTab.Tag)
            Case "CareService"
                Return False
            Case "PreservationService"
                Return False
            Case "CommunityService"
                Return False
            Case "MunicipalityService"
                Return False
            Case "SogojigyoServiceAlone"
                Return True
            Case "SogojigyoServiceFixed"
                Return True
            Case "SogojigyoServiceMinashi"
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Maps the current tab to its EnterpriseServiceType. For a non-enterprise tab, or when no tab
    ''' is selected, Nothing is returned, which for this value type is the enum's zero value.
    ''' </summary>
    Private Function getEnterpriseServiceType() As EnterpriseServiceType
        If Me.tab_Service.SelectedTab IsNot Nothing Then
            Select Case CStr(Me.tab_Service.SelectedTab.Tag)
                Case "SogojigyoServiceAlone"
                    Return EnterpriseServiceType.独自
                Case "SogojigyoServiceFixed"
                    Return EnterpriseServiceType.定率定額
                Case "SogojigyoServiceMinashi"
                    Return EnterpriseServiceType.みなし

                Case Else
                    Return Nothing
            End Select
        Else

            Return Nothing
        End If

    End Function
    Private Sub RegistEnterpriseService()

        ' Assembles the record from the current enterprise register. It inserts for isNew or
        ' isCopy and modifies otherwise.
        Dim registService As Service = GetServiceRegister().AssembleCareService()

        Dim masterController As New ServiceMasterController()
        If isNew Then
            masterController.RegistEnterpriseService(registService)
            isNew = False
        ElseIf isCopy Then
            masterController.RegistEnterpriseService(registService)
            isCopy = False
        Else
            ' For an update, the insurer number set on the control by setHokenNo in btn_Left_Click
            ' is copied onto the record before it is modified.
            Dim sogoservice As EnterpriseService = registService
            sogoservice.SetInsuranceNo(DirectCast(GetServiceRegister(), SogojigyoServiceControl).insuranceNo)
            masterController.ModifyEnterpriseService(sogoservice)
        End If
        ' 一覧も更新した範囲を再セットする
        UpdateServiceList(registService)
    End Sub

    ''' <summary>
    ''' Fills the insurer box with the distinct insurer numbers found in the list plus the recently
    ''' used insurers, sorted ascending, and keeps the recent insurers for the name lookup.
    ''' </summary>
    Private Sub setHokenshaList(ByVal services As IList)


        Dim insuranceNos As New ArrayList
        For index As Integer = 0 To services.Count - 1 Step 1
            Dim serviceEntity As EnterpriseService = services(index)
            '保険者　コード専用地域保険者の場合
            If (Not (insuranceNos.Contains(serviceEntity.GetInsuranceNo()))) AndAlso (Not serviceEntity.GetInsuranceNo.Equals("000000")) Then
                insuranceNos.Add(serviceEntity.GetInsuranceNo())
            End If
        Next
        Dim serviceController As New ServiceMasterController
        Dim recentlyUsedInsuranceEntityList As IList = serviceController.GetRecentInsurances()
        For Each insuranceEntity As Insurance In recentlyUsedInsuranceEntityList
            If Not (insuranceNos.Contains(insuranceEntity.GetInsuranceNo())) Then
                insuranceNos.Add(insuranceEntity.GetInsuranceNo())
            End If
        Next
        Me.icmb_InsNo.Clear()

        ' All entries are six-character strings after checkHokenNo, so the default string sort
        ' puts them in numeric order.
        insuranceNos.Sort()
        For Each insuranceNo0 As Object In insuranceNos


            Me.icmb_InsNo.Items.Add(insuranceNo0.ToString())

        Next
        ' Stored for icmb_InsNo_TextChanged. Only insurers from this recent list get a name when
        ' their number is typed or picked.
        Me.insuranceEntityList = serviceController.GetRecentInsurances()


    End Sub

    ''' <summary>
    ''' Shows the name of the first recent insurer whose number equals the typed text. A number with
    ''' no match blanks the name, and an empty text leaves the name as it was.
    ''' </summary>
    Private Sub icmb_InsNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_InsNo.TextChanged
        If insuranceEntityList Is Nothing Then
            Return
        End If
        Dim insuranceNo As String = icmb_InsNo.Text
        If insuranceNo.Equals(String.Empty) Then
            Return
        End If
        Dim insuranceNames As IList = (From obj1 As Insurance In insuranceEntityList Where obj1.GetInsuranceNo() = insuranceNo Select (obj1.GetInsuranceName())).ToList()
        If insuranceNames.Count > 0 Then
            Me.ied_InsName.Text = insuranceNames(0).ToString()
        Else
            Me.ied_InsName.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Decides the insurer: validates it, shows only the rows of serviceList with that insurer
    ''' number, and locks the insurer entry. UpdateServiceList and DeleteCareService also call it
    ''' directly with Nothing arguments.
    ''' </summary>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        Try
            '保険者入力チェック
            checkHokenNo()
            ' serviceList must already hold the enterprise list fetched by SetServiceList, because
            ' the filter runs on it.
            Dim listMatchInsuranceNo As IList = (From obj1 As EnterpriseService In serviceList Where obj1.GetInsuranceNo() = icmb_InsNo.Text).ToList()
            'コントロール
            setEnterpriseDecide()
            setList(listMatchInsuranceNo)


        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        End Try
    End Sub

    Private Sub btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        'OKは押した場合のみクリアを行う
        If editting AndAlso MessageBoxViewer.ShowDialog("QKC002") <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' Empties the insurer and the list, then returns to the undecided enterprise state.
        ' editting is cleared explicitly afterwards.
        icmb_InsNo.Text = ""
        ied_InsName.Text = ""
        clearList()
        setEnterpriseDefault()
        editting = False
    End Sub

    ''' <summary>
    ''' Shows the given enterprise records in the grid, including the insurer column, with the same
    ''' row and button handling as SetServiceList.
    ''' </summary>
    Private Sub setList(ByVal services As IList)
        Dim rowService As EnterpriseService

        ' 単位数一覧の再表示
        spr_List.RowCount = 0
        RemoveHandler spr_List.SelectionChanged, AddressOf spr_List_SelectionChanged
        spr_List.RowCount = services.Count
        AddHandler spr_List.SelectionChanged, AddressOf spr_List_SelectionChanged
        For i As Integer = 0 To services.Count - 1 Step 1
            ' ArrayListからヘッダー順にデータをセット
            rowService = services(i)
            spr_List.Rows(i).Cells(0).Value = rowService.GetServiceKindCode() + "-" + rowService.GetServiceItemCode
            spr_List.Rows(i).Cells(1).Value = Util.DateUtil.ToJapaneseMonth(rowService.GetStartDate())
            spr_List.Rows(i).Cells(2).Value = rowService.GetServiceName()
            spr_List.Rows(i).Cells(SERVICE_ENDDATE_COLUMN_INDEX).Value = Util.DateUtil.ToJapaneseMonth(rowService.GetEndDate())
            Dim searchConfig As ServiceSearchConfiguration = rowService.GetSearchConfiguration()
            spr_List.Rows(i).Cells(SERVICE_SYOGUKSN_COLUMN_INDEX).Value = searchConfig.GetSyoguksn()

            spr_List.Rows(i).Cells(SERVICE_FACILITY_TYPE_COLUMN_INDEX).Value = searchConfig.GetFacilityType()
            spr_List.Rows(i).Cells(SERVICE_HOKENNO).Value = rowService.GetInsuranceNo()
            spr_List.Rows(i).Cells(SERVICE_TOKUTEISYOGUKSN_COLUMN_INDEX).Value = searchConfig.GetTokuteiSyoguksn()
        Next i
        If spr_List.RowCount > 0 Then
            Call SelectRow(0)
            btn_Right.Enabled = True
            SetDeleteButtonEnabled(0)
        Else
            btn_Right.Enabled = False
            tlb_btn_Delete.Enabled = False
            tlb_btn_Fukusya.Enabled = False
        End If

    End Sub

    Private Sub CheckDigit()
        'Business層のInsurance.ValidateInsuranceNo()を呼び出す
        '正しくない場合には InvalidInsuranceNoException が返却されるので
        'その場合にはInvalidDataExceptionを自分で組み立てる
        Try
            ' A failed check turns the box pink and is rethrown as WKN013 with the box as the
            ' control to focus.
            Insurance.ValidateInsuranceNo(icmb_InsNo.Text)
            icmb_InsNo.BackColor = Color.White
        Catch ex As InvalidInsuranceNoException
            'NG時の処理
            icmb_InsNo.BackColor = Color.Pink
            Throw New InvalidDataException("WKN013", icmb_InsNo)
        End Try
    End Sub
    '============================<mod start>===========================================
    Private Sub checkHokenNo()
        ' The insurer checks apply only to the Alone and Fixed tabs. They run in order: trim,
        ' required check (WKW073), length of exactly 6 (WKN003), then the digit check (WKN013).
        ' For example, " 123456 " is trimmed to six characters and passes the length check.
        If isSelectedEnterpriseService() AndAlso getEnterpriseServiceType() <> EnterpriseServiceType.みなし Then
            icmb_InsNo.Text = icmb_InsNo.Text.Trim()
            ' オンライン対応導入以前のデータで、総合事業（独自・定率定額）に登録が無いのであれば、直接登録を受けて付ける情報が無く、
            ' そのため保険者入力チェックの必要は無い
            If imported AndAlso _
                getEnterpriseServiceType() = EnterpriseServiceType.独自 OrElse getEnterpriseServiceType() = EnterpriseServiceType.定率定額 Then
                ' 必須入力にする
                If icmb_InsNo.Text.Equals(String.Empty) Then
                    icmb_InsNo.BackColor = Color.Pink
                    Throw New InvalidDataException("WKW073", icmb_InsNo)
                Else
                    icmb_InsNo.BackColor = Color.White
                End If
            End If
            '保険者コード桁数チェック
            If icmb_InsNo.Text.Length <> 6 Then
                icmb_InsNo.BackColor = Color.Pink
                Throw New InvalidDataException("WKN003", icmb_InsNo)
            Else
                icmb_InsNo.BackColor = Color.White
            End If
            'オンライン請求導入状態に関わらず保険者番号輸入チェック
            CheckDigit()
            ' 保険者入力にチェック
            setHokenNo()
        End If

        ' The Minashi tab skips all insurer checks and only copies its fixed insurer number.
        If getEnterpriseServiceType() = EnterpriseServiceType.みなし Then
            '保険者関係なし
            ' 保険者入力にチェック
            setHokenNo()
        End If

    End Sub

    Private Sub setHokenNo()

        ' The current register is cast to SogojigyoServiceControl, so this method may run only on
        ' one of the three enterprise tabs.
        If tab_Service.SelectedTab.Tag.Equals("SogojigyoServiceMinashi") Then
            DirectCast(GetServiceRegister(), SogojigyoServiceControl).insuranceNo = "000000"
        Else
            DirectCast(GetServiceRegister(), SogojigyoServiceControl).insuranceNo = icmb_InsNo.Text
        End If

    End Sub
    '============================<mod end>===========================================

    Private Sub clearHokenNo()

        ' Reopens the insurer box for a new entry and enables both the Clear and Decide buttons.
        icmb_InsNo.Enabled = True
        icmb_InsNo.Text = String.Empty
        icmb_InsNo.SelectedIndex = -1
        ied_InsName.Text = String.Empty
        btn_Clear.Enabled = True
        btn_Kakutei.Enabled = True

    End Sub

    ''' <summary>
    ''' The undecided state of the Alone and Fixed tabs. Only the insurer entry and Decide are
    ''' usable, the label is shown lime and bold, and every record action is disabled until an
    ''' insurer is decided. SetDefaultMode runs first, so a tab must already be recorded in
    ''' oldSelectedTab.
    ''' </summary>
    Private Sub setEnterpriseDefault()

        SetDefaultMode()
        icmb_InsNo.Enabled = True
        Me.lbl_InsNo.BackColor = System.Drawing.Color.Lime
        Me.lbl_InsNo.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        btn_Kakutei.Enabled = True
        btn_Clear.Enabled = False

        btn_Right.Enabled = False
        btn_Left.Enabled = False

        '新規作成
        tlb_btn_New.Enabled = False
        '複写作成
        tlb_btn_Fukusya.Enabled = False
        '削除
        tlb_btn_Delete.Enabled = False

        ' Clears the entry area of the current register so no record from an earlier insurer stays
        ' visible.
        GetServiceRegister().ClearGrpTouroku()


    End Sub

    ''' <summary>
    ''' Non-enterprise tabs always allow New. Copy and Delete follow whether the list has rows.
    ''' </summary>
    Private Sub setCareserviceDefault()

        '新規作成
        tlb_btn_New.Enabled = True

        If spr_List.RowCount > 0 Then
            '複写作成
            tlb_btn_Fukusya.Enabled = True
            '削除
            tlb_btn_Delete.Enabled = True
        Else
            '複写作成
            tlb_btn_Fukusya.Enabled = False
            '削除
            tlb_btn_Delete.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' The decided state: the insurer is locked with the cyan label, Decide is off, and Clear,
    ''' Edit, New and Copy are on. Delete is left as set by the list filler, and Register stays off
    ''' until a mode is entered.
    ''' </summary>
    Private Sub setEnterpriseDecide()
        icmb_InsNo.Enabled = False
        Me.lbl_InsNo.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_InsNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        btn_Kakutei.Enabled = False
        btn_Clear.Enabled = True
        '編集
        btn_Right.Enabled = True
        btn_Left.Enabled = False
        '新規作成
        tlb_btn_New.Enabled = True
        '複写作成
        tlb_btn_Fukusya.Enabled = True
    End Sub

    Private Sub clearList()
        ' Empties the grid without touching the buttons. Callers set their own button state.
        spr_List.RowCount = 0
    End Sub


    Private Sub ServiceMasterControl_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Brings the form in front of other windows once it is first shown.
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' 画面が閉じる時戻る処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoReturn(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing in reference mode disposes the form and returns focus to perForm without
        ' notifying the menu.
        If (isReference) Then
            '親がいるなら前に戻す
            Me.Dispose()

            If Not (perForm Is Nothing) Then
                perForm.WindowState = FormWindowState.Normal
                perForm.BringToFront()
            End If
            Exit Sub
        End If

        ' While editing, closing needs Yes to QKC004. Any other answer cancels the close, and the
        ' menu is notified only when the form really closes.
        If editting Then
            If MessageBoxViewer.ShowDialog("QKC004") = Windows.Forms.DialogResult.Yes Then
                observable.NotifyMenu()
                Me.Dispose()
            Else
                e.Cancel = True
            End If
        Else
            observable.NotifyMenu()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' グリッドをクリック時処理
    ''' </summary>
    ''' <param name="sender">参照イベント</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub spr_List_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_List.CellClick

        ' Clicks on the header row are ignored.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        ' Selecting the first cell of the clicked row keeps it the current cell, as the other
        ' selection code in this screen does.
        spr_List.Rows(e.RowIndex).Cells(0).Selected = True

    End Sub


    Private Sub ToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem.DropDownOpening
        ' The manual submenu is filled just before the help menu opens.
        Call SetFormHelp.SetSubItem(mnu_Manual)
    End Sub

#End Region

End Class
End Namespace
