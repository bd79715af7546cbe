Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DateSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim IntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim DateSignDisplayField2 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim IntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange5 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim DateSignDisplayField3 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim IntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange6 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim DateSignDisplayField4 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim IntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange7 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim DateDisplayField1 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDisplayField4 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateDisplayField5 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateField3 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateField1 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateField5 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess7 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        Dim ItemTemplate5 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim DateDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDisplayField8 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateDisplayField7 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDisplayField10 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateDisplayField9 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateField7 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateField8 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateField9 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateField10 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateField11 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess8 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate3 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate4 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate6 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.inm_Rate2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton13 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Rate = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton12 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kaisu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Tani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.idt_KikanStart = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Code = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_ServiceRyakusyo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_Jyoken = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton()
        Me.idt_KikanEnd = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_ShisetuRukei = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton14 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator()
        Me.grp_Touroku = New System.Windows.Forms.GroupBox()
        Me.lbl_Reference = New System.Windows.Forms.Label()
        Me.chk_Abbreviate = New System.Windows.Forms.CheckBox()
        Me.icmb_Code = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.grp_Option = New System.Windows.Forms.GroupBox()
        Me.lbl_ShisetuRukei = New System.Windows.Forms.Label()
        Me.lbl_Rate3 = New System.Windows.Forms.Label()
        Me.lbl_Rate4 = New System.Windows.Forms.Label()
        Me.icmb_Kubun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_TokusyuKubun = New System.Windows.Forms.Label()
        Me.lbl_Tekiyou = New System.Windows.Forms.Label()
        Me.lbl_Shikyugendogaku = New System.Windows.Forms.Label()
        Me.grp_TaisyoTaisyogai1 = New System.Windows.Forms.GroupBox()
        Me.rdo_Taisyogai1 = New System.Windows.Forms.RadioButton()
        Me.rdo_Taisyo1 = New System.Windows.Forms.RadioButton()
        Me.lbl_ServiceNissu = New System.Windows.Forms.Label()
        Me.grp_TaisyoTaisyogai2 = New System.Windows.Forms.GroupBox()
        Me.rdo_Taisyo2 = New System.Windows.Forms.RadioButton()
        Me.rdo_Taisyogai2 = New System.Windows.Forms.RadioButton()
        Me.lbl_Teiin = New System.Windows.Forms.Label()
        Me.grp_KijunTeiinChokaKetsujo = New System.Windows.Forms.GroupBox()
        Me.rdo_Choka = New System.Windows.Forms.RadioButton()
        Me.rdo_Ketsujo = New System.Windows.Forms.RadioButton()
        Me.rdo_Kijun = New System.Windows.Forms.RadioButton()
        Me.lbl_Rate2 = New System.Windows.Forms.Label()
        Me.lbl_Rate = New System.Windows.Forms.Label()
        Me.grp_GaibuService = New System.Windows.Forms.GroupBox()
        Me.icmb_GaibuCode = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_GaibuServive = New System.Windows.Forms.Label()
        Me.grp_Santei = New System.Windows.Forms.GroupBox()
        Me.icmb_Tani = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Seigen = New System.Windows.Forms.Label()
        Me.lbl_SanteiTani = New System.Windows.Forms.Label()
        Me.grp_Hihokensya = New System.Windows.Forms.GroupBox()
        Me.chk_Shien1 = New System.Windows.Forms.CheckBox()
        Me.chk_Shien2 = New System.Windows.Forms.CheckBox()
        Me.chk_Higaito = New System.Windows.Forms.CheckBox()
        Me.lbl_Kigou = New System.Windows.Forms.Label()
        Me.lbl_ShuruiCode = New System.Windows.Forms.Label()
        Me.lbl_Ryakusyo = New System.Windows.Forms.Label()
        Me.lbl_NengetsuKikan = New System.Windows.Forms.Label()
        Me.lbl_Tanisu = New System.Windows.Forms.Label()
        Me.lbl_KomokuCode = New System.Windows.Forms.Label()
        CType(Me.inm_Rate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kaisu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_KikanStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Code, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_ServiceRyakusyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Jyoken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_KikanEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_ShisetuRukei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Touroku.SuspendLayout()
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Option.SuspendLayout()
        CType(Me.icmb_Kubun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TaisyoTaisyogai1.SuspendLayout()
        Me.grp_TaisyoTaisyogai2.SuspendLayout()
        Me.grp_KijunTeiinChokaKetsujo.SuspendLayout()
        Me.grp_GaibuService.SuspendLayout()
        CType(Me.icmb_GaibuCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Santei.SuspendLayout()
        CType(Me.icmb_Tani, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Hihokensya.SuspendLayout()
        Me.SuspendLayout()
        '
        'inm_Rate2
        '
        Me.inm_Rate2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Rate2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Rate2.DisabledForeColor = System.Drawing.Color.Black
        IntegerPartDisplayField1.GroupSizes = New Integer() {0}
        Me.inm_Rate2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {DateSignDisplayField1, IntegerPartDisplayField1})
        '
        '
        '
        Me.inm_Rate2.DropDown.AllowDrop = False
        '
        '
        '
        Me.inm_Rate2.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Rate2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Rate2.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Rate2.Fields.IntegerPart.MaxDigits = 3
        Me.inm_Rate2.Fields.IntegerPart.MinDigits = 1
        Me.inm_Rate2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_Rate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Rate2.HighlightText = True
        Me.inm_Rate2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Rate2.Location = New System.Drawing.Point(391, 57)
        Me.inm_Rate2.Name = "inm_Rate2"
        Me.inm_Rate2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Rate2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Rate2}, New String() {"SetZero"}))
        Me.inm_Rate2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton13})
        Me.inm_Rate2.Size = New System.Drawing.Size(30, 20)
        Me.inm_Rate2.TabIndex = 4
        InvalidRange4.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        InvalidRange4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.OnValueChanged
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Rate2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Rate2).AddRange(New Object() {InvalidRange4})
        Me.inm_Rate2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Plus
        Me.inm_Rate2.Visible = False
        '
        'DropDownButton13
        '
        Me.DropDownButton13.Name = "DropDownButton13"
        Me.DropDownButton13.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Rate
        '
        Me.inm_Rate.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Rate.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Rate.DisabledForeColor = System.Drawing.Color.Black
        IntegerPartDisplayField2.GroupSizes = New Integer() {0}
        Me.inm_Rate.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {DateSignDisplayField2, IntegerPartDisplayField2})
        '
        '
        '
        Me.inm_Rate.DropDown.AllowDrop = False
        '
        '
        '
        Me.inm_Rate.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Rate.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Rate.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Rate.Fields.IntegerPart.MaxDigits = 3
        Me.inm_Rate.Fields.IntegerPart.MinDigits = 1
        Me.inm_Rate.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_Rate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Rate.HighlightText = True
        Me.inm_Rate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Rate.Location = New System.Drawing.Point(391, 37)
        Me.inm_Rate.Name = "inm_Rate"
        Me.inm_Rate.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Rate, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Rate}, New String() {"SetZero"}))
        Me.inm_Rate.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton12})
        Me.inm_Rate.Size = New System.Drawing.Size(30, 20)
        Me.inm_Rate.TabIndex = 3
        InvalidRange5.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        InvalidRange5.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.OnValueChanged
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Rate).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Rate).AddRange(New Object() {InvalidRange5})
        Me.inm_Rate.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Plus
        Me.inm_Rate.Visible = False
        '
        'DropDownButton12
        '
        Me.DropDownButton12.Name = "DropDownButton12"
        Me.DropDownButton12.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Kaisu
        '
        Me.inm_Kaisu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kaisu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kaisu.DisabledForeColor = System.Drawing.Color.Black
        IntegerPartDisplayField3.GroupSizes = New Integer() {0}
        Me.inm_Kaisu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {DateSignDisplayField3, IntegerPartDisplayField3})
        '
        '
        '
        Me.inm_Kaisu.DropDown.AllowDrop = False
        '
        '
        '
        Me.inm_Kaisu.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kaisu.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kaisu.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Kaisu.Fields.IntegerPart.MaxDigits = 2
        Me.inm_Kaisu.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kaisu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_Kaisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_Kaisu.HighlightText = True
        Me.inm_Kaisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kaisu.Location = New System.Drawing.Point(329, 16)
        Me.inm_Kaisu.Name = "inm_Kaisu"
        Me.inm_Kaisu.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Kaisu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kaisu}, New String() {"SetZero"}))
        Me.inm_Kaisu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_Kaisu.Size = New System.Drawing.Size(24, 20)
        Me.inm_Kaisu.TabIndex = 3
        InvalidRange6.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        InvalidRange6.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        ValueProcess5.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.OnValueChanged
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kaisu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kaisu).AddRange(New Object() {InvalidRange6})
        Me.inm_Kaisu.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Plus
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        Me.DropDownButton8.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Tani
        '
        Me.inm_Tani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Tani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tani.DisabledForeColor = System.Drawing.Color.Black
        IntegerPartDisplayField4.GroupSizes = New Integer() {3, 0}
        Me.inm_Tani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {DateSignDisplayField4, IntegerPartDisplayField4})
        '
        '
        '
        Me.inm_Tani.DropDown.AllowDrop = False
        '
        '
        '
        Me.inm_Tani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Tani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Tani.Fields.IntegerPart.MaxDigits = 5
        Me.inm_Tani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Tani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_Tani.HighlightText = True
        Me.inm_Tani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tani.Location = New System.Drawing.Point(87, 83)
        Me.inm_Tani.Name = "inm_Tani"
        Me.inm_Tani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Tani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Tani}, New String() {"SetZero"}))
        Me.inm_Tani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_Tani.Size = New System.Drawing.Size(45, 20)
        Me.inm_Tani.TabIndex = 7
        InvalidRange7.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        InvalidRange7.MinValue = New Decimal(New Integer() {99999, 0, 0, Integer.MinValue})
        ValueProcess6.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.OnValueChanged
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Tani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Tani).AddRange(New Object() {InvalidRange7})
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'idt_KikanStart
        '
        Me.idt_KikanStart.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_KikanStart.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_KikanStart.DisabledForeColor = System.Drawing.Color.Black
        DateDisplayField1.Text = "平成"
        DateDisplayField2.ShowLeadingZero = True
        DateDisplayField3.Text = "年"
        DateDisplayField4.ShowLeadingZero = True
        DateDisplayField5.Text = "月"
        Me.idt_KikanStart.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateDisplayField1, DateDisplayField2, DateDisplayField3, DateDisplayField4, DateDisplayField5})
        '
        '
        '
        Me.idt_KikanStart.DropDown.AllowDrop = False
        '
        '
        '
        Me.idt_KikanStart.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateField6.Text = "平成"
        DateField1.Text = "年"
        DateField2.Text = "月"
        Me.idt_KikanStart.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateField6, DateField3, DateField1, DateField5, DateField2})
        Me.idt_KikanStart.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.idt_KikanStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.idt_KikanStart.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_KikanStart.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.idt_KikanStart.Location = New System.Drawing.Point(87, 104)
        Me.idt_KikanStart.Name = "idt_KikanStart"
        Me.GcShortcut1.SetShortcuts(Me.idt_KikanStart, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_KikanStart}, New String() {"ShortcutClear"}))
        Me.idt_KikanStart.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.idt_KikanStart.Size = New System.Drawing.Size(80, 20)
        Me.idt_KikanStart.TabIndex = 10
        ValueProcess7.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.OnValueChanged
        Me.GcDateValidator1.GetValidateActions(Me.idt_KikanStart).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess7})
        Me.GcDateValidator1.GetValidateItems(Me.idt_KikanStart).AddRange(New Object() {InvalidRange1})
        Me.idt_KikanStart.Value = New Date(2015, 4, 1, 0, 0, 0, 0)
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_Code
        '
        Me.ied_Code.AllowSpace = GrapeCity.Win.Editors.AllowSpace.None
        Me.ied_Code.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Code.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Code.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ied_Code.Format = "A9^IOQ"
        Me.ied_Code.HighlightText = True
        Me.ied_Code.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Code.Location = New System.Drawing.Point(87, 41)
        Me.ied_Code.MaxLength = 4
        Me.ied_Code.Name = "ied_Code"
        Me.GcShortcut1.SetShortcuts(Me.ied_Code, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Code}, New String() {"ShortcutClear"}))
        Me.ied_Code.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_Code.Size = New System.Drawing.Size(34, 20)
        Me.ied_Code.TabIndex = 3
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_ServiceRyakusyo
        '
        Me.ied_ServiceRyakusyo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_ServiceRyakusyo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ServiceRyakusyo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_ServiceRyakusyo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_ServiceRyakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ied_ServiceRyakusyo.Format = "Ｚ"
        Me.ied_ServiceRyakusyo.HighlightText = True
        Me.ied_ServiceRyakusyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_ServiceRyakusyo.Location = New System.Drawing.Point(87, 62)
        Me.ied_ServiceRyakusyo.MaxLength = 32
        Me.ied_ServiceRyakusyo.Name = "ied_ServiceRyakusyo"
        Me.GcShortcut1.SetShortcuts(Me.ied_ServiceRyakusyo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_ServiceRyakusyo}, New String() {"ShortcutClear"}))
        Me.ied_ServiceRyakusyo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.ied_ServiceRyakusyo.Size = New System.Drawing.Size(395, 20)
        Me.ied_ServiceRyakusyo.TabIndex = 5
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'icmb_Jyoken
        '
        Me.icmb_Jyoken.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Jyoken.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Jyoken.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Jyoken.DropDown.AllowResize = False
        Me.icmb_Jyoken.DropDownMaxHeight = 98
        Me.icmb_Jyoken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Jyoken.Enabled = False
        Me.icmb_Jyoken.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.icmb_Jyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Jyoken.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Jyoken.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Jyoken.ListHeaderPane.Height = 19
        Me.icmb_Jyoken.ListHeaderPane.Visible = False
        ItemTemplate5.AutoItemHeight = False
        ItemTemplate5.Height = 12
        Me.icmb_Jyoken.ListItemTemplates.Add(ItemTemplate5)
        Me.icmb_Jyoken.Location = New System.Drawing.Point(129, 16)
        Me.icmb_Jyoken.Name = "icmb_Jyoken"
        Me.GcShortcut1.SetShortcuts(Me.icmb_Jyoken, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.icmb_Jyoken}, New String() {"ShortcutClear"}))
        Me.icmb_Jyoken.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.icmb_Jyoken.Size = New System.Drawing.Size(210, 20)
        Me.icmb_Jyoken.TabIndex = 1
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Enabled = False
        Me.DropDownButton9.Name = "DropDownButton9"
        '
        'idt_KikanEnd
        '
        Me.idt_KikanEnd.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_KikanEnd.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_KikanEnd.DisabledForeColor = System.Drawing.Color.Black
        DateDisplayField6.Text = "平成"
        DateDisplayField8.ShowLeadingZero = True
        DateDisplayField7.Text = "年"
        DateDisplayField10.ShowLeadingZero = True
        DateDisplayField9.Text = "月"
        Me.idt_KikanEnd.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateDisplayField6, DateDisplayField8, DateDisplayField7, DateDisplayField10, DateDisplayField9})
        '
        '
        '
        Me.idt_KikanEnd.DropDown.AllowDrop = False
        '
        '
        '
        Me.idt_KikanEnd.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateField7.Text = "平成"
        DateField9.Text = "年"
        DateField11.Text = "月"
        Me.idt_KikanEnd.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateField7, DateField8, DateField9, DateField10, DateField11})
        Me.idt_KikanEnd.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.idt_KikanEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.idt_KikanEnd.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_KikanEnd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.idt_KikanEnd.Location = New System.Drawing.Point(187, 104)
        Me.idt_KikanEnd.Name = "idt_KikanEnd"
        Me.GcShortcut1.SetShortcuts(Me.idt_KikanEnd, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_KikanEnd}, New String() {"ShortcutClear"}))
        Me.idt_KikanEnd.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.idt_KikanEnd.Size = New System.Drawing.Size(80, 20)
        Me.idt_KikanEnd.TabIndex = 12
        ValueProcess8.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.OnValueChanged
        Me.GcDateValidator1.GetValidateActions(Me.idt_KikanEnd).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess8})
        Me.GcDateValidator1.GetValidateItems(Me.idt_KikanEnd).AddRange(New Object() {InvalidRange2})
        Me.idt_KikanEnd.Value = New Date(2087, 12, 31, 0, 0, 0, 0)
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'icmb_ShisetuRukei
        '
        Me.icmb_ShisetuRukei.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ShisetuRukei.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ShisetuRukei.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ShisetuRukei.DropDown.AllowResize = False
        Me.icmb_ShisetuRukei.DropDownMaxHeight = 98
        Me.icmb_ShisetuRukei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ShisetuRukei.Enabled = False
        Me.icmb_ShisetuRukei.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.icmb_ShisetuRukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_ShisetuRukei.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ShisetuRukei.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ShisetuRukei.ListHeaderPane.Height = 19
        Me.icmb_ShisetuRukei.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_ShisetuRukei.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_ShisetuRukei.Location = New System.Drawing.Point(129, 121)
        Me.icmb_ShisetuRukei.Name = "icmb_ShisetuRukei"
        Me.GcShortcut1.SetShortcuts(Me.icmb_ShisetuRukei, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.icmb_ShisetuRukei}, New String() {"ShortcutClear"}))
        Me.icmb_ShisetuRukei.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton14})
        Me.icmb_ShisetuRukei.Size = New System.Drawing.Size(270, 20)
        Me.icmb_ShisetuRukei.TabIndex = 13
        '
        'DropDownButton14
        '
        Me.DropDownButton14.Enabled = False
        Me.DropDownButton14.Name = "DropDownButton14"
        '
        'grp_Touroku
        '
        Me.grp_Touroku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Touroku.Controls.Add(Me.lbl_Reference)
        Me.grp_Touroku.Controls.Add(Me.chk_Abbreviate)
        Me.grp_Touroku.Controls.Add(Me.idt_KikanStart)
        Me.grp_Touroku.Controls.Add(Me.ied_Code)
        Me.grp_Touroku.Controls.Add(Me.ied_ServiceRyakusyo)
        Me.grp_Touroku.Controls.Add(Me.icmb_Code)
        Me.grp_Touroku.Controls.Add(Me.grp_Option)
        Me.grp_Touroku.Controls.Add(Me.grp_GaibuService)
        Me.grp_Touroku.Controls.Add(Me.grp_Santei)
        Me.grp_Touroku.Controls.Add(Me.grp_Hihokensya)
        Me.grp_Touroku.Controls.Add(Me.inm_Tani)
        Me.grp_Touroku.Controls.Add(Me.lbl_Kigou)
        Me.grp_Touroku.Controls.Add(Me.lbl_ShuruiCode)
        Me.grp_Touroku.Controls.Add(Me.lbl_Ryakusyo)
        Me.grp_Touroku.Controls.Add(Me.lbl_NengetsuKikan)
        Me.grp_Touroku.Controls.Add(Me.idt_KikanEnd)
        Me.grp_Touroku.Controls.Add(Me.lbl_Tanisu)
        Me.grp_Touroku.Controls.Add(Me.lbl_KomokuCode)
        Me.grp_Touroku.Enabled = False
        Me.grp_Touroku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_Touroku.Location = New System.Drawing.Point(0, 0)
        Me.grp_Touroku.Name = "grp_Touroku"
        Me.grp_Touroku.Size = New System.Drawing.Size(485, 531)
        Me.grp_Touroku.TabIndex = 2
        Me.grp_Touroku.TabStop = False
        '
        'lbl_Reference
        '
        Me.lbl_Reference.Enabled = False
        Me.lbl_Reference.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Reference.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Reference.Location = New System.Drawing.Point(235, 86)
        Me.lbl_Reference.Name = "lbl_Reference"
        Me.lbl_Reference.Size = New System.Drawing.Size(227, 16)
        Me.lbl_Reference.TabIndex = 17
        Me.lbl_Reference.Text = "（解説については[入力のヒント]参照）"
        Me.lbl_Reference.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_Abbreviate
        '
        Me.chk_Abbreviate.Enabled = False
        Me.chk_Abbreviate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Abbreviate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Abbreviate.Location = New System.Drawing.Point(144, 86)
        Me.chk_Abbreviate.Name = "chk_Abbreviate"
        Me.chk_Abbreviate.Size = New System.Drawing.Size(100, 16)
        Me.chk_Abbreviate.TabIndex = 8
        Me.chk_Abbreviate.Text = "記載省略する"
        '
        'icmb_Code
        '
        Me.icmb_Code.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Code.DropDown.AllowResize = False
        Me.icmb_Code.DropDownMaxHeight = 98
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.icmb_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Code.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Code.ListHeaderPane.Height = 19
        Me.icmb_Code.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Code.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Code.Location = New System.Drawing.Point(87, 20)
        Me.icmb_Code.Name = "icmb_Code"
        Me.icmb_Code.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Code.Size = New System.Drawing.Size(250, 20)
        Me.icmb_Code.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'grp_Option
        '
        Me.grp_Option.Controls.Add(Me.icmb_ShisetuRukei)
        Me.grp_Option.Controls.Add(Me.lbl_ShisetuRukei)
        Me.grp_Option.Controls.Add(Me.lbl_Rate3)
        Me.grp_Option.Controls.Add(Me.lbl_Rate4)
        Me.grp_Option.Controls.Add(Me.inm_Rate2)
        Me.grp_Option.Controls.Add(Me.icmb_Kubun)
        Me.grp_Option.Controls.Add(Me.lbl_TokusyuKubun)
        Me.grp_Option.Controls.Add(Me.icmb_Jyoken)
        Me.grp_Option.Controls.Add(Me.lbl_Tekiyou)
        Me.grp_Option.Controls.Add(Me.lbl_Shikyugendogaku)
        Me.grp_Option.Controls.Add(Me.grp_TaisyoTaisyogai1)
        Me.grp_Option.Controls.Add(Me.lbl_ServiceNissu)
        Me.grp_Option.Controls.Add(Me.grp_TaisyoTaisyogai2)
        Me.grp_Option.Controls.Add(Me.lbl_Teiin)
        Me.grp_Option.Controls.Add(Me.grp_KijunTeiinChokaKetsujo)
        Me.grp_Option.Controls.Add(Me.lbl_Rate2)
        Me.grp_Option.Controls.Add(Me.inm_Rate)
        Me.grp_Option.Controls.Add(Me.lbl_Rate)
        Me.grp_Option.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Option.Location = New System.Drawing.Point(7, 291)
        Me.grp_Option.Name = "grp_Option"
        Me.grp_Option.Size = New System.Drawing.Size(450, 154)
        Me.grp_Option.TabIndex = 15
        Me.grp_Option.TabStop = False
        Me.grp_Option.Text = "その他"
        '
        'lbl_ShisetuRukei
        '
        Me.lbl_ShisetuRukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ShisetuRukei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShisetuRukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ShisetuRukei.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ShisetuRukei.Location = New System.Drawing.Point(10, 121)
        Me.lbl_ShisetuRukei.Name = "lbl_ShisetuRukei"
        Me.lbl_ShisetuRukei.Size = New System.Drawing.Size(118, 20)
        Me.lbl_ShisetuRukei.TabIndex = 19
        Me.lbl_ShisetuRukei.Text = "施設類型"
        Me.lbl_ShisetuRukei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Rate3
        '
        Me.lbl_Rate3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Rate3.Location = New System.Drawing.Point(423, 57)
        Me.lbl_Rate3.Name = "lbl_Rate3"
        Me.lbl_Rate3.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Rate3.TabIndex = 18
        Me.lbl_Rate3.Text = "％"
        Me.lbl_Rate3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Rate3.Visible = False
        '
        'lbl_Rate4
        '
        Me.lbl_Rate4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Rate4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Rate4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Rate4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Rate4.Location = New System.Drawing.Point(310, 57)
        Me.lbl_Rate4.Name = "lbl_Rate4"
        Me.lbl_Rate4.Size = New System.Drawing.Size(81, 20)
        Me.lbl_Rate4.TabIndex = 16
        Me.lbl_Rate4.Text = "減算率"
        Me.lbl_Rate4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Rate4.Visible = False
        '
        'icmb_Kubun
        '
        Me.icmb_Kubun.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Kubun.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Kubun.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Kubun.DropDown.AllowResize = False
        Me.icmb_Kubun.DropDownMaxHeight = 98
        Me.icmb_Kubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Kubun.Enabled = False
        Me.icmb_Kubun.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.icmb_Kubun.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Kubun.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Kubun.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Kubun.ListHeaderPane.Height = 19
        Me.icmb_Kubun.ListHeaderPane.Visible = False
        ItemTemplate3.AutoItemHeight = False
        ItemTemplate3.Height = 12
        Me.icmb_Kubun.ListItemTemplates.Add(ItemTemplate3)
        Me.icmb_Kubun.Location = New System.Drawing.Point(129, 37)
        Me.icmb_Kubun.Name = "icmb_Kubun"
        Me.icmb_Kubun.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.icmb_Kubun.Size = New System.Drawing.Size(180, 20)
        Me.icmb_Kubun.TabIndex = 2
        '
        'DropDownButton10
        '
        Me.DropDownButton10.Enabled = False
        Me.DropDownButton10.Name = "DropDownButton10"
        '
        'lbl_TokusyuKubun
        '
        Me.lbl_TokusyuKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TokusyuKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TokusyuKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_TokusyuKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TokusyuKubun.Location = New System.Drawing.Point(10, 37)
        Me.lbl_TokusyuKubun.Name = "lbl_TokusyuKubun"
        Me.lbl_TokusyuKubun.Size = New System.Drawing.Size(118, 20)
        Me.lbl_TokusyuKubun.TabIndex = 2
        Me.lbl_TokusyuKubun.Text = "特殊設定区分"
        Me.lbl_TokusyuKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tekiyou
        '
        Me.lbl_Tekiyou.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tekiyou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tekiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Tekiyou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tekiyou.Location = New System.Drawing.Point(10, 16)
        Me.lbl_Tekiyou.Name = "lbl_Tekiyou"
        Me.lbl_Tekiyou.Size = New System.Drawing.Size(118, 20)
        Me.lbl_Tekiyou.TabIndex = 0
        Me.lbl_Tekiyou.Text = "摘要欄記載条件"
        Me.lbl_Tekiyou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Shikyugendogaku
        '
        Me.lbl_Shikyugendogaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Shikyugendogaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Shikyugendogaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Shikyugendogaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Shikyugendogaku.Location = New System.Drawing.Point(10, 79)
        Me.lbl_Shikyugendogaku.Name = "lbl_Shikyugendogaku"
        Me.lbl_Shikyugendogaku.Size = New System.Drawing.Size(118, 20)
        Me.lbl_Shikyugendogaku.TabIndex = 9
        Me.lbl_Shikyugendogaku.Text = "支給限度額対象区分"
        Me.lbl_Shikyugendogaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TaisyoTaisyogai1
        '
        Me.grp_TaisyoTaisyogai1.Controls.Add(Me.rdo_Taisyogai1)
        Me.grp_TaisyoTaisyogai1.Controls.Add(Me.rdo_Taisyo1)
        Me.grp_TaisyoTaisyogai1.Location = New System.Drawing.Point(129, 53)
        Me.grp_TaisyoTaisyogai1.Name = "grp_TaisyoTaisyogai1"
        Me.grp_TaisyoTaisyogai1.Size = New System.Drawing.Size(124, 26)
        Me.grp_TaisyoTaisyogai1.TabIndex = 8
        Me.grp_TaisyoTaisyogai1.TabStop = False
        '
        'rdo_Taisyogai1
        '
        Me.rdo_Taisyogai1.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyogai1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyogai1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Taisyogai1.Location = New System.Drawing.Point(54, 6)
        Me.rdo_Taisyogai1.Name = "rdo_Taisyogai1"
        Me.rdo_Taisyogai1.Size = New System.Drawing.Size(68, 18)
        Me.rdo_Taisyogai1.TabIndex = 1
        Me.rdo_Taisyogai1.Text = "対象外"
        Me.rdo_Taisyogai1.UseVisualStyleBackColor = False
        '
        'rdo_Taisyo1
        '
        Me.rdo_Taisyo1.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyo1.Checked = True
        Me.rdo_Taisyo1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Taisyo1.Location = New System.Drawing.Point(2, 6)
        Me.rdo_Taisyo1.Name = "rdo_Taisyo1"
        Me.rdo_Taisyo1.Size = New System.Drawing.Size(52, 18)
        Me.rdo_Taisyo1.TabIndex = 0
        Me.rdo_Taisyo1.TabStop = True
        Me.rdo_Taisyo1.Text = "対象"
        Me.rdo_Taisyo1.UseVisualStyleBackColor = False
        '
        'lbl_ServiceNissu
        '
        Me.lbl_ServiceNissu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceNissu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceNissu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ServiceNissu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceNissu.Location = New System.Drawing.Point(10, 58)
        Me.lbl_ServiceNissu.Name = "lbl_ServiceNissu"
        Me.lbl_ServiceNissu.Size = New System.Drawing.Size(118, 20)
        Me.lbl_ServiceNissu.TabIndex = 7
        Me.lbl_ServiceNissu.Text = "サービス実日数"
        Me.lbl_ServiceNissu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TaisyoTaisyogai2
        '
        Me.grp_TaisyoTaisyogai2.Controls.Add(Me.rdo_Taisyo2)
        Me.grp_TaisyoTaisyogai2.Controls.Add(Me.rdo_Taisyogai2)
        Me.grp_TaisyoTaisyogai2.Location = New System.Drawing.Point(129, 75)
        Me.grp_TaisyoTaisyogai2.Name = "grp_TaisyoTaisyogai2"
        Me.grp_TaisyoTaisyogai2.Size = New System.Drawing.Size(124, 25)
        Me.grp_TaisyoTaisyogai2.TabIndex = 10
        Me.grp_TaisyoTaisyogai2.TabStop = False
        '
        'rdo_Taisyo2
        '
        Me.rdo_Taisyo2.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyo2.Checked = True
        Me.rdo_Taisyo2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Taisyo2.Location = New System.Drawing.Point(2, 6)
        Me.rdo_Taisyo2.Name = "rdo_Taisyo2"
        Me.rdo_Taisyo2.Size = New System.Drawing.Size(52, 17)
        Me.rdo_Taisyo2.TabIndex = 0
        Me.rdo_Taisyo2.TabStop = True
        Me.rdo_Taisyo2.Text = "対象"
        Me.rdo_Taisyo2.UseVisualStyleBackColor = False
        '
        'rdo_Taisyogai2
        '
        Me.rdo_Taisyogai2.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyogai2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyogai2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Taisyogai2.Location = New System.Drawing.Point(54, 6)
        Me.rdo_Taisyogai2.Name = "rdo_Taisyogai2"
        Me.rdo_Taisyogai2.Size = New System.Drawing.Size(68, 17)
        Me.rdo_Taisyogai2.TabIndex = 1
        Me.rdo_Taisyogai2.Text = "対象外"
        Me.rdo_Taisyogai2.UseVisualStyleBackColor = False
        '
        'lbl_Teiin
        '
        Me.lbl_Teiin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Teiin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Teiin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Teiin.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Teiin.Location = New System.Drawing.Point(10, 100)
        Me.lbl_Teiin.Name = "lbl_Teiin"
        Me.lbl_Teiin.Size = New System.Drawing.Size(118, 20)
        Me.lbl_Teiin.TabIndex = 11
        Me.lbl_Teiin.Text = "定員超過・人員欠如"
        Me.lbl_Teiin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_KijunTeiinChokaKetsujo
        '
        Me.grp_KijunTeiinChokaKetsujo.Controls.Add(Me.rdo_Choka)
        Me.grp_KijunTeiinChokaKetsujo.Controls.Add(Me.rdo_Ketsujo)
        Me.grp_KijunTeiinChokaKetsujo.Controls.Add(Me.rdo_Kijun)
        Me.grp_KijunTeiinChokaKetsujo.Location = New System.Drawing.Point(129, 96)
        Me.grp_KijunTeiinChokaKetsujo.Name = "grp_KijunTeiinChokaKetsujo"
        Me.grp_KijunTeiinChokaKetsujo.Size = New System.Drawing.Size(196, 25)
        Me.grp_KijunTeiinChokaKetsujo.TabIndex = 12
        Me.grp_KijunTeiinChokaKetsujo.TabStop = False
        '
        'rdo_Choka
        '
        Me.rdo_Choka.BackColor = System.Drawing.Color.White
        Me.rdo_Choka.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Choka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Choka.Location = New System.Drawing.Point(50, 6)
        Me.rdo_Choka.Name = "rdo_Choka"
        Me.rdo_Choka.Size = New System.Drawing.Size(72, 17)
        Me.rdo_Choka.TabIndex = 1
        Me.rdo_Choka.Text = "定員超過"
        Me.rdo_Choka.UseVisualStyleBackColor = False
        '
        'rdo_Ketsujo
        '
        Me.rdo_Ketsujo.BackColor = System.Drawing.Color.White
        Me.rdo_Ketsujo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Ketsujo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Ketsujo.Location = New System.Drawing.Point(122, 6)
        Me.rdo_Ketsujo.Name = "rdo_Ketsujo"
        Me.rdo_Ketsujo.Size = New System.Drawing.Size(72, 17)
        Me.rdo_Ketsujo.TabIndex = 2
        Me.rdo_Ketsujo.Text = "人員欠如"
        Me.rdo_Ketsujo.UseVisualStyleBackColor = False
        '
        'rdo_Kijun
        '
        Me.rdo_Kijun.BackColor = System.Drawing.Color.White
        Me.rdo_Kijun.Checked = True
        Me.rdo_Kijun.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Kijun.Location = New System.Drawing.Point(2, 6)
        Me.rdo_Kijun.Name = "rdo_Kijun"
        Me.rdo_Kijun.Size = New System.Drawing.Size(48, 17)
        Me.rdo_Kijun.TabIndex = 0
        Me.rdo_Kijun.TabStop = True
        Me.rdo_Kijun.Text = "基準"
        Me.rdo_Kijun.UseVisualStyleBackColor = False
        '
        'lbl_Rate2
        '
        Me.lbl_Rate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Rate2.Location = New System.Drawing.Point(423, 37)
        Me.lbl_Rate2.Name = "lbl_Rate2"
        Me.lbl_Rate2.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Rate2.TabIndex = 6
        Me.lbl_Rate2.Text = "％"
        Me.lbl_Rate2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Rate2.Visible = False
        '
        'lbl_Rate
        '
        Me.lbl_Rate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Rate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Rate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Rate.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Rate.Location = New System.Drawing.Point(310, 37)
        Me.lbl_Rate.Name = "lbl_Rate"
        Me.lbl_Rate.Size = New System.Drawing.Size(81, 20)
        Me.lbl_Rate.TabIndex = 4
        Me.lbl_Rate.Text = "加算割合"
        Me.lbl_Rate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Rate.Visible = False
        '
        'grp_GaibuService
        '
        Me.grp_GaibuService.Controls.Add(Me.icmb_GaibuCode)
        Me.grp_GaibuService.Controls.Add(Me.lbl_GaibuServive)
        Me.grp_GaibuService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_GaibuService.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_GaibuService.Location = New System.Drawing.Point(7, 458)
        Me.grp_GaibuService.Name = "grp_GaibuService"
        Me.grp_GaibuService.Size = New System.Drawing.Size(450, 55)
        Me.grp_GaibuService.TabIndex = 16
        Me.grp_GaibuService.TabStop = False
        Me.grp_GaibuService.Text = "外部サービス"
        '
        'icmb_GaibuCode
        '
        Me.icmb_GaibuCode.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_GaibuCode.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_GaibuCode.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_GaibuCode.DropDown.AllowResize = False
        Me.icmb_GaibuCode.DropDownMaxHeight = 98
        Me.icmb_GaibuCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_GaibuCode.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.icmb_GaibuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_GaibuCode.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_GaibuCode.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_GaibuCode.ListHeaderPane.Height = 19
        Me.icmb_GaibuCode.ListHeaderPane.Visible = False
        ItemTemplate4.AutoItemHeight = False
        ItemTemplate4.Height = 12
        Me.icmb_GaibuCode.ListItemTemplates.Add(ItemTemplate4)
        Me.icmb_GaibuCode.Location = New System.Drawing.Point(101, 20)
        Me.icmb_GaibuCode.Name = "icmb_GaibuCode"
        Me.icmb_GaibuCode.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.icmb_GaibuCode.Size = New System.Drawing.Size(176, 20)
        Me.icmb_GaibuCode.TabIndex = 1
        '
        'DropDownButton11
        '
        Me.DropDownButton11.Name = "DropDownButton11"
        '
        'lbl_GaibuServive
        '
        Me.lbl_GaibuServive.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GaibuServive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GaibuServive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GaibuServive.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GaibuServive.Location = New System.Drawing.Point(10, 20)
        Me.lbl_GaibuServive.Name = "lbl_GaibuServive"
        Me.lbl_GaibuServive.Size = New System.Drawing.Size(90, 20)
        Me.lbl_GaibuServive.TabIndex = 0
        Me.lbl_GaibuServive.Text = "サービス種類"
        Me.lbl_GaibuServive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Santei
        '
        Me.grp_Santei.Controls.Add(Me.icmb_Tani)
        Me.grp_Santei.Controls.Add(Me.inm_Kaisu)
        Me.grp_Santei.Controls.Add(Me.lbl_Seigen)
        Me.grp_Santei.Controls.Add(Me.lbl_SanteiTani)
        Me.grp_Santei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_Santei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Santei.Location = New System.Drawing.Point(7, 236)
        Me.grp_Santei.Name = "grp_Santei"
        Me.grp_Santei.Size = New System.Drawing.Size(450, 46)
        Me.grp_Santei.TabIndex = 14
        Me.grp_Santei.TabStop = False
        Me.grp_Santei.Text = "算定"
        '
        'icmb_Tani
        '
        Me.icmb_Tani.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Tani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Tani.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Tani.DropDown.AllowResize = False
        Me.icmb_Tani.DropDownMaxHeight = 98
        Me.icmb_Tani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Tani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.icmb_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Tani.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Tani.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Tani.ListHeaderPane.Height = 19
        Me.icmb_Tani.ListHeaderPane.Visible = False
        ItemTemplate6.AutoItemHeight = False
        ItemTemplate6.Height = 12
        Me.icmb_Tani.ListItemTemplates.Add(ItemTemplate6)
        Me.icmb_Tani.Location = New System.Drawing.Point(109, 16)
        Me.icmb_Tani.Name = "icmb_Tani"
        Me.icmb_Tani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.icmb_Tani.Size = New System.Drawing.Size(94, 20)
        Me.icmb_Tani.TabIndex = 1
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        '
        'lbl_Seigen
        '
        Me.lbl_Seigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Seigen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Seigen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Seigen.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Seigen.Location = New System.Drawing.Point(230, 16)
        Me.lbl_Seigen.Name = "lbl_Seigen"
        Me.lbl_Seigen.Size = New System.Drawing.Size(98, 20)
        Me.lbl_Seigen.TabIndex = 2
        Me.lbl_Seigen.Text = "制限回数・日数"
        Me.lbl_Seigen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_SanteiTani
        '
        Me.lbl_SanteiTani.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SanteiTani.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_SanteiTani.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SanteiTani.Location = New System.Drawing.Point(10, 16)
        Me.lbl_SanteiTani.Name = "lbl_SanteiTani"
        Me.lbl_SanteiTani.Size = New System.Drawing.Size(98, 20)
        Me.lbl_SanteiTani.TabIndex = 0
        Me.lbl_SanteiTani.Text = "算定単位"
        Me.lbl_SanteiTani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Hihokensya
        '
        Me.grp_Hihokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien1)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien2)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Higaito)
        Me.grp_Hihokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_Hihokensya.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Hihokensya.Location = New System.Drawing.Point(7, 132)
        Me.grp_Hihokensya.Name = "grp_Hihokensya"
        Me.grp_Hihokensya.Size = New System.Drawing.Size(450, 96)
        Me.grp_Hihokensya.TabIndex = 13
        Me.grp_Hihokensya.TabStop = False
        Me.grp_Hihokensya.Text = "対象者"
        '
        'chk_Shien1
        '
        Me.chk_Shien1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.chk_Shien1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Shien1.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien1.Location = New System.Drawing.Point(20, 20)
        Me.chk_Shien1.Name = "chk_Shien1"
        Me.chk_Shien1.Size = New System.Drawing.Size(68, 20)
        Me.chk_Shien1.TabIndex = 0
        Me.chk_Shien1.Text = "要支援1"
        Me.chk_Shien1.UseVisualStyleBackColor = False
        '
        'chk_Shien2
        '
        Me.chk_Shien2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.chk_Shien2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Shien2.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien2.Location = New System.Drawing.Point(100, 20)
        Me.chk_Shien2.Name = "chk_Shien2"
        Me.chk_Shien2.Size = New System.Drawing.Size(68, 20)
        Me.chk_Shien2.TabIndex = 1
        Me.chk_Shien2.Text = "要支援2"
        Me.chk_Shien2.UseVisualStyleBackColor = False
        '
        'chk_Higaito
        '
        Me.chk_Higaito.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.chk_Higaito.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Higaito.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Higaito.ForeColor = System.Drawing.Color.Black
        Me.chk_Higaito.Location = New System.Drawing.Point(20, 42)
        Me.chk_Higaito.Name = "chk_Higaito"
        Me.chk_Higaito.Size = New System.Drawing.Size(62, 20)
        Me.chk_Higaito.TabIndex = 2
        Me.chk_Higaito.Text = "非該当"
        Me.chk_Higaito.UseVisualStyleBackColor = False
        '
        'lbl_Kigou
        '
        Me.lbl_Kigou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Kigou.Location = New System.Drawing.Point(167, 104)
        Me.lbl_Kigou.Name = "lbl_Kigou"
        Me.lbl_Kigou.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Kigou.TabIndex = 11
        Me.lbl_Kigou.Text = "～"
        Me.lbl_Kigou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ShuruiCode
        '
        Me.lbl_ShuruiCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ShuruiCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ShuruiCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ShuruiCode.Location = New System.Drawing.Point(4, 20)
        Me.lbl_ShuruiCode.Name = "lbl_ShuruiCode"
        Me.lbl_ShuruiCode.Size = New System.Drawing.Size(82, 20)
        Me.lbl_ShuruiCode.TabIndex = 0
        Me.lbl_ShuruiCode.Text = "サービス種類"
        Me.lbl_ShuruiCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Ryakusyo
        '
        Me.lbl_Ryakusyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Ryakusyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Ryakusyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Ryakusyo.Location = New System.Drawing.Point(4, 62)
        Me.lbl_Ryakusyo.Name = "lbl_Ryakusyo"
        Me.lbl_Ryakusyo.Size = New System.Drawing.Size(82, 20)
        Me.lbl_Ryakusyo.TabIndex = 4
        Me.lbl_Ryakusyo.Text = "サービス名称"
        Me.lbl_Ryakusyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_NengetsuKikan
        '
        Me.lbl_NengetsuKikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_NengetsuKikan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_NengetsuKikan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_NengetsuKikan.Location = New System.Drawing.Point(4, 104)
        Me.lbl_NengetsuKikan.Name = "lbl_NengetsuKikan"
        Me.lbl_NengetsuKikan.Size = New System.Drawing.Size(82, 20)
        Me.lbl_NengetsuKikan.TabIndex = 9
        Me.lbl_NengetsuKikan.Text = "適用年月期間"
        Me.lbl_NengetsuKikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tanisu
        '
        Me.lbl_Tanisu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tanisu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Tanisu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tanisu.Location = New System.Drawing.Point(4, 83)
        Me.lbl_Tanisu.Name = "lbl_Tanisu"
        Me.lbl_Tanisu.Size = New System.Drawing.Size(82, 20)
        Me.lbl_Tanisu.TabIndex = 6
        Me.lbl_Tanisu.Text = "単位数"
        Me.lbl_Tanisu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KomokuCode
        '
        Me.lbl_KomokuCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KomokuCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_KomokuCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KomokuCode.Location = New System.Drawing.Point(4, 41)
        Me.lbl_KomokuCode.Name = "lbl_KomokuCode"
        Me.lbl_KomokuCode.Size = New System.Drawing.Size(82, 20)
        Me.lbl_KomokuCode.TabIndex = 2
        Me.lbl_KomokuCode.Text = "サービス項目"
        Me.lbl_KomokuCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PreservationServiceControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Touroku)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "PreservationServiceControl"
        Me.Size = New System.Drawing.Size(489, 528)
        CType(Me.inm_Rate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kaisu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_KikanStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Code, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_ServiceRyakusyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Jyoken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_KikanEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_ShisetuRukei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Touroku.ResumeLayout(False)
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Option.ResumeLayout(False)
        CType(Me.icmb_Kubun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TaisyoTaisyogai1.ResumeLayout(False)
        Me.grp_TaisyoTaisyogai2.ResumeLayout(False)
        Me.grp_KijunTeiinChokaKetsujo.ResumeLayout(False)
        Me.grp_GaibuService.ResumeLayout(False)
        CType(Me.icmb_GaibuCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Santei.ResumeLayout(False)
        CType(Me.icmb_Tani, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Hihokensya.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
