' On load the control fills the calculation-unit choices, except inside the designer. Picking a
' service reads its kind and runs a fixed chain: it sets the mode, enables abbreviation as the
' kind allows, clears the calculation group, and sets remarks, special settings, period end and
' the facility-type list. It adds external service kinds when the kind permits, then shows a
' sample service. Business exceptions from these steps appear in an error dialog instead of
' propagating.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO
Imports Solratra.Kani.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Kani.Jigyosyo.Controller.Master

Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>登録処理が実行中または直後かを表すフラグ</summary>
    Private regist As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub PreservationServiceControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The designer sets DesignMode, so no master data is loaded while the control is being
        ' edited.
        If Me.DesignMode = True Then
            Return
        End If

        Try
            ''計算単位
            Me.SetCalcUnitData()

        Catch ex As Business.BusinessException
            Call MessageBoxViewer.ShowErrorDialog(ex)
            Return
        End Try

    End Sub
#Region " icmb_Code_SelectedIndexChanged サービス選択"
    ''' <summary>
    ''' サービス選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub icmb_Code_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Code.SelectedIndexChanged
        ' When the selection is cleared, the event still fires with no item, and then nothing is
        ' updated.
        If icmb_Code.SelectedItem Is Nothing Then
            Return
        End If
        Try
            Dim kind As ServiceKind = Me.GetSelectedServiceKind()

            Me.SetServiceMode()

            Me.SetEnabledAbbreviate(kind.CanAbbreviation())

            ' The calculation group is cleared before the code-dependent setters, so values from
            ' the previous service are removed first.
            Me.ClearGrpCalc()

            ''備考
            Me.SetRemarksCondition(kind.GetServiceKindCode())

            Me.SetSpecialSettingType(kind.GetServiceKindCode())

            Me.SetKikanEnd(kind.GetServiceKindCode())

            Me.SetShisetuRukeiType()

            ''外部サービス
            If kind.CanUseExternalService() Then
                Me.SetExternalServiceKindData(kind.GetServiceKindCode())
            End If

            'サンプルのサービス内容を表示
            findSampleService()

        Catch bex As Business.BusinessException
            Call MessageBoxViewer.ShowErrorDialog(bex)
        End Try

    End Sub
#End Region

#Region "施設類型と介護老人の設定"

    ''' <summary>
    ''' Each CodeName becomes an item showing its name, with the code in the second subitem.
    ''' Clearing the list and setting the index to -1 drops any earlier choice on every service
    ''' change.
    ''' </summary>
    Private Sub SetShisetuRukeiType()
        Dim masterCtrl As New ServiceMasterDataController()

        Dim coll As IList = masterCtrl.GetShisetuRukeis()
        Me.icmb_ShisetuRukei.Items.Clear()
        Me.icmb_ShisetuRukei.SelectedIndex = -1

        Dim nIndex As Integer
        For Each codeItem As CodeName In coll
            nIndex = Me.icmb_ShisetuRukei.Items.Add(codeItem.GetName())
            Me.icmb_ShisetuRukei.Items(nIndex).SubItems.Add(codeItem.GetCode())
        Next
    End Sub

    ''' <summary>
    '''    繰返回数
    ''' </summary>
    Private Sub icmb_Tani_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Tani.SelectedIndexChanged
        ' With no unit selected, the current count is kept but made editable.
        If icmb_Tani.SelectedItem Is Nothing Then
            inm_Kaisu.Enabled = True
            Return
        End If
        ' Unit code "03" fixes the count at 1 and locks it, unless the service kind is "67" or
        ' "35", which get 0 and stay editable. For example, "03" with kind "12" gives a locked 1.
        ' If "03" is chosen with no service selected, the count is left unchanged.
        If CStr(icmb_Tani.SelectedItem.SubItems(1).Value).Equals("03") Then
            If Not icmb_Code.SelectedItem Is Nothing Then
                Dim kind As ServiceKind = CType(icmb_Code.SelectedItem.SubItems(1).Value, ServiceKind)
                If kind.GetServiceKindCode().Equals("67") OrElse kind.GetServiceKindCode().Equals("35") Then
                    inm_Kaisu.Value = 0
                    inm_Kaisu.Enabled = True
                Else
                    inm_Kaisu.Value = 1
                    inm_Kaisu.Enabled = False
                End If
            End If
        Else
            inm_Kaisu.Value = 0
            inm_Kaisu.Enabled = True
        End If

    End Sub

#End Region

End Class
End Namespace
