Imports Solratra.Kani.Jigyosyo.Hoshu
Imports Solratra.F00_Common

Namespace Solratra.Kani.Jigyosyo.UI.Master

    <Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class SogojigyoServiceControl
        Inherits System.Windows.Forms.UserControl
        Implements IServiceRegister

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The Finally block makes sure the base Dispose still runs if disposing the components
            ' container throws.
            Try
                ' Components are released only on an explicit Dispose call, not from the finalizer
                ' path. The field stays Nothing when the designer created no container.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                ' This runs last so that the control's own components are released before the base
                ' class tears down the control and its children.
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Every control field is declared WithEvents, so a method in this class that names one in
        ''' a Handles clause is attached to whatever instance the field holds at the moment;
        ''' assigning a new object to the field moves those handlers to it and detaches them from
        ''' the old one.
        ''' </summary>
        Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
        ''' <summary>
        ''' Friend access lets other types in the same assembly reach these controls directly, so
        ''' renaming a field or changing its type affects code outside this class as well.
        ''' </summary>
        Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
        Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
        Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_Reference As System.Windows.Forms.Label
        Friend WithEvents chk_Abbreviate As System.Windows.Forms.CheckBox
        Friend WithEvents btn_DispMaster As System.Windows.Forms.Button
        ''' <summary>
        ''' idt_KikanStart and idt_KikanEnd are two independent date editors; their declarations do
        ''' not tie one to the other, so any rule that the start must not follow the end has to be
        ''' checked by code that reads both values.
        ''' </summary>
        Friend WithEvents idt_KikanStart As GrapeCity.Win.Editors.GcDateTime
        Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents ied_Code As GrapeCity.Win.Editors.GcTextBox
        Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents ied_ServiceRyakusyo As GrapeCity.Win.Editors.GcTextBox
        Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
        ''' <summary>
        ''' Each Gc editor field is followed by a DropDownButton field, but the numeric suffixes of
        ''' those buttons do not follow the order of the editors, so match a button to its editor by
        ''' how it is configured rather than by its number.
        ''' </summary>
        Friend WithEvents icmb_Code As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents grp_Option As System.Windows.Forms.GroupBox
        Friend WithEvents icmb_Kubun As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_TokusyuKubun As System.Windows.Forms.Label
        Friend WithEvents lbl_Shikyugendogaku As System.Windows.Forms.Label
        ''' <summary>
        ''' WinForms radio buttons are mutually exclusive only among siblings in the same container,
        ''' so rdo_Taisyo2 and rdo_Taisyogai2 act as a single choice only while both are children of
        ''' the same group box.
        ''' </summary>
        Friend WithEvents grp_TaisyoTaisyogai2 As System.Windows.Forms.GroupBox
        Friend WithEvents rdo_Taisyo2 As System.Windows.Forms.RadioButton
        Friend WithEvents rdo_Taisyogai2 As System.Windows.Forms.RadioButton
        Friend WithEvents grp_Santei As System.Windows.Forms.GroupBox
        Friend WithEvents icmb_Tani As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_Kaisu As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
        Friend WithEvents lbl_SanteiTani As System.Windows.Forms.Label
        Friend WithEvents grp_Hihokensya As System.Windows.Forms.GroupBox
        Friend WithEvents chk_Shien1 As System.Windows.Forms.CheckBox
        Friend WithEvents chk_Shien2 As System.Windows.Forms.CheckBox
        Friend WithEvents inm_Tani As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
        Friend WithEvents lbl_ShuruiCode As System.Windows.Forms.Label
        Friend WithEvents lbl_Ryakusyo As System.Windows.Forms.Label
        Friend WithEvents lbl_NengetsuKikan As System.Windows.Forms.Label
        Friend WithEvents idt_KikanEnd As GrapeCity.Win.Editors.GcDateTime
        Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
        ''' <summary>
        ''' From here on the control types are unqualified, so they resolve through the file's or
        ''' project's imports; a same-named type in an imported namespace would change which Label
        ''' or CheckBox is bound.
        ''' </summary>
        Friend WithEvents lbl_Tanisu As Label
        Friend WithEvents lbl_KomokuCode As Label
        Friend WithEvents chk_Jigyotaisyousya As CheckBox
        Friend WithEvents icmb_KaisuuLmtTrm As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton13 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_KaisuuLmtTrm As Label
        Friend WithEvents grp_Kyufuritsu As GroupBox
        Friend WithEvents lbl_Riyousyafutangaku As Label
        Friend WithEvents lbl_Kyufuritsu As Label
        Friend WithEvents lbl_Rate2Per As Label
        Friend WithEvents lbl_Rate2 As Label
        Friend WithEvents inm_Rate2 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton15 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_Rate As Label
        Friend WithEvents lbl_RatePer As Label
        Friend WithEvents inm_Rate As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton16 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_Kyufuritsu As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton14 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_RiyosyaFtnGaku As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton

        'クラス変数の宣言
        Private communityServiceListForm As CommunityServiceListForm    '総合事業共通一覧画面

        ''' <summary>
        ''' The field is Private and has no initializer, so it holds its type's default value until
        ''' code in this class assigns it, and nothing outside the class can set it directly.
        ''' </summary>
        Private sogojigyoTab As Business.Master.TO.EnterpriseServiceType    '総合事業サービス種別の紐づくタブ名

    End Class
End Namespace
