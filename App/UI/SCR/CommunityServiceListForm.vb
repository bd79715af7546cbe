' Shows a modal list of services for one service kind and hands back the entry the user picks. The
' caller may set the flag and search condition, then calls the ShowDialog overload, which stores
' the kind, loads serviceList from ServiceMasterController and opens the form. The flag decides
' which controller query fills serviceList. SetList fills a four-column grid and keeps each
' CareService object in column 3, so GetSelectedCommunityService can return it after the form
' closes. A check box switches between the whole stored list and only entries whose end date
' equals "99999999", redrawing from the stored list without querying again.
Option Strict On
Imports Business.Master.TO
Imports Controller.Master

Namespace UI.SCR
''' <summary>
''' サービス一覧画面
''' </summary>
''' <remarks></remarks>
Public Class CommunityServiceListForm

    '''　サービス種類
    Private serviceKind As ServiceKind

    '''　サービス一覧
    Private serviceList As System.Collections.IList

    '''　総合事業フラグ
    Private sogojigyouFlag As Boolean = False

    ''' <summary>
    ''' サービスマスタ検索条件
    ''' </summary>
    ''' <remarks></remarks>
    Private searchCondition As EnterpriseService

    '''<summary>
    ''' サービス一覧画面表示
    ''' </summary>
    ''' <returns>OK/Cancel</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal serviceKind As ServiceKind) As DialogResult

        Me.serviceKind = serviceKind
        Me.lbl_ServiceKind.Text = serviceKind.GetServiceKindCode + "：" + serviceKind.GetServiceKindName
        ' Must run after serviceKind is stored, because the query uses its code. setSogojigyouFlag
        ' and setSearchCondition only take effect if they are called before this overload.
        Me.SetCommunityServiceList()
        Me.ActiveControl = spr_ServiceList

        Return MyBase.ShowDialog(owner)

    End Function

    Public Function GetSelectedCommunityService() As CareService
        ' ユーザーが選択したコード

        Dim index As Integer = Me.spr_ServiceList.SelectedRows(0).Index
        ' Returns the CareService object that SetList stored in column 3. It expects a selected
        ' row; SetList selects row 0 whenever the list is not empty.
        Return DirectCast(Me.spr_ServiceList.Rows(index).Cells(3).Value, CareService)

    End Function

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    'OKボタンクリック
    Private Sub btn_Kakutei_Click(sender As Object, e As EventArgs) Handles btn_Kakutei.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' スプレッドをダブルクリック
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub spr_ServiceList_DoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles spr_ServiceList.CellDoubleClick

        ' RowIndex is -1 for the column header, so header double clicks are ignored. A data-row
        ' double click accepts that row and closes the form with OK.
        If e.RowIndex <> -1 Then
            Me.spr_ServiceList.Rows(e.RowIndex).Cells(0).Selected = True
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' 事業所サービス種類一覧をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCommunityServiceList()

        '事業所サービス種類画面にて選択した事業所のサービス一覧を取得
        Dim controller As New ServiceMasterController

        If Me.sogojigyouFlag Then
            ' Uses the caller's condition if one was set, otherwise a new one. Because the same
            ' object is used, the caller's condition also receives this kind code.
            Dim searchTarget As EnterpriseService = If(Me.searchCondition, New EnterpriseService)
            searchTarget.SetServiceKindCode(serviceKind.GetServiceKindCode)
            Me.serviceList = controller.GetEnterpriseServiceByType(searchTarget)
        Else
            Me.serviceList = controller.GetImportedCommunityServices(ServiceType.COMMUNITY, serviceKind.GetServiceKindCode)
        End If

        'サービス一覧領域にサービスコード、適用開始年月、サービス名称をセットする
        SetList(getCapableServiceList())

    End Sub

    '指定した行を選択状態にする
    Private Sub SelectCommunityServiceRow(ByVal rowIndex As Integer)
        Me.spr_ServiceList.ClearSelection()

        ' Clearing first leaves exactly one selected row, so SelectedRows(0) in
        ' GetSelectedCommunityService points at this row.
        Me.spr_ServiceList.Rows(rowIndex).Selected = True
        Me.spr_ServiceList.Rows(rowIndex).Cells(0).Selected = True
    End Sub

    ''' <summary>
    ''' 適用終了年月が99999999以外の場合に情報を表示しない
    ''' </summary>
    ''' <param name="serviceList">サービス一覧</param>
    ''' <returns>フィルタ済みのサービス一覧</returns>
    Private Function filterService(ByRef serviceList As IList) As IList
        Const endOfLong As String = "99999999"
        ' Each element must be a Service for the DirectCast. ToList builds a new list, so
        ' serviceList itself stays unfiltered for the show-all case.
        Return (From obj As Object In serviceList Where DirectCast(obj, Service).GetEndDate() = endOfLong).ToList()
    End Function

    ''' <summary>
    ''' チェックボックスの値に基づいてサービス一覧セット
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント</param>
    Private Sub chk_ShowAll_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ShowAll.CheckedChanged
        SetList(getCapableServiceList())
    End Sub

    ''' <summary>
    ''' サービス一覧にデータをセットする
    ''' </summary>
    ''' <param name="services">サービス一覧</param>
    Private Sub SetList(services As IList)
        ' Setting the count to 0 first drops the old rows, so each call rebuilds the grid from
        ' scratch.
        spr_ServiceList.RowCount = 0
        spr_ServiceList.RowCount = services.Count
        For rowIndex As Integer = 0 To spr_ServiceList.RowCount - 1
            ' Each element must be a CareService, or CType fails.
            Dim row As CareService = CType(services(rowIndex), CareService)
            spr_ServiceList.Rows(rowIndex).Cells(0).Value = row.GetServiceKindCode & "-" & row.GetServiceItemCode
            spr_ServiceList.Rows(rowIndex).Cells(1).Value = Util.DateUtil.ToJapaneseMonth(row.GetStartDate)
            spr_ServiceList.Rows(rowIndex).Cells(2).Value = row.GetServiceName
            spr_ServiceList.Rows(rowIndex).Cells(3).Value = row
        Next

        If spr_ServiceList.RowCount > 0 Then
            'データが１件以上の場合
            '先頭行を選択して
            '確定Buttonをイネーブルにする
            SelectCommunityServiceRow(0)
            btn_Kakutei.Enabled = True
        Else
            'データが０件の場合
            '確定Buttonをディセーブルにする
            btn_Kakutei.Enabled = False
        End If

    End Sub
    Public Sub setSogojigyouFlag(ByVal flag As Boolean)

        Me.sogojigyouFlag = flag

    End Sub
    Public Sub setSearchCondition(ByVal condition As EnterpriseService)

        Me.searchCondition = condition

    End Sub

    Private Function getCapableServiceList() As IList
        ' Example: if three entries are stored and only one has end date "99999999", then
        ' unchecked shows 1 row and checked shows all 3.
        Return If(chk_ShowAll.Checked, serviceList, filterService(serviceList))
    End Function

    'スプレッドのセルをクリックする
    ''' <summary>
    ''' スプレッドのセルをクリックし選択状態にする
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント</param>
    Private Sub spr_ServiceList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles spr_ServiceList.CellClick
        If e.RowIndex <> -1 Then
            ' Clicking any cell moves the selection to the first cell of that row. Header clicks
            ' (-1) are ignored.
            Me.spr_ServiceList.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub

End Class
End Namespace
