' Declares the designer-side fields and disposal of a WinForms user control that implements
' IServiceRegister, built mainly from GrapeCity editors, WinForms labels, check boxes and group
' boxes with radio buttons. Disposal releases the component container first and then always hands
' off to the base UserControl. Every control field is declared WithEvents, so event handlers
' elsewhere in the class can bind to them with Handles clauses.
Namespace Solratra.Kani.Jigyosyo.UI.Master
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister   'サービス標準登録情報のインターフェイスを継承

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees that the base Dispose still runs if disposing the container
        ' throws, so the control's own resources are never left behind.
        Try
            ' disposing is True only on an explicit Dispose call, so managed components are
            ' touched only then; components stays Nothing when nothing was ever added to the
            ' container, which the null check covers.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container releases every component registered in it in a single
                ' call, so those components need no individual Dispose calls here.
                components.Dispose()
            End If
        Finally
            ' The base call runs for both values of disposing and releases the control itself,
            ' including the child controls in its Controls collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' GcShortcut1 and the two validators that follow are non-visual components rather than child
    ''' controls, so they sit outside the Controls collection and are released through the component
    ''' container instead.
    ''' </summary>
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    ''' <summary>
    ''' Declaring the field WithEvents means that assigning a new instance to it moves any
    ''' Handles-bound event handlers over to that new instance automatically.
    ''' </summary>
    Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Reference As System.Windows.Forms.Label
    Friend WithEvents chk_Abbreviate As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' idt_KikanStart here and idt_KikanEnd further down are separate date editors, so any ordering
    ''' check between the two dates has to be made in code.
    ''' </summary>
    Friend WithEvents idt_KikanStart As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Code As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_ServiceRyakusyo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_Code As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_Option As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Rate3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Rate4 As System.Windows.Forms.Label
    Friend WithEvents inm_Rate2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton13 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_Kubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_TokusyuKubun As System.Windows.Forms.Label
    Friend WithEvents icmb_Jyoken As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Tekiyou As System.Windows.Forms.Label
    Friend WithEvents lbl_Shikyugendogaku As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons are mutually exclusive only within their own container, so each GroupBox here
    ''' gives its own pair or trio of options one independent selection.
    ''' </summary>
    Friend WithEvents grp_TaisyoTaisyogai1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Taisyogai1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Taisyo1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_ServiceNissu As System.Windows.Forms.Label
    Friend WithEvents grp_TaisyoTaisyogai2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Taisyo2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Taisyogai2 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Teiin As System.Windows.Forms.Label
    ''' <summary>
    ''' With three radio buttons, selecting rdo_Kijun, rdo_Choka or rdo_Ketsujo clears the other two
    ''' within this group only.
    ''' </summary>
    Friend WithEvents grp_KijunTeiinChokaKetsujo As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Choka As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Ketsujo As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Kijun As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Rate2 As System.Windows.Forms.Label
    Friend WithEvents inm_Rate As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Rate As System.Windows.Forms.Label
    Friend WithEvents grp_GaibuService As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_GaibuCode As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_GaibuServive As System.Windows.Forms.Label
    Friend WithEvents grp_Santei As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_Tani As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kaisu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
    Friend WithEvents lbl_SanteiTani As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the radio groups, the check boxes in grp_Hihokensya are independent, so any
    ''' combination of them can be checked at the same time.
    ''' </summary>
    Friend WithEvents grp_Hihokensya As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Shien1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Shien2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Higaito As System.Windows.Forms.CheckBox
    Friend WithEvents inm_Tani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
    Friend WithEvents lbl_ShuruiCode As System.Windows.Forms.Label
    Friend WithEvents lbl_Ryakusyo As System.Windows.Forms.Label
    Friend WithEvents lbl_NengetsuKikan As System.Windows.Forms.Label
    Friend WithEvents idt_KikanEnd As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Tanisu As System.Windows.Forms.Label
    Friend WithEvents lbl_KomokuCode As System.Windows.Forms.Label
    ''' <summary>
    ''' icmb_ShisetuRukei is laid out with its own DropDownButton14 and label lbl_ShisetuRukei,
    ''' following the same editor-plus-button pattern used throughout this control.
    ''' </summary>
    Friend WithEvents icmb_ShisetuRukei As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton14 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ShisetuRukei As System.Windows.Forms.Label

#Region " 変数宣言 "
#End Region

End Class
End Namespace
