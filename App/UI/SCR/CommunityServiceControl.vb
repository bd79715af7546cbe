' Declares part of a user control that implements IServiceRegister. It holds the control's Dispose
' override, the child controls as WithEvents fields, and three private fields: a list form, a
' Boolean flag and a warning form. Because every control field is WithEvents, Handles clauses
' elsewhere in the class bind to whatever instance the field holds. Assigning a new instance moves
' those handlers to it.
Namespace UI.SCR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    'UserControl は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the components container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing is True), not
            ' during finalization, when other managed objects may already be gone. The Nothing
            ' check covers the case where no container was ever assigned, so no
            ' NullReferenceException is raised.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs last so that it releases the control's own window handle and
            ' child controls only after the components owned by this class have been disposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not just
    ''' this class. WithEvents wraps each field in a property, so every assignment rewires its event
    ''' handlers.
    ''' </summary>
    Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Abbreviate As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Option As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Rate3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Rate4 As System.Windows.Forms.Label
    Friend WithEvents lbl_TokusyuKubun As System.Windows.Forms.Label
    Friend WithEvents lbl_Tekiyou As System.Windows.Forms.Label
    Friend WithEvents lbl_Shikyugendogaku As System.Windows.Forms.Label
    Friend WithEvents grp_TaisyoTaisyogai1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Taisyogai1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Taisyo1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_ServiceNissu As System.Windows.Forms.Label
    Friend WithEvents grp_TaisyoTaisyogai2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Taisyo2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Taisyogai2 As System.Windows.Forms.RadioButton
    Friend WithEvents grp_KijunTeiinChokaKetsujo As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Choka As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Ketsujo As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Kijun As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Teiin As System.Windows.Forms.Label
    Friend WithEvents lbl_Rate2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Rate As System.Windows.Forms.Label
    Friend WithEvents grp_Santei As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
    Friend WithEvents lbl_SanteiTani As System.Windows.Forms.Label
    Friend WithEvents grp_Hihokensya As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Shien1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Shien2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kyushochinyusyosya As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
    Friend WithEvents lbl_ShuruiCode As System.Windows.Forms.Label
    Friend WithEvents lbl_Ryakusyo As System.Windows.Forms.Label
    Friend WithEvents lbl_NengetsuKikan As System.Windows.Forms.Label
    Friend WithEvents lbl_Tanisu As System.Windows.Forms.Label
    Friend WithEvents lbl_KomokuCode As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolTip is a component that can show text for any number of controls. Keeping separate
    ''' instances lets each one carry its own settings, such as delays, independently of the others.
    ''' </summary>
    Friend WithEvents icmb_Kubun_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents icmb_Jyoken_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_Taisyousya As System.Windows.Forms.Label
    ''' <summary>
    ''' These fields use types from the CustomControl namespace instead of the standard Windows
    ''' Forms controls. They are still declared WithEvents, so their events can be handled in the
    ''' same way as the standard controls above.
    ''' </summary>
    Friend WithEvents icmb_Code As CustomControl.CustomComboBox
    Friend WithEvents icmb_Kubun As CustomControl.CustomComboBox
    Friend WithEvents icmb_Jyoken As CustomControl.CustomComboBox
    Friend WithEvents icmb_Tani As CustomControl.CustomComboBox
    Friend WithEvents ied_Code As CustomControl.CustomTextBox
    Friend WithEvents ied_ServiceRyakusyo As CustomControl.CustomTextBox
    Friend WithEvents idt_KikanEnd As CustomControl.CustomDateTime
    Friend WithEvents idt_KikanStart As CustomControl.CustomDateTime
    Friend WithEvents inm_Tani As CustomControl.CustomNumber
    Friend WithEvents inm_Rate2 As CustomControl.CustomNumber
    Friend WithEvents inm_Rate As CustomControl.CustomNumber
    Friend WithEvents inm_Kaisu As CustomControl.CustomNumber
    Friend WithEvents icn_Kyushochinyusyosya As System.Windows.Forms.Panel
    Friend WithEvents rdo_KyushochiKagensan As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_KyushochiKihon As System.Windows.Forms.RadioButton
    Friend WithEvents icmb_Kikan As CustomControl.CustomComboBox
    Friend WithEvents lbl_Kikan As Label
    ''' <summary>
    ''' lbl_Kikan_Tip is a third ToolTip declared alongside icmb_Kikan and lbl_Kikan. Its settings
    ''' are independent of the two ToolTips declared earlier.
    ''' </summary>
    Friend WithEvents lbl_Kikan_Tip As ToolTip

#Region "***変数"

    ''' <summary>社会サービス一覧</summary>
    Private communityServiceListForm As CommunityServiceListForm

    ''' <summary>登録ボタンクリックフラグ</summary>
    Private regist As Boolean

    ''' <summary>日数制限超えの時にだすメッセージのフォーム</summary>
    Private ServiceDaysWarningForm As ServiceDaysWarningForm

#End Region
End Class
End Namespace
