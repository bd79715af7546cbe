' Defines the fields and disposal for a Windows Forms user control that also implements
' IServiceRegister. It holds group boxes, check boxes, radio buttons, labels, tooltips and custom
' combo, date, number and text controls, each declared WithEvents so Handles clauses can attach
' event handlers to it. Dispose releases the component container before handing off to the
' UserControl base.
Option Explicit On
Option Strict On

Imports System.Data.SqlTypes
Imports UIBase
Imports UI.SCK
Imports system.reflection
Imports System.ComponentModel
Imports UI.SCK.ScheduleService
Imports SystemFrame.ExBase
Imports System.Data.SqlClient
Imports UI
Imports UI.BLL
Imports UI.Common
Imports UI.SCR.KyotakuRiyoushaDetailService
Imports UI.Common.UIServiceCommon.UIServiceData
Imports UI.SCR.PreservationService

Namespace UI.SCR
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PreservationServiceControl
  Inherits System.Windows.Forms.UserControl
  Implements IServiceRegister

  'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' The Try/Finally makes the base Dispose run even if disposing the component container throws,
    ' so the control's own resources are still released.
    Try
      ' When disposing is False, the call comes from finalization, and managed objects such as the
      ' container must not be touched. The container can also be Nothing when no container-backed
      ' component was ever created, so both checks are needed before calling Dispose.
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      ' Passing the same disposing flag on lets the UserControl base release its window handle
      ' and, when True, its managed resources as well.
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Windows フォーム デザイナで必要です。
  Private components As System.ComponentModel.IContainer

  ''' <summary>
  ''' Friend fields can be reached from anywhere in this assembly. Because they are WithEvents,
  ''' assigning a new control to one of them moves any Handles-bound handlers from the old instance
  ''' to the new one.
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
  Friend WithEvents lbl_Teiin As System.Windows.Forms.Label
  Friend WithEvents grp_KijunTeiinChokaKetsujo As System.Windows.Forms.GroupBox
  Friend WithEvents rdo_Choka As System.Windows.Forms.RadioButton
  Friend WithEvents rdo_Ketsujo As System.Windows.Forms.RadioButton
  Friend WithEvents rdo_Kijun As System.Windows.Forms.RadioButton
  Friend WithEvents lbl_Rate2 As System.Windows.Forms.Label
  Friend WithEvents lbl_Rate As System.Windows.Forms.Label
  Friend WithEvents grp_GaibuService As System.Windows.Forms.GroupBox
  Friend WithEvents lbl_GaibuServive As System.Windows.Forms.Label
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
  Friend WithEvents lbl_ShisetuRukei As System.Windows.Forms.Label
  ''' <summary>
  ''' Both ToolTip fields are declared with the short type name, which resolves through the
  ''' System.Windows.Forms namespace of the base class.
  ''' </summary>
  Friend WithEvents icmb_Jyoken_Tip As ToolTip
  Friend WithEvents icmb_Kubun_Tip As ToolTip
  Friend WithEvents lbl_Taisyousya As System.Windows.Forms.Label
  ''' <summary>
  ''' These custom controls are Private, unlike the standard controls above, so code outside this
  ''' class cannot reach them directly, even within the same assembly.
  ''' </summary>
  Private WithEvents icmb_Code As CustomControl.CustomComboBox
  Private WithEvents icmb_Kubun As CustomControl.CustomComboBox
  Private WithEvents icmb_Jyoken As CustomControl.CustomComboBox
  Private WithEvents icmb_GaibuCode As CustomControl.CustomComboBox
  Private WithEvents CustomCmbBoxListView1 As CustomControl.CustomCmbBoxListView
  Private WithEvents icmb_Tani As CustomControl.CustomComboBox
  Private WithEvents idt_KikanStart As CustomControl.CustomDateTime
  Private WithEvents inm_Tani As CustomControl.CustomNumber
  Private WithEvents ied_ServiceRyakusyo As CustomControl.CustomTextBox
  Private WithEvents ied_Code As CustomControl.CustomTextBox
  Private WithEvents idt_KikanEnd As CustomControl.CustomDateTime
  Private WithEvents inm_Rate2 As CustomControl.CustomNumber
  Private WithEvents inm_Rate As CustomControl.CustomNumber
  Private WithEvents inm_Kaisu As CustomControl.CustomNumber
  Private WithEvents icmb_ShisetuRukei As CustomControl.CustomComboBox
  Private WithEvents icmb_Kikan As CustomControl.CustomComboBox
  Friend WithEvents lbl_Kikan As System.Windows.Forms.Label
  ''' <summary>
  ''' Despite its lbl prefix, this field holds a ToolTip, not a Label.
  ''' </summary>
  Friend WithEvents lbl_Kikan_Tip As System.Windows.Forms.ToolTip

#Region "変数宣言"


#End Region


End Class
End Namespace
