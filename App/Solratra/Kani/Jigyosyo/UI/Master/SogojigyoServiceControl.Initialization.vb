' Part of a Windows Forms user control that edits one service master entry, covering loading,
' choosing a service from a reference list, reacting to code and unit selections, and
' construction. On load, init runs and the three lookup combos are filled. The reference button
' opens a reused list dialog filtered by the current kind and code, and copies the chosen service
' into the control. A code change trims or rebuilds the area-rate combo, sets the benefit rate,
' then reuses the code field's leave handler. The tab type given to the constructor decides which
' tab-specific rules apply.
Imports Solratra.Kani.Jigyosyo.Business
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Controller.Master

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region " イベント処理 "

#Region " コントロール(フォーム) "


    ''' <summary>
    ''' データ画面ロード
    ''' </summary>
    Private Sub CommunityServiceControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the designer the lookup loading is skipped, so the control can be drawn without
        ' fetching data.
        If Me.DesignMode Then
            Exit Sub
        End If

        Try
            Call init()
            ''単位数単位｛01:点／02:単位}
            Call SetCalcUnitData()
            ''回数制限期間｛01:日／02:月／03:年}
            Call SetKaisuuLmtTrmData()
            ''特殊地域加算率区分｛01:地域加算に準ずる他の特別地域加算／02:山間、離島等の地／03:新辺地／04:過疎}
            Call SetKubunData()
        Catch ex As BusinessException
            ' Only BusinessException is caught and shown; any other exception leaves this handler.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub
#End Region

#Region " ボタン "

    ''' <summary>
    ''' 参照マスタボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btn_DispMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DispMaster.Click
        Dim category As ServiceKind = GetSelectedServiceKind()
        ' The list form is created once and reused on later clicks, but its flag and search
        ' condition are set again on every click.
        If communityServiceListForm Is Nothing Then
            communityServiceListForm = New CommunityServiceListForm()
        End If

        ' 総合事業を参照する場合、コンボクリックではない　
        communityServiceListForm.setSogojigyouFlag(True)


        Dim condition As New EnterpriseService
        condition.SetServiceKindCode(GetSelectedServiceKind.GetServiceKindCode)
        condition.SetServiceItemCode(ied_Code.Text)
        communityServiceListForm.setSearchCondition(condition)

        ' Only an OK result changes the control; on cancel the fields stay as they were.
        If communityServiceListForm.ShowDialog(Me, category) = DialogResult.OK Then
            Dim selectedService As CareService = communityServiceListForm.GetSelectedCommunityService()

            ' 参照マスタの情報を編集する
            Call SetMasterMode()

            ' サービスの設定
            Call SetService(selectedService)
            ' フォーカス移動
            Me.ActiveControl = inm_Tani

        End If

    End Sub

#End Region

#Region " その他 "

    ''' <summary>
    ''' サービス項目コード変更時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged
        ' Nothing selected, for example while the list is being cleared, means nothing to update.
        If icmb_Code.SelectedItem Is Nothing Then Exit Sub
        Call SetDispMasterButton()

        Dim controller As New ServiceMasterController

        ''総合事業Tabの場合のみ
        ''費用3,5.6,7の場合は、率,2の場合は金額入力不可として、初期値0とする
        If sogojigyoTab = EnterpriseServiceType.SOGOJIGYO Then
            setRateEnable()
        End If


        Dim index As Integer
        Dim findIndex As Integer
        Dim itemKubun As GrapeCity.Win.Editors.ListItem
        Dim kubun As String

        ' The first two characters of the code pick the rule, so the text must be at least two
        ' characters long or Substring throws.
        Select Case icmb_Code.Text.Substring(0, 2)
            Case "A5", "A6"
                index = 0

                ' Entries whose second sub-item is "01" or "10" are removed. findIndex is stepped
                ' back so the item that moves into the freed slot is checked next. The loop stops
                ' after two removals. Example: with "01", "02", "10", only "02" remains.
                For findIndex = 0 To icmb_Kubun.Items.Count - 1
                    itemKubun = icmb_Kubun.Items(findIndex)
                    kubun = itemKubun.SubItems(1).Value.ToString

                    If kubun = "01" OrElse kubun = "10" Then
                        icmb_Kubun.Items.Remove(itemKubun)
                        findIndex -= 1
                        index += 1
                        If index = 2 Then
                            Exit For
                        End If
                    End If
                Next
            Case Else
                ' For any other code the list is cleared and refilled in full, which restores
                ' entries removed by an earlier A5 or A6 choice.
                icmb_Kubun.Items.Clear()
                SetKubunData()
        End Select

        ' On this tab the benefit rate follows the code prefix: "AF1234" gives 100, and any other
        ' prefix gives 90.
        If sogojigyoTab = EnterpriseServiceType.TSUUSHOKYOTAKUKA Then
            If icmb_Code.Text.Substring(0, 2).Equals("AF") Then
                inm_Kyufuritsu.Value = 100
            Else
                inm_Kyufuritsu.Value = 90
            End If

        End If

        ' The code field's leave logic runs here too, so a combo choice is handled like a typed
        ' code.
        ied_Code_Leave(sender, e)

        Call setTaisyoTaisyogai2Enable()
    End Sub


    ''' <summary>
    ''' 算定単位変更時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Tani_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Tani.SelectedIndexChanged
        ' With no unit selected, the count is left open for input and reset to 0.
        If (icmb_Tani.SelectedItem Is Nothing) Then
            inm_Kaisu.Enabled = True
            inm_Kaisu.Value = 0
            Exit Sub
        End If
        ' The handler is detached so that setting Checked below does not fire
        ' chk_Abbreviate_CheckedChanged; it is attached again after the change.
        RemoveHandler chk_Abbreviate.CheckedChanged, AddressOf Me.chk_Abbreviate_CheckedChanged
        ' 月額の場合、回数は1回のみとする
        If CStr(icmb_Tani.SelectedItem.SubItems(1).Value).Equals("03") Then
            inm_Kaisu.Value = 1
            inm_Kaisu.Enabled = False
            chk_Abbreviate.Checked = True
        Else
            inm_Kaisu.Value = 0
            inm_Kaisu.Enabled = True
            chk_Abbreviate.Checked = False
        End If
        AddHandler chk_Abbreviate.CheckedChanged, AddressOf Me.chk_Abbreviate_CheckedChanged
        If sogojigyoTab = EnterpriseServiceType.TSUUSHOKYOTAKUKA Then
            Dim controller As New ServiceMasterController
            ' If IsImported(False) returns True, the count is locked again even when the step
            ' above had just unlocked it.
            Dim used As Boolean = controller.IsImported(False)
            If used Then
                inm_Kaisu.Enabled = False
            End If

        End If
    End Sub
#End Region


#End Region

#Region " モード変更 "

    Private regist As Boolean = False
    ' 登録・変更モード
    Private serviceNameMoto As String = String.Empty
    Private insuranceNo As String = String.Empty

    ''' <summary>
    ''' The tab type stored here drives the tab-specific branches in the combo handlers above.
    ''' </summary>
    Public Sub New(ByVal sogojigyoTab As EnterpriseServiceType)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.sogojigyoTab = sogojigyoTab
        Call init()
    End Sub

#End Region

End Class
End Namespace
