Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' WithEvents lets Handles clauses on these controls attach their handlers when a control is
    ''' assigned to the field. Each field is Nothing until assigned.
    ''' </summary>
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    ''' <summary>
    ''' GcNumberValidator1 and GcDateValidator1 are declared WithEvents like the visible controls,
    ''' so a handler for one of their events can be attached with a Handles clause that names the
    ''' field, and it stays attached when a new instance is assigned to the field.
    ''' </summary>
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox makes every control inside it report itself disabled
    ''' as well, so a whole section of the form can be switched off through its group instead of
    ''' control by control.
    ''' </summary>
    Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Abbreviate As System.Windows.Forms.CheckBox
    Friend WithEvents ied_ServiceRyakusyo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Code As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_Code As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_Santei As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_Tani As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_SanteiTani As System.Windows.Forms.Label
    Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
    Friend WithEvents inm_Kaisu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_Option As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Rate3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Rate4 As System.Windows.Forms.Label
    Friend WithEvents inm_Rate2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton13 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Rate As System.Windows.Forms.Label
    Friend WithEvents lbl_Rate2 As System.Windows.Forms.Label
    Friend WithEvents inm_Rate As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_Kubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_TokusyuKubun As System.Windows.Forms.Label
    Friend WithEvents icmb_Jyoken As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_TaisyoTaisyogai As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Windows Forms radio buttons that share a parent container uncheck one another automatically,
    ''' so which GroupBox or container holds each pair decides which choices exclude each other; two
    ''' buttons under different parents can both be checked at once.
    ''' </summary>
    Friend WithEvents rdo_Taisyogai1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Taisyo1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp_TaisyoTaisyogai2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Taisyo2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Taisyogai2 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Teiin As System.Windows.Forms.Label
    Friend WithEvents grp_KijunTeiinChokaKetsujo As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Choka As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Ketsujo As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' With three buttons under one parent, checking any one of rdo_Choka, rdo_Ketsujo or rdo_Kijun
    ''' clears whichever was checked before. CheckedChanged is raised both for the button being
    ''' cleared and for the one being checked, so a handler on these buttons runs twice for a single
    ''' click and should test Checked rather than assume a new selection.
    ''' </summary>
    Friend WithEvents rdo_Kijun As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Tekiyou As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceNissu As System.Windows.Forms.Label
    Friend WithEvents lbl_Shikyugendogaku As System.Windows.Forms.Label
    Friend WithEvents grp_GaibuService As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_GaibuCode As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_GaibuServive As System.Windows.Forms.Label
    Friend WithEvents grp_Hihokensya As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' GcContainer is a container control, so child controls placed in it follow its Enabled and
    ''' Visible state and form their own set for radio-button exclusivity, apart from radio buttons
    ''' outside it.
    ''' </summary>
    Friend WithEvents icn_Kyushochinyusyosya As GrapeCity.Win.Containers.GcContainer
    Friend WithEvents rdo_KyushochiKagensan As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_KyushochiKihon As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Unlike the radio buttons, chk_Kaigo1 through chk_Kaigo5 are independent check boxes: any
    ''' combination can be checked, including none or all five, so code that reads them must handle
    ''' the empty case.
    ''' </summary>
    Friend WithEvents chk_Kaigo1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kyushochinyusyosya As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Higaito As System.Windows.Forms.CheckBox
    Friend WithEvents inm_Tani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
    ''' <summary>
    ''' The period start and end are held in two separate GcDateTime editors, so nothing in the
    ''' controls themselves stops the end from being earlier than the start; code that reads the
    ''' pair has to compare them itself.
    ''' </summary>
    Friend WithEvents idt_KikanStart As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ShuruiCode As System.Windows.Forms.Label
    Friend WithEvents lbl_Ryakusyo As System.Windows.Forms.Label
    Friend WithEvents lbl_NengetsuKikan As System.Windows.Forms.Label
    Friend WithEvents idt_KikanEnd As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Tanisu As System.Windows.Forms.Label
    Friend WithEvents lbl_KomokuCode As System.Windows.Forms.Label
    Friend WithEvents lbl_Reference As System.Windows.Forms.Label
    Friend WithEvents icmb_ShisetuRukei As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton14 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ShisetuRukei As System.Windows.Forms.Label

#Region "フィールド"
    Private regist As Boolean = False                                           ' 登録フラグ

#End Region

    ''' <summary>
    ''' InitializeComponent must stay the first call, so any code added to this constructor later
    ''' finds the controls already created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "イベント"

    ''' <summary>
    ''' ロードイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CareServiceControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load also fires when the control is opened in the Windows Forms designer. Returning here
        ' keeps the designer from running the data load below.
        If DesignMode Then
            ' DesignMode is only True for a control placed directly on a designer surface. A
            ' control nested inside another user control can still report False in the designer,
            ' so the code below may run there too.
            Return
        End If

        '画面初期表示
        Try
            ' Loads the billing-unit choices when the panel opens. If this throws a business
            ' exception, the panel still opens after the error dialog is shown.
            SetCalcUnitData()
        Catch ex As Business.BusinessException
            ' Only Business.BusinessException is caught here; any other exception type passes out
            ' of the Load handler unhandled. After the dialog closes the handler simply ends, so
            ' the panel opens with whatever SetCalcUnitData had already set before it threw.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

#End Region

End Class
End Namespace
