' Declares the designer-held fields of this service user control and handles its disposal. The
' control derives from UserControl and implements IServiceRegister. The group boxes, labels, check
' boxes, radio buttons and custom combo, number, text and date controls below are Friend
' WithEvents fields, so code in the class can bind their events. Dispose releases the designer
' component container before the base control cleans up. Two private fields keep a
' CommunityServiceListForm reference and an EnterpriseServiceType value alongside the controls.
Imports UI.SCR
Imports UI.Common
Imports Common
Imports CodeStandard

Namespace UI.SCR

    ''' <summary>
    ''' 総合事業サービスコントロール
    ''' </summary>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class SogojigyoServiceControl
        Inherits System.Windows.Forms.UserControl
        Implements IServiceRegister

        'ユーザー コントロールがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The Try/Finally makes MyBase.Dispose run even when disposing the component container
            ' throws, so the control's own resources are still released.
            Try
                ' When disposing is False the call comes from finalization, and other managed
                ' objects must not be touched, so the container is released only on an explicit
                ' Dispose. The Nothing check covers a control that was built without any designer
                ' components.
                If disposing AndAlso components IsNot Nothing Then
                    ' Disposing the container also disposes every component registered in it.
                    components.Dispose()
                End If
            Finally
                ' The base UserControl releases its window handle and its child controls, so this
                ' call must stay in the Finally block.
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows フォーム デザイナーで必要です。
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Because these fields are WithEvents, assigning a new control instance to one of them
        ''' moves any Handles-bound event handlers to the new instance and detaches them from the
        ''' old one.
        ''' </summary>
        Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
        Friend WithEvents chk_Abbreviate As System.Windows.Forms.CheckBox
        Friend WithEvents btn_DispMaster As System.Windows.Forms.Button
        Friend WithEvents grp_Option As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_TokusyuKubun As System.Windows.Forms.Label
        Friend WithEvents lbl_Shikyugendogaku As System.Windows.Forms.Label
        Friend WithEvents grp_TaisyoTaisyogai2 As System.Windows.Forms.GroupBox
        Friend WithEvents rdo_Taisyo2 As System.Windows.Forms.RadioButton
        Friend WithEvents rdo_Taisyogai2 As System.Windows.Forms.RadioButton
        Friend WithEvents grp_Santei As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
        Friend WithEvents lbl_SanteiTani As System.Windows.Forms.Label
        Friend WithEvents grp_Hihokensya As System.Windows.Forms.GroupBox
        Friend WithEvents chk_Shien1 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Shien2 As System.Windows.Forms.CheckBox
        Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
        Friend WithEvents lbl_ShuruiCode As System.Windows.Forms.Label
        Friend WithEvents lbl_Ryakusyo As System.Windows.Forms.Label
        Friend WithEvents lbl_NengetsuKikan As System.Windows.Forms.Label
        Friend WithEvents lbl_Tanisu As System.Windows.Forms.Label
        Friend WithEvents lbl_KomokuCode As System.Windows.Forms.Label
        Friend WithEvents chk_Jigyotaisyousya As System.Windows.Forms.CheckBox
        Friend WithEvents lbl_KaisuuLmtTrm As System.Windows.Forms.Label
        Friend WithEvents grp_Kyufuritsu As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_Riyousyafutangaku As System.Windows.Forms.Label
        Friend WithEvents lbl_Kyufuritsu As System.Windows.Forms.Label
        Friend WithEvents lbl_Rate2Per As System.Windows.Forms.Label
        Friend WithEvents lbl_Rate2 As System.Windows.Forms.Label
        Friend WithEvents lbl_Rate As System.Windows.Forms.Label
        Friend WithEvents lbl_RatePer As System.Windows.Forms.Label
        Friend WithEvents lbl_Taisyousya As System.Windows.Forms.Label
        ''' <summary>
        ''' These fields use types from the CustomControl namespace rather than standard WinForms
        ''' controls, so their value and validation behaviour comes from those types.
        ''' </summary>
        Friend WithEvents icmb_Kubun As CustomControl.CustomComboBox
        Friend WithEvents icmb_Code As CustomControl.CustomComboBox
        Friend WithEvents icmb_KaisuuLmtTrm As CustomControl.CustomComboBox
        Friend WithEvents icmb_Tani As CustomControl.CustomComboBox
        Friend WithEvents inm_Tani As CustomControl.CustomNumber
        Friend WithEvents ied_ServiceRyakusyo As CustomControl.CustomTextBox
        Friend WithEvents ied_Code As CustomControl.CustomTextBox
        Friend WithEvents inm_RiyosyaFtnGaku As CustomControl.CustomNumber
        Friend WithEvents inm_Kyufuritsu As CustomControl.CustomNumber
        Friend WithEvents inm_Rate2 As CustomControl.CustomNumber
        Friend WithEvents inm_Rate As CustomControl.CustomNumber
        Friend WithEvents inm_Kaisu As CustomControl.CustomNumber
        Friend WithEvents idt_KikanStart As CustomControl.CustomDateTime
        Friend WithEvents idt_KikanEnd As CustomControl.CustomDateTime
        Friend WithEvents chk_Kaigo1 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Kaigo2 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Kaigo3 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Kaigo4 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Kaigo5 As System.Windows.Forms.CheckBox
        ''' <summary>
        ''' Although it is named like a label, this field holds a ToolTip component. It is not drawn
        ''' as a control itself and only shows hint text for the controls it is assigned to.
        ''' </summary>
        Friend WithEvents lbl_YoukaigoHints As System.Windows.Forms.ToolTip
        Friend WithEvents Ibl_Youkaigo As System.Windows.Forms.Label

#Region "変数"
        ''' <summary>
        ''' サービス一覧画面
        ''' </summary>
        Private communityServiceListForm As CommunityServiceListForm
        ''' <summary>
        ''' 総合事業タブID
        ''' </summary>
        Private sogojigyoTab As Business.Master.TO.EnterpriseServiceType
#End Region
    End Class

End Namespace
