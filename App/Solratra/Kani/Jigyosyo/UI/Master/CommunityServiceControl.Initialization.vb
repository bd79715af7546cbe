' Drives the community-service entry control, and the Load handler fills calculation-unit data
' except in the designer. Picking a code switches to service mode, clears the calculation group
' and reconfigures remarks, special settings and the master button for the selected service kind,
' then looks up a sample service. The master button opens a list dialog filtered by that kind and,
' on OK, switches to master mode and applies the chosen service. The unit selection controls
' whether the count field is editable. Business errors are shown in an error dialog rather than
' raised.
Imports Solratra.Kani.Jigyosyo.Business
Imports Solratra.Kani.Jigyosyo.Business.Master.TO

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "変数"
    ''' <summary>複数事業所を登録しているか評価するためのフラグ</summary>
    Private regist As Boolean = False
#End Region
#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
#End Region
#Region "フォームイベント"
    Private Sub CommunityServiceControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Skipping at design time keeps the designer from calling into the business layer.
        If Me.DesignMode = True Then
            Exit Sub
        End If
        Try
            Me.SetCalcUnitData()
        Catch boEx As BusinessException
            MessageBoxViewer.ShowErrorDialog(boEx)
        End Try
    End Sub
#End Region

#Region "イベント"
    Private Sub btn_DispMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DispMaster.Click
        Dim selectedKind As ServiceKind = Me.GetSelectedServiceKind

        ' The list form is created on first use and reused, so it stays between clicks.
        If Me.communityServiceListForm Is Nothing Then
            Me.communityServiceListForm = New CommunityServiceListForm()
        End If
        If Me.communityServiceListForm.ShowDialog(Me, selectedKind) = Windows.Forms.DialogResult.OK Then
            Dim Service As CareService = Me.communityServiceListForm.GetSelectedCommunityService
            'マスタ選択モードに遷移
            Me.SetMasterMode()
            Me.SetService(Service, True)
            ' Focus lands on the unit field after the chosen service has been applied.
            Me.ActiveControl = Me.inm_Tani
        End If
    End Sub

    Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged
        'コードが未選択の場合は処理を抜ける
        If Me.icmb_Code.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Try
            Dim selectedKind As ServiceKind = Me.GetSelectedServiceKind

            '**** サービス選択モードに遷移 ***
            'マスタ選択と非表示ラベルの制御
            Me.SetServiceMode()
            '略称ラベルの制御
            Me.SetEnabledAbbreviate(selectedKind.CanAbbreviation)
            ' Each code change resets this checkbox, so a previous choice never carries over.
            Me.chk_Kyushochinyusyosya.Checked = False

            '******************************
            'grp_Calcのクリア
            Me.ClearGrpCalc()

            '***** サービス種類の選択によって変更する箇所 *****
            ''備考欄
            Me.SetRemarksCondition(selectedKind.GetServiceKindCode)
            ''特殊設定条件
            Me.SetSpecialSettingType(selectedKind.GetServiceKindCode)
            ''マスタボタン
            Me.SetDispMasterButton()

            Me.findSampleService()
        Catch boEx As BusinessException
            MessageBoxViewer.ShowErrorDialog(boEx)
        End Try
    End Sub

    Private Sub icmb_Tani_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Tani.SelectedIndexChanged
        ''単位が未選択ならば抜ける
        If Me.icmb_Tani.SelectedItem Is Nothing Then
            ' With no unit selected, the count stays editable and keeps its current value.
            Me.inm_Kaisu.Enabled = True
            Exit Sub
        End If
        ''単位:「日」を選択した場合
        If CStr(Me.icmb_Tani.SelectedItem.SubItems(1).Value).Equals("03") Then
            ' For this unit the count is fixed at 1 and locked.
            Me.inm_Kaisu.Value = 1
            Me.inm_Kaisu.Enabled = False
        Else
            ' Any other unit resets the count to 0 and unlocks it.
            Me.inm_Kaisu.Value = 0
            Me.inm_Kaisu.Enabled = True
        End If

    End Sub
#End Region

End Class
End Namespace
