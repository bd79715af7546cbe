' A modal picker that lists the services of one service kind in a Spread grid and hands back the
' service object on the chosen row. Callers may call setSogojigyouFlag and setSearchCondition
' first, because ShowDialog loads the list once from those fields before the form opens. The
' fetched list is cached in serviceList. The show-all checkbox redraws that cached list either in
' full or filtered to open-ended entries. Each row keeps its service object in column 4, where
' GetSelectedCommunityService reads it back from the active row.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Controller.Master
Imports Solratra.Kani.Jigyosyo.Util
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace Solratra.Kani.Jigyosyo.UI.Master
Public Class CommunityServiceListForm

    Private serviceKind As ServiceKind
    ''' <summary>
    ''' The full, unfiltered result of the last fetch. Filtering always starts from this list, so
    ''' toggling the checkbox never queries the controller again.
    ''' </summary>
    Private serviceList As IList

    ''' <summary>
    ''' Read only by SetCommunityServiceList, so this and searchCondition take effect only if set
    ''' before ShowDialog.
    ''' </summary>
    Private sogojigyouFlag As Boolean = False
    Private searchCondition As EnterpriseService

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <param name="serviceKind"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal serviceKind As ServiceKind) As DialogResult

        ' Stored before loading because SetCommunityServiceList reads the kind code from this
        ' field.
        Me.serviceKind = serviceKind
        Me.lbl_ServiceKind.Text = serviceKind.GetServiceKindCode() & "：" & serviceKind.GetServiceKindName()

        ' Fills the grid before the base ShowDialog blocks, so the list is already populated when
        ' the form appears.
        SetCommunityServiceList()

        Me.ActiveControl = Me.spr_ServiceList

        Return MyBase.ShowDialog(owner)
    End Function

    ''' <summary>
    ''' 選択されたサービス情報を返します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetSelectedCommunityService() As CareService

        Dim index As Integer = spr_ServiceList_Sheet1.ActiveRowIndex
        ' Column 4 holds the service object that SetList put on each row, not display text.
        Return spr_ServiceList_Sheet1.Cells(index, 4).Value

    End Function

    ''' <summary>
    ''' キャンセルボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        ' No DialogResult is set here, so a modal form closed this way reports Cancel to the
        ' caller.
        Me.Close()
    End Sub

    ''' <summary>
    ''' 確定ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' サービス一覧ダブルクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_ServiceList_DoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_ServiceList.CellDoubleClick

        ' Set to OK before closing so the caller can tell a choice was made and then read it
        ' through GetSelectedCommunityService.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' 一覧に地域密着型サービス情報を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCommunityServiceList()

        Dim controller As ServiceMasterController = New ServiceMasterController()
        Dim services As IList

        If sogojigyouFlag Then

            ' Writes the kind code into the caller's condition object itself. A new empty
            ' condition is used only when none was supplied.
            Dim entService As EnterpriseService = searchCondition
            If entService Is Nothing Then
                entService = New EnterpriseService()
            End If
            entService.SetServiceKindCode(serviceKind.GetServiceKindCode())
            services = controller.GetEnterpriseServiceByType(entService)
        Else

            ' Without the flag, imported services of type Community for the current kind are
            ' fetched instead.
            services = controller.GetImportedCommunityServices(ServiceType.Community, serviceKind.GetServiceKindCode)

        End If

        Me.serviceList = services

        ' Goes through getCapableServiceList so the first display already honours the checkbox
        ' state.
        SetList(getCapableServiceList())

    End Sub

    ''' <summary>
    ''' 指定された行位置を選択候補とします。
    ''' </summary>
    ''' <param name="rowIndex"></param>
    ''' <remarks></remarks>
    Private Sub SelectCommunityServiceRow(ByVal rowIndex As Integer)

        spr_ServiceList_Sheet1.ClearSelection()
        spr_ServiceList_Sheet1.ActiveRowIndex = rowIndex
        ' Highlights one row across columns 0 to 2. The name's span covers column 3, and the
        ' hidden object column 4 stays outside the selection.
        spr_ServiceList_Sheet1.AddSelection(rowIndex, 0, 1, 3)

    End Sub

    ''' <summary>
    ''' 介護保険サービスを有効期間で絞り込みます。
    ''' </summary>
    ''' <param name="serviceList"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function filterService(ByRef serviceList As IList) As IList

        ' Keeps only items whose end date equals "99999999" and returns a new list, leaving the
        ' cached list intact. Each item is cast to Service, so an item of another type throws.
        Return serviceList.Cast(Of Object).Where(Function(obj) CType(obj, Service).GetEndDate = "99999999").ToList

    End Function

    ''' <summary>
    ''' チェックボックス変更時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chk_ShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ShowAll.CheckedChanged

        ' Redraws from the cached list without refetching.
        SetList(getCapableServiceList())
    End Sub

    ''' <summary>
    ''' 一覧を設定します。
    ''' </summary>
    ''' <param name="services"></param>
    ''' <remarks></remarks>
    Private Sub SetList(ByVal services As IList)


        ' 画面に設定
        Dim dataModel As ISheetDataModel = spr_ServiceList_Sheet1.Models.Data
        ' Setting the count to zero first drops the previous rows before the new count is applied.
        dataModel.RowCount = 0
        dataModel.RowCount = services.Count

        Dim service As CareService
        For i As Integer = 0 To dataModel.RowCount - 1

            ' データセット
            service = services(i)

            ' 各セルに値を設定
            dataModel.SetValue(i, 0, service.GetServiceKindCode & "-" & service.GetServiceItemCode)                '地域密着型サービスコード
            dataModel.SetValue(i, 1, DateUtil.ToJapaneseMonth(service.GetStartDate))                           '事業対象期間（自）
            dataModel.SetValue(i, 2, service.GetServiceName)                                                   '名称 
            ' Lets the name fill columns 2 and 3 in the grid.
            spr_ServiceList_Sheet1.Cells(i, 2).ColumnSpan = 2                                                  '名称のColspan
            dataModel.SetValue(i, 4, service)                                                                  '非表示項目

        Next

        '明細が1件以上の場合
        If dataModel.RowCount > 0 Then
            'グリッドの1行目を選択
            SelectCommunityServiceRow(0)
            ' The confirm button is enabled only while at least one row is listed. Row 0 is made
            ' active, so a selection is always available.
            Me.btn_Kakutei.Enabled = True
        Else
            Me.btn_Kakutei.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 総合事業フラグを設定します。
    ''' </summary>
    ''' <param name="flag"></param>
    ''' <remarks></remarks>
    Public Sub setSogojigyouFlag(ByVal flag As Boolean)

        sogojigyouFlag = flag
    End Sub

    ''' <summary>
    ''' 検索条件を設定します。
    ''' </summary>
    ''' <param name="condition"></param>
    ''' <remarks></remarks>
    Public Sub setSearchCondition(ByVal condition As EnterpriseService)

        searchCondition = condition
    End Sub

    ''' <summary>
    ''' 現在表示すべきサービス一覧を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getCapableServiceList() As IList

        ' When checked, the whole cached list is shown. Otherwise only entries with the open end
        ' date "99999999" are shown.
        If chk_ShowAll.Checked = True Then
            Return serviceList
        End If
        Return filterService(serviceList)
    End Function

End Class
End Namespace
