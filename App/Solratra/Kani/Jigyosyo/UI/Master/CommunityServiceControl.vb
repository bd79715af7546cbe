' Declares the designer-managed parts of a Windows Forms user control that implements
' IServiceRegister and holds editors for a service master entry. It declares GrapeCity date, text,
' number and combo editors with drop-down buttons, number and date validators, and a shortcut
' component, alongside standard group boxes, labels, check boxes and radio buttons. Every control
' field is declared WithEvents, so handlers in the rest of the class can attach through Handles
' clauses. Dispose releases the components container before letting the base control release
' itself.
Namespace Solratra.Kani.Jigyosyo.UI.Master

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' GcShortcut and the two validators are non-visual components, so they have no place among the
    ''' group boxes and are declared apart from the visible controls.
    ''' </summary>
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    ''' <summary>
    ''' The group boxes act as parents for the labels and editors declared after them, and the radio
    ''' buttons in each radio group box behave as one exclusive choice within that box.
    ''' </summary>
    Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Reference As System.Windows.Forms.Label
    Friend WithEvents chk_Abbreviate As System.Windows.Forms.CheckBox
    Friend WithEvents btn_DispMaster As System.Windows.Forms.Button
    Friend WithEvents idt_KikanStart As GrapeCity.Win.Editors.GcDateTime
    ''' <summary>
    ''' Each DropDownButton is a separate field, and each one sits next to the GrapeCity editor
    ''' declared just before or after it.
    ''' </summary>
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Code As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_ServiceRyakusyo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_Code As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_Option As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Rate3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Rate4 As System.Windows.Forms.Label
    Friend WithEvents inm_Rate2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_Kubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_TokusyuKubun As System.Windows.Forms.Label
    Friend WithEvents icmb_Jyoken As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Tekiyou As System.Windows.Forms.Label
    Friend WithEvents lbl_Shikyugendogaku As System.Windows.Forms.Label
    Friend WithEvents grp_TaisyoTaisyogai1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Because these radio buttons are in their own group box, selecting one clears only the other
    ''' button in that box, not the radio buttons in the other groups.
    ''' </summary>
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
    Friend WithEvents inm_Rate As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_Santei As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_Tani As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kaisu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
    Friend WithEvents lbl_SanteiTani As System.Windows.Forms.Label
    Friend WithEvents grp_Hihokensya As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A GcContainer is a GrapeCity container control, not an editor, so any controls placed inside
    ''' it take their parent from it instead of from the group box.
    ''' </summary>
    Friend WithEvents icn_Kyushochinyusyosya As GrapeCity.Win.Containers.GcContainer
    Friend WithEvents rdo_KyushochiKagensan As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_KyushochiKihon As System.Windows.Forms.RadioButton
    Friend WithEvents chk_Shien1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Shien2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kyushochinyusyosya As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Higaito As System.Windows.Forms.CheckBox
    Friend WithEvents inm_Tani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
    Friend WithEvents lbl_ShuruiCode As System.Windows.Forms.Label
    Friend WithEvents lbl_Ryakusyo As System.Windows.Forms.Label
    Friend WithEvents lbl_NengetsuKikan As System.Windows.Forms.Label
    Friend WithEvents idt_KikanEnd As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Tanisu As System.Windows.Forms.Label
    Friend WithEvents lbl_KomokuCode As System.Windows.Forms.Label

    ''' <summary>
    ''' This field is a plain private reference, not WithEvents, so Handles clauses cannot bind to
    ''' the form's events, and it stays Nothing until something assigns it.
    ''' </summary>
    Private communityServiceListForm As CommunityServiceListForm

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, where managed objects must
            ' not be touched. The IsNot Nothing test covers a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base UserControl dispose releases the child controls and the window handle, so
            ' this call must run in both the managed and the finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
