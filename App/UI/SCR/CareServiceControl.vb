' Declares the designer half of the CareServiceControl user control: the container for its
' non-visual components, plus Friend WithEvents fields for its group boxes, labels, radio buttons,
' check boxes, tool tips and custom combo, date, number and text controls. The fields are only
' declared here and stay Nothing until some code assigns them. Because they are WithEvents, any
' Handles clause on them in the other partial part is attached when a field is assigned. Dispose
' releases the components container first and then hands off to the UserControl base, which
' disposes the child controls in its Controls collection.
Namespace UI.SCR
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class CareServiceControl
        Inherits System.Windows.Forms.UserControl
        Implements IServiceRegister

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                ' disposing is True only on an explicit Dispose call, not on the finalizer path,
                ' so managed components are touched only then; components is Nothing unless it was
                ' assigned, hence the null check before disposing it.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                ' Calling the base in Finally means the control's own handle and child controls
                ' are still released even when disposing the components container throws.
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Visual Studio のデザイナーで必要です。
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Friend lets other code in the same assembly reach these controls directly, and
        ''' WithEvents means reassigning a field detaches Handles-bound handlers from the old
        ''' instance and attaches them to the new one.
        ''' </summary>
        Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
        Friend WithEvents chk_Abbreviate As System.Windows.Forms.CheckBox
        Friend WithEvents grp_Santei As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_SanteiTani As System.Windows.Forms.Label
        Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
        Friend WithEvents grp_Option As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_Rate3 As System.Windows.Forms.Label
        Friend WithEvents lbl_Rate4 As System.Windows.Forms.Label
        Friend WithEvents lbl_Rate As System.Windows.Forms.Label
        Friend WithEvents lbl_Rate2 As System.Windows.Forms.Label
        Friend WithEvents lbl_TokusyuKubun As System.Windows.Forms.Label
        Friend WithEvents grp_TaisyoTaisyogai As System.Windows.Forms.GroupBox
        Friend WithEvents rdo_Taisyogai1 As System.Windows.Forms.RadioButton
        Friend WithEvents rdo_Taisyo1 As System.Windows.Forms.RadioButton
        Friend WithEvents grp_TaisyoTaisyogai2 As System.Windows.Forms.GroupBox
        Friend WithEvents rdo_Taisyo2 As System.Windows.Forms.RadioButton
        Friend WithEvents rdo_Taisyogai2 As System.Windows.Forms.RadioButton
        Friend WithEvents lbl_Teiin As System.Windows.Forms.Label
        Friend WithEvents grp_KijunTeiinChokaKetsujo As System.Windows.Forms.GroupBox
        Friend WithEvents rdo_Choka As System.Windows.Forms.RadioButton
        Friend WithEvents rdo_Ketsujo As System.Windows.Forms.RadioButton
        Friend WithEvents rdo_Kijun As System.Windows.Forms.RadioButton
        Friend WithEvents lbl_Tekiyou As System.Windows.Forms.Label
        Friend WithEvents lbl_ServiceNissu As System.Windows.Forms.Label
        Friend WithEvents lbl_Shikyugendogaku As System.Windows.Forms.Label
        Friend WithEvents grp_GaibuService As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_GaibuServive As System.Windows.Forms.Label
        Friend WithEvents grp_Hihokensya As System.Windows.Forms.GroupBox
        Friend WithEvents rdo_KyushochiKagensan As System.Windows.Forms.RadioButton
        Friend WithEvents rdo_KyushochiKihon As System.Windows.Forms.RadioButton
        Friend WithEvents chk_Kaigo1 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Kaigo2 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Kaigo3 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Kaigo4 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Kaigo5 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Kyushochinyusyosya As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Higaito As System.Windows.Forms.CheckBox
        Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
        Friend WithEvents lbl_ShuruiCode As System.Windows.Forms.Label
        Friend WithEvents lbl_Ryakusyo As System.Windows.Forms.Label
        Friend WithEvents lbl_NengetsuKikan As System.Windows.Forms.Label
        Friend WithEvents lbl_Tanisu As System.Windows.Forms.Label
        Friend WithEvents lbl_KomokuCode As System.Windows.Forms.Label
        Friend WithEvents lbl_ShisetuRukei As System.Windows.Forms.Label
        ''' <summary>
        ''' Tool tips are components rather than child controls, so the base Dispose does not reach
        ''' them through the Controls collection; they are released with this control only if they
        ''' were added to the components container.
        ''' </summary>
        Friend WithEvents icmb_Jyoken_Tip As System.Windows.Forms.ToolTip
        Friend WithEvents icmb_Kubun_Tip As System.Windows.Forms.ToolTip
        Friend WithEvents lbl_Taisyousya As System.Windows.Forms.Label
        ''' <summary>
        ''' These CustomControl types are disposed by the base Dispose only while they sit in this
        ''' control's Controls collection, the same as the standard controls declared above.
        ''' </summary>
        Friend WithEvents icmb_Code As CustomControl.CustomComboBox
        Friend WithEvents idt_KikanStart As CustomControl.CustomDateTime
        Friend WithEvents inm_Tani As CustomControl.CustomNumber
        Friend WithEvents ied_ServiceRyakusyo As CustomControl.CustomTextBox
        Friend WithEvents ied_Code As CustomControl.CustomTextBox
        Friend WithEvents idt_KikanEnd As CustomControl.CustomDateTime
        Friend WithEvents inm_Kaisu As CustomControl.CustomNumber
        Friend WithEvents icmb_Tani As CustomControl.CustomComboBox
        Friend WithEvents inm_Rate2 As CustomControl.CustomNumber
        Friend WithEvents inm_Rate As CustomControl.CustomNumber
        Friend WithEvents icmb_ShisetuRukei As CustomControl.CustomComboBox
        Friend WithEvents icmb_Jyoken As CustomControl.CustomComboBox
        Friend WithEvents icmb_GaibuCode As CustomControl.CustomComboBox
        Friend WithEvents icmb_Kubun As CustomControl.CustomComboBox
        Friend WithEvents icn_Kyushochinyusyosya As System.Windows.Forms.Panel
        Friend WithEvents grp_AriNasi As System.Windows.Forms.GroupBox
        Friend WithEvents rdo_DpcNasi As System.Windows.Forms.RadioButton
        Friend WithEvents rdo_DpcAri As System.Windows.Forms.RadioButton
        Friend WithEvents lbl_KihonDPC As System.Windows.Forms.Label
        Friend WithEvents icmb_Kikan As CustomControl.CustomComboBox
        Friend WithEvents lbl_Kikan As System.Windows.Forms.Label
        Friend WithEvents lbl_Kikan_Tip As System.Windows.Forms.ToolTip


    End Class
End Namespace
