Namespace Solratra.Kani.Jigyosyo.UI.Master
Partial Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    'メモ:以下のプロシージャは、Windows フォーム デザイナに必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DateEraYearDisplayField3 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearDisplayField5 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearField3 As GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateEraYearField5 As GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthDisplayField3 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthField3 As GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateMonthField4 As GrapeCity.Win.Editors.Fields.DateMonthField
        Dim InValidRange5 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim InValidRange6 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim InValidRange7 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim InValidRange8 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim InValidRange9 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim InValidRange10 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim InValidRange11 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim InValidRange12 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate3 As GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate4 As GrapeCity.Win.Editors.ItemTemplate
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField8 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberSignDisplayField7 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberSignDisplayField8 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberSignDisplayField9 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberSignDisplayField10 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberSignDisplayField11 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        InValidRange5 = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        NumberSignDisplayField7 = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        NumberIntegerPartDisplayField5 = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        InValidRange6 = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        NumberSignDisplayField8 = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        NumberIntegerPartDisplayField6 = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess7 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        InValidRange7 = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        NumberSignDisplayField9 = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        NumberIntegerPartDisplayField7 = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess8 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        InValidRange8 = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        NumberSignDisplayField10 = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        NumberIntegerPartDisplayField8 = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess9 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        InValidRange9 = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        NumberSignDisplayField11 = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        NumberIntegerPartDisplayField9 = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess10 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        InValidRange10 = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        DateLiteralDisplayField1 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        DateEraYearDisplayField3 = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        DateLiteralDisplayField2 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        DateMonthDisplayField2 = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        DateLiteralDisplayField3 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        DateLiteralField1 = New GrapeCity.Win.Editors.Fields.DateLiteralField
        DateEraYearField3 = New GrapeCity.Win.Editors.Fields.DateEraYearField
        DateLiteralField2 = New GrapeCity.Win.Editors.Fields.DateLiteralField
        DateMonthField3 = New GrapeCity.Win.Editors.Fields.DateMonthField
        DateLiteralField3 = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess11 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        InValidRange11 = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        DateLiteralDisplayField4 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        DateEraYearDisplayField5 = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        DateLiteralDisplayField5 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        DateMonthDisplayField3 = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        DateLiteralDisplayField6 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        DateLiteralField4 = New GrapeCity.Win.Editors.Fields.DateLiteralField
        DateEraYearField5 = New GrapeCity.Win.Editors.Fields.DateEraYearField
        DateLiteralField5 = New GrapeCity.Win.Editors.Fields.DateLiteralField
        DateMonthField4 = New GrapeCity.Win.Editors.Fields.DateMonthField
        DateLiteralField6 = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess12 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        InValidRange12 = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        ItemTemplate1 = New GrapeCity.Win.Editors.ItemTemplate
        ItemTemplate2 = New GrapeCity.Win.Editors.ItemTemplate
        ItemTemplate3 = New GrapeCity.Win.Editors.ItemTemplate
        ItemTemplate4 = New GrapeCity.Win.Editors.ItemTemplate
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.inm_Kaisu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Tani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Rate2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton15 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Rate = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton16 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Kyufuritsu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton14 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_RiyosyaFtnGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.idt_KikanStart = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Code = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_ServiceRyakusyo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.idt_KikanEnd = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        Me.grp_Touroku = New System.Windows.Forms.GroupBox
        Me.grp_Kyufuritsu = New System.Windows.Forms.GroupBox
        Me.lbl_Riyousyafutangaku = New System.Windows.Forms.Label
        Me.lbl_Kyufuritsu = New System.Windows.Forms.Label
        Me.lbl_Reference = New System.Windows.Forms.Label
        Me.chk_Abbreviate = New System.Windows.Forms.CheckBox
        Me.btn_DispMaster = New System.Windows.Forms.Button
        Me.icmb_Code = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_Option = New System.Windows.Forms.GroupBox
        Me.lbl_Rate2Per = New System.Windows.Forms.Label
        Me.icmb_Kubun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Rate2 = New System.Windows.Forms.Label
        Me.lbl_TokusyuKubun = New System.Windows.Forms.Label
        Me.lbl_Shikyugendogaku = New System.Windows.Forms.Label
        Me.lbl_Rate = New System.Windows.Forms.Label
        Me.lbl_RatePer = New System.Windows.Forms.Label
        Me.grp_TaisyoTaisyogai2 = New System.Windows.Forms.GroupBox
        Me.rdo_Taisyo2 = New System.Windows.Forms.RadioButton
        Me.rdo_Taisyogai2 = New System.Windows.Forms.RadioButton
        Me.grp_Santei = New System.Windows.Forms.GroupBox
        Me.icmb_KaisuuLmtTrm = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton13 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_KaisuuLmtTrm = New System.Windows.Forms.Label
        Me.icmb_Tani = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Seigen = New System.Windows.Forms.Label
        Me.lbl_SanteiTani = New System.Windows.Forms.Label
        Me.grp_Hihokensya = New System.Windows.Forms.GroupBox
        Me.chk_Jigyotaisyousya = New System.Windows.Forms.CheckBox
        Me.chk_Shien1 = New System.Windows.Forms.CheckBox
        Me.chk_Shien2 = New System.Windows.Forms.CheckBox
        Me.lbl_Kigou = New System.Windows.Forms.Label
        Me.lbl_ShuruiCode = New System.Windows.Forms.Label
        Me.lbl_Ryakusyo = New System.Windows.Forms.Label
        Me.lbl_NengetsuKikan = New System.Windows.Forms.Label
        Me.lbl_Tanisu = New System.Windows.Forms.Label
        Me.lbl_KomokuCode = New System.Windows.Forms.Label
        CType(Me.inm_Kaisu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Rate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kyufuritsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_RiyosyaFtnGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_KikanStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Code, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_ServiceRyakusyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_KikanEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Touroku.SuspendLayout()
        Me.grp_Kyufuritsu.SuspendLayout()
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Option.SuspendLayout()
        CType(Me.icmb_Kubun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TaisyoTaisyogai2.SuspendLayout()
        Me.grp_Santei.SuspendLayout()
        CType(Me.icmb_KaisuuLmtTrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Tani, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Hihokensya.SuspendLayout()
        Me.SuspendLayout()
        '
        'inm_Kaisu
        '
        Me.inm_Kaisu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kaisu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kaisu.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {0}
        Me.inm_Kaisu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_Kaisu.DropDown.AllowDrop = False
        Me.inm_Kaisu.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kaisu.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kaisu.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Kaisu.Fields.IntegerPart.MaxDigits = 2
        Me.inm_Kaisu.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kaisu.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Kaisu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.inm_Kaisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_Kaisu.HighlightText = True
        Me.inm_Kaisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kaisu.Location = New System.Drawing.Point(344, 15)
        Me.inm_Kaisu.Name = "inm_Kaisu"
        Me.inm_Kaisu.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Kaisu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kaisu}, New String() {"SetZero"}))
        Me.inm_Kaisu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_Kaisu.Size = New System.Drawing.Size(24, 20)
        Me.inm_Kaisu.TabIndex = 3
        ValueProcess5.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Round
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kaisu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        InValidRange5.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        InValidRange5.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kaisu).AddRange(New Object() {InValidRange5})
        Me.inm_Kaisu.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton10
        '
        Me.DropDownButton10.Name = "DropDownButton10"
        Me.DropDownButton10.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Tani
        '
        Me.inm_Tani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Tani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tani.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 0}
        Me.inm_Tani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField7, NumberIntegerPartDisplayField5})
        Me.inm_Tani.DropDown.AllowDrop = False
        Me.inm_Tani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Tani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Tani.Fields.IntegerPart.MaxDigits = 5
        Me.inm_Tani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Tani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.inm_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_Tani.HighlightText = True
        Me.inm_Tani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tani.Location = New System.Drawing.Point(87, 83)
        Me.inm_Tani.Name = "inm_Tani"
        Me.inm_Tani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Tani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Tani}, New String() {"SetZero"}))
        Me.inm_Tani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_Tani.Size = New System.Drawing.Size(45, 20)
        Me.inm_Tani.TabIndex = 8
        ValueProcess6.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Round
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Tani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        InValidRange6.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        InValidRange6.MinValue = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Tani).AddRange(New Object() {InValidRange6})
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Rate2
        '
        Me.inm_Rate2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Rate2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Rate2.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {0}
        Me.inm_Rate2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField8, NumberIntegerPartDisplayField6})
        Me.inm_Rate2.DropDown.AllowDrop = False
        Me.inm_Rate2.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Rate2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Rate2.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Rate2.Fields.IntegerPart.MaxDigits = 3
        Me.inm_Rate2.Fields.IntegerPart.MinDigits = 1
        Me.inm_Rate2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.inm_Rate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Rate2.HighlightText = True
        Me.inm_Rate2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Rate2.Location = New System.Drawing.Point(391, 36)
        Me.inm_Rate2.Name = "inm_Rate2"
        Me.inm_Rate2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Rate2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Rate2}, New String() {"SetZero"}))
        Me.inm_Rate2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton15})
        Me.inm_Rate2.Size = New System.Drawing.Size(30, 20)
        Me.inm_Rate2.TabIndex = 21
        ValueProcess7.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Round
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Rate2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess7})
        InValidRange7.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        InValidRange7.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Rate2).AddRange(New Object() {InValidRange7})
        Me.inm_Rate2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton15
        '
        Me.DropDownButton15.Name = "DropDownButton15"
        Me.DropDownButton15.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Rate
        '
        Me.inm_Rate.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Rate.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Rate.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {0}
        Me.inm_Rate.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField9, NumberIntegerPartDisplayField7})
        Me.inm_Rate.DropDown.AllowDrop = False
        Me.inm_Rate.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Rate.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Rate.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Rate.Fields.IntegerPart.MaxDigits = 3
        Me.inm_Rate.Fields.IntegerPart.MinDigits = 1
        Me.inm_Rate.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.inm_Rate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Rate.HighlightText = True
        Me.inm_Rate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Rate.Location = New System.Drawing.Point(391, 16)
        Me.inm_Rate.Name = "inm_Rate"
        Me.inm_Rate.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Rate, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Rate}, New String() {"SetZero"}))
        Me.inm_Rate.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton16})
        Me.inm_Rate.Size = New System.Drawing.Size(30, 20)
        Me.inm_Rate.TabIndex = 19
        ValueProcess8.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Round
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Rate).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess8})
        InValidRange8.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        InValidRange8.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Rate).AddRange(New Object() {InValidRange8})
        Me.inm_Rate.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton16
        '
        Me.DropDownButton16.Name = "DropDownButton16"
        Me.DropDownButton16.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Kyufuritsu
        '
        Me.inm_Kyufuritsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kyufuritsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kyufuritsu.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField8.GroupSizes = New Integer() {3, 0}
        Me.inm_Kyufuritsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField10, NumberIntegerPartDisplayField8})
        Me.inm_Kyufuritsu.DropDown.AllowDrop = False
        Me.inm_Kyufuritsu.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kyufuritsu.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kyufuritsu.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kyufuritsu.Fields.IntegerPart.MaxDigits = 5
        Me.inm_Kyufuritsu.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kyufuritsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.inm_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_Kyufuritsu.HighlightText = True
        Me.inm_Kyufuritsu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kyufuritsu.Location = New System.Drawing.Point(109, 16)
        Me.inm_Kyufuritsu.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.inm_Kyufuritsu.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.inm_Kyufuritsu.Name = "inm_Kyufuritsu"
        Me.inm_Kyufuritsu.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Kyufuritsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kyufuritsu}, New String() {"SetZero"}))
        Me.inm_Kyufuritsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton14})
        Me.inm_Kyufuritsu.Size = New System.Drawing.Size(45, 20)
        Me.inm_Kyufuritsu.TabIndex = 10
        ValueProcess9.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Round
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kyufuritsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess9})
        InValidRange9.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        InValidRange9.MinValue = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kyufuritsu).AddRange(New Object() {InValidRange9})
        Me.inm_Kyufuritsu.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton14
        '
        Me.DropDownButton14.Name = "DropDownButton14"
        Me.DropDownButton14.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_RiyosyaFtnGaku
        '
        Me.inm_RiyosyaFtnGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_RiyosyaFtnGaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_RiyosyaFtnGaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {3, 0}
        Me.inm_RiyosyaFtnGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField11, NumberIntegerPartDisplayField9})
        Me.inm_RiyosyaFtnGaku.DropDown.AllowDrop = False
        Me.inm_RiyosyaFtnGaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_RiyosyaFtnGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_RiyosyaFtnGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_RiyosyaFtnGaku.Fields.IntegerPart.MaxDigits = 5
        Me.inm_RiyosyaFtnGaku.Fields.IntegerPart.MinDigits = 1
        Me.inm_RiyosyaFtnGaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.inm_RiyosyaFtnGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_RiyosyaFtnGaku.HighlightText = True
        Me.inm_RiyosyaFtnGaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_RiyosyaFtnGaku.Location = New System.Drawing.Point(109, 37)
        Me.inm_RiyosyaFtnGaku.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.inm_RiyosyaFtnGaku.MinValue = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.inm_RiyosyaFtnGaku.Name = "inm_RiyosyaFtnGaku"
        Me.inm_RiyosyaFtnGaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_RiyosyaFtnGaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_RiyosyaFtnGaku}, New String() {"SetZero"}))
        Me.inm_RiyosyaFtnGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.inm_RiyosyaFtnGaku.Size = New System.Drawing.Size(80, 20)
        Me.inm_RiyosyaFtnGaku.TabIndex = 11
        ValueProcess10.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Round
        Me.GcNumberValidator1.GetValidateActions(Me.inm_RiyosyaFtnGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess10})
        InValidRange10.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        InValidRange10.MinValue = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_RiyosyaFtnGaku).AddRange(New Object() {InValidRange10})
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'idt_KikanStart
        '
        Me.idt_KikanStart.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_KikanStart.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_KikanStart.DisabledForeColor = System.Drawing.Color.Black
        DateLiteralDisplayField1.Text = "平成"
        DateEraYearDisplayField3.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.idt_KikanStart.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField3, DateLiteralDisplayField2, DateMonthDisplayField2, DateLiteralDisplayField3})
        Me.idt_KikanStart.DropDown.AllowDrop = False
        Me.idt_KikanStart.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField1.Text = "平成"
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.idt_KikanStart.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField3, DateLiteralField2, DateMonthField3, DateLiteralField3})
        Me.idt_KikanStart.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.idt_KikanStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.idt_KikanStart.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_KikanStart.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.idt_KikanStart.Location = New System.Drawing.Point(87, 104)
        Me.idt_KikanStart.Name = "idt_KikanStart"
        Me.GcShortcut1.SetShortcuts(Me.idt_KikanStart, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_KikanStart}, New String() {"ShortcutClear"}))
        Me.idt_KikanStart.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.idt_KikanStart.Size = New System.Drawing.Size(80, 20)
        Me.idt_KikanStart.TabIndex = 11
        ValueProcess11.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Round
        Me.GcDateValidator1.GetValidateActions(Me.idt_KikanStart).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess11})
        Me.GcDateValidator1.GetValidateItems(Me.idt_KikanStart).AddRange(New Object() {InValidRange11})
        Me.idt_KikanStart.Value = New Date(2015, 4, 1, 0, 0, 0, 0)
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        Me.DropDownButton8.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_Code
        '
        Me.ied_Code.AllowSpace = GrapeCity.Win.Editors.AllowSpace.None
        Me.ied_Code.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Code.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Code.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.ied_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ied_Code.Format = "A9^IOQ"
        Me.ied_Code.HighlightText = True
        Me.ied_Code.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Code.Location = New System.Drawing.Point(87, 41)
        Me.ied_Code.MaxLength = 4
        Me.ied_Code.Name = "ied_Code"
        Me.GcShortcut1.SetShortcuts(Me.ied_Code, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Code}, New String() {"ShortcutClear"}))
        Me.ied_Code.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.ied_Code.Size = New System.Drawing.Size(34, 20)
        Me.ied_Code.TabIndex = 4
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_ServiceRyakusyo
        '
        Me.ied_ServiceRyakusyo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_ServiceRyakusyo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ServiceRyakusyo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_ServiceRyakusyo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.ied_ServiceRyakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ServiceRyakusyo.Format = "Ｚ"
        Me.ied_ServiceRyakusyo.HighlightText = True
        Me.ied_ServiceRyakusyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_ServiceRyakusyo.Location = New System.Drawing.Point(87, 62)
        Me.ied_ServiceRyakusyo.MaxLength = 32
        Me.ied_ServiceRyakusyo.Name = "ied_ServiceRyakusyo"
        Me.GcShortcut1.SetShortcuts(Me.ied_ServiceRyakusyo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_ServiceRyakusyo}, New String() {"ShortcutClear"}))
        Me.ied_ServiceRyakusyo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.ied_ServiceRyakusyo.Size = New System.Drawing.Size(395, 20)
        Me.ied_ServiceRyakusyo.TabIndex = 6
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'idt_KikanEnd
        '
        Me.idt_KikanEnd.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_KikanEnd.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_KikanEnd.DisabledForeColor = System.Drawing.Color.Black
        DateLiteralDisplayField4.Text = "平成"
        DateEraYearDisplayField5.ShowLeadingZero = True
        DateLiteralDisplayField5.Text = "年"
        DateMonthDisplayField3.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "月"
        Me.idt_KikanEnd.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField4, DateEraYearDisplayField5, DateLiteralDisplayField5, DateMonthDisplayField3, DateLiteralDisplayField6})
        Me.idt_KikanEnd.DropDown.AllowDrop = False
        Me.idt_KikanEnd.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField4.Text = "平成"
        DateLiteralField5.Text = "年"
        DateLiteralField6.Text = "月"
        Me.idt_KikanEnd.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField4, DateEraYearField5, DateLiteralField5, DateMonthField4, DateLiteralField6})
        Me.idt_KikanEnd.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[Default]
        Me.idt_KikanEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.idt_KikanEnd.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_KikanEnd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.idt_KikanEnd.Location = New System.Drawing.Point(187, 104)
        Me.idt_KikanEnd.Name = "idt_KikanEnd"
        Me.GcShortcut1.SetShortcuts(Me.idt_KikanEnd, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_KikanEnd}, New String() {"ShortcutClear"}))
        Me.idt_KikanEnd.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.idt_KikanEnd.Size = New System.Drawing.Size(80, 20)
        Me.idt_KikanEnd.TabIndex = 13
        ValueProcess12.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Round
        Me.GcDateValidator1.GetValidateActions(Me.idt_KikanEnd).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess12})
        Me.GcDateValidator1.GetValidateItems(Me.idt_KikanEnd).AddRange(New Object() {InValidRange12})
        Me.idt_KikanEnd.Value = New Date(2087, 12, 31, 0, 0, 0, 0)
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Name = "DropDownButton9"
        Me.DropDownButton9.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'grp_Touroku
        '
        Me.grp_Touroku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Touroku.Controls.Add(Me.grp_Kyufuritsu)
        Me.grp_Touroku.Controls.Add(Me.lbl_Reference)
        Me.grp_Touroku.Controls.Add(Me.chk_Abbreviate)
        Me.grp_Touroku.Controls.Add(Me.btn_DispMaster)
        Me.grp_Touroku.Controls.Add(Me.idt_KikanStart)
        Me.grp_Touroku.Controls.Add(Me.ied_Code)
        Me.grp_Touroku.Controls.Add(Me.ied_ServiceRyakusyo)
        Me.grp_Touroku.Controls.Add(Me.icmb_Code)
        Me.grp_Touroku.Controls.Add(Me.grp_Option)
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
        Me.grp_Touroku.Location = New System.Drawing.Point(0, 0)
        Me.grp_Touroku.Name = "grp_Touroku"
        Me.grp_Touroku.Size = New System.Drawing.Size(485, 528)
        Me.grp_Touroku.TabIndex = 2
        Me.grp_Touroku.TabStop = False
        '
        'grp_Kyufuritsu
        '
        Me.grp_Kyufuritsu.Controls.Add(Me.inm_RiyosyaFtnGaku)
        Me.grp_Kyufuritsu.Controls.Add(Me.inm_Kyufuritsu)
        Me.grp_Kyufuritsu.Controls.Add(Me.lbl_Riyousyafutangaku)
        Me.grp_Kyufuritsu.Controls.Add(Me.lbl_Kyufuritsu)
        Me.grp_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_Kyufuritsu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Kyufuritsu.Location = New System.Drawing.Point(7, 372)
        Me.grp_Kyufuritsu.Name = "grp_Kyufuritsu"
        Me.grp_Kyufuritsu.Size = New System.Drawing.Size(450, 69)
        Me.grp_Kyufuritsu.TabIndex = 18
        Me.grp_Kyufuritsu.TabStop = False
        Me.grp_Kyufuritsu.Text = "給付率・利用者負担額"
        '
        'lbl_Riyousyafutangaku
        '
        Me.lbl_Riyousyafutangaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Riyousyafutangaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Riyousyafutangaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Riyousyafutangaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Riyousyafutangaku.Location = New System.Drawing.Point(10, 37)
        Me.lbl_Riyousyafutangaku.Name = "lbl_Riyousyafutangaku"
        Me.lbl_Riyousyafutangaku.Size = New System.Drawing.Size(98, 20)
        Me.lbl_Riyousyafutangaku.TabIndex = 6
        Me.lbl_Riyousyafutangaku.Text = "利用者負担額"
        Me.lbl_Riyousyafutangaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kyufuritsu
        '
        Me.lbl_Kyufuritsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kyufuritsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Kyufuritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyufuritsu.Location = New System.Drawing.Point(10, 16)
        Me.lbl_Kyufuritsu.Name = "lbl_Kyufuritsu"
        Me.lbl_Kyufuritsu.Size = New System.Drawing.Size(98, 20)
        Me.lbl_Kyufuritsu.TabIndex = 4
        Me.lbl_Kyufuritsu.Text = "給付率"
        Me.lbl_Kyufuritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Reference
        '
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
        Me.chk_Abbreviate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Abbreviate.Location = New System.Drawing.Point(144, 86)
        Me.chk_Abbreviate.Name = "chk_Abbreviate"
        Me.chk_Abbreviate.Size = New System.Drawing.Size(114, 16)
        Me.chk_Abbreviate.TabIndex = 9
        Me.chk_Abbreviate.Text = "記載省略する"
        '
        'btn_DispMaster
        '
        Me.btn_DispMaster.BackColor = System.Drawing.SystemColors.Control
        Me.btn_DispMaster.Enabled = False
        Me.btn_DispMaster.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_DispMaster.Location = New System.Drawing.Point(346, 17)
        Me.btn_DispMaster.Name = "btn_DispMaster"
        Me.btn_DispMaster.Size = New System.Drawing.Size(80, 25)
        Me.btn_DispMaster.TabIndex = 2
        Me.btn_DispMaster.Text = "マスタ表示"
        Me.btn_DispMaster.UseVisualStyleBackColor = False
        '
        'icmb_Code
        '
        Me.icmb_Code.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Code.DropDown.AllowResize = False
        Me.icmb_Code.DropDownMaxHeight = 98
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Office2007
        Me.icmb_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Code.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Code.ListHeaderPane.Height = 19
        Me.icmb_Code.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Code.ListItemTemplates.Add(ItemTemplate1)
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
        Me.grp_Option.Controls.Add(Me.lbl_Rate2Per)
        Me.grp_Option.Controls.Add(Me.icmb_Kubun)
        Me.grp_Option.Controls.Add(Me.lbl_Rate2)
        Me.grp_Option.Controls.Add(Me.lbl_TokusyuKubun)
        Me.grp_Option.Controls.Add(Me.inm_Rate2)
        Me.grp_Option.Controls.Add(Me.lbl_Shikyugendogaku)
        Me.grp_Option.Controls.Add(Me.lbl_Rate)
        Me.grp_Option.Controls.Add(Me.lbl_RatePer)
        Me.grp_Option.Controls.Add(Me.grp_TaisyoTaisyogai2)
        Me.grp_Option.Controls.Add(Me.inm_Rate)
        Me.grp_Option.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Option.Location = New System.Drawing.Point(7, 292)
        Me.grp_Option.Name = "grp_Option"
        Me.grp_Option.Size = New System.Drawing.Size(450, 72)
        Me.grp_Option.TabIndex = 16
        Me.grp_Option.TabStop = False
        Me.grp_Option.Text = "その他"
        '
        'lbl_Rate2Per
        '
        Me.lbl_Rate2Per.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Rate2Per.Location = New System.Drawing.Point(423, 36)
        Me.lbl_Rate2Per.Name = "lbl_Rate2Per"
        Me.lbl_Rate2Per.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Rate2Per.TabIndex = 24
        Me.lbl_Rate2Per.Text = "％"
        Me.lbl_Rate2Per.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Kubun
        '
        Me.icmb_Kubun.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Kubun.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Kubun.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Kubun.DropDown.AllowResize = False
        Me.icmb_Kubun.DropDownMaxHeight = 98
        Me.icmb_Kubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Kubun.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Office2007
        Me.icmb_Kubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Kubun.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Kubun.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Kubun.ListHeaderPane.Height = 19
        Me.icmb_Kubun.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Kubun.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Kubun.Location = New System.Drawing.Point(129, 16)
        Me.icmb_Kubun.Name = "icmb_Kubun"
        Me.icmb_Kubun.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.icmb_Kubun.Size = New System.Drawing.Size(180, 20)
        Me.icmb_Kubun.TabIndex = 2
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        '
        'lbl_Rate2
        '
        Me.lbl_Rate2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Rate2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Rate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Rate2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Rate2.Location = New System.Drawing.Point(310, 36)
        Me.lbl_Rate2.Name = "lbl_Rate2"
        Me.lbl_Rate2.Size = New System.Drawing.Size(81, 20)
        Me.lbl_Rate2.TabIndex = 23
        Me.lbl_Rate2.Text = "減算率"
        Me.lbl_Rate2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TokusyuKubun
        '
        Me.lbl_TokusyuKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TokusyuKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TokusyuKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_TokusyuKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TokusyuKubun.Location = New System.Drawing.Point(10, 16)
        Me.lbl_TokusyuKubun.Name = "lbl_TokusyuKubun"
        Me.lbl_TokusyuKubun.Size = New System.Drawing.Size(118, 20)
        Me.lbl_TokusyuKubun.TabIndex = 2
        Me.lbl_TokusyuKubun.Text = "特殊設定区分"
        Me.lbl_TokusyuKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Shikyugendogaku
        '
        Me.lbl_Shikyugendogaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Shikyugendogaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Shikyugendogaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Shikyugendogaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Shikyugendogaku.Location = New System.Drawing.Point(10, 37)
        Me.lbl_Shikyugendogaku.Name = "lbl_Shikyugendogaku"
        Me.lbl_Shikyugendogaku.Size = New System.Drawing.Size(118, 20)
        Me.lbl_Shikyugendogaku.TabIndex = 9
        Me.lbl_Shikyugendogaku.Text = "支給限度額対象区分"
        Me.lbl_Shikyugendogaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Rate
        '
        Me.lbl_Rate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Rate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Rate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Rate.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Rate.Location = New System.Drawing.Point(310, 16)
        Me.lbl_Rate.Name = "lbl_Rate"
        Me.lbl_Rate.Size = New System.Drawing.Size(81, 20)
        Me.lbl_Rate.TabIndex = 20
        Me.lbl_Rate.Text = "加算割合"
        Me.lbl_Rate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_RatePer
        '
        Me.lbl_RatePer.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_RatePer.Location = New System.Drawing.Point(423, 16)
        Me.lbl_RatePer.Name = "lbl_RatePer"
        Me.lbl_RatePer.Size = New System.Drawing.Size(20, 20)
        Me.lbl_RatePer.TabIndex = 22
        Me.lbl_RatePer.Text = "％"
        Me.lbl_RatePer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TaisyoTaisyogai2
        '
        Me.grp_TaisyoTaisyogai2.Controls.Add(Me.rdo_Taisyo2)
        Me.grp_TaisyoTaisyogai2.Controls.Add(Me.rdo_Taisyogai2)
        Me.grp_TaisyoTaisyogai2.Location = New System.Drawing.Point(129, 32)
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
        'grp_Santei
        '
        Me.grp_Santei.Controls.Add(Me.icmb_KaisuuLmtTrm)
        Me.grp_Santei.Controls.Add(Me.lbl_KaisuuLmtTrm)
        Me.grp_Santei.Controls.Add(Me.icmb_Tani)
        Me.grp_Santei.Controls.Add(Me.inm_Kaisu)
        Me.grp_Santei.Controls.Add(Me.lbl_Seigen)
        Me.grp_Santei.Controls.Add(Me.lbl_SanteiTani)
        Me.grp_Santei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_Santei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Santei.Location = New System.Drawing.Point(7, 212)
        Me.grp_Santei.Name = "grp_Santei"
        Me.grp_Santei.Size = New System.Drawing.Size(450, 72)
        Me.grp_Santei.TabIndex = 15
        Me.grp_Santei.TabStop = False
        Me.grp_Santei.Text = "算定"
        '
        'icmb_KaisuuLmtTrm
        '
        Me.icmb_KaisuuLmtTrm.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_KaisuuLmtTrm.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KaisuuLmtTrm.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_KaisuuLmtTrm.DropDown.AllowResize = False
        Me.icmb_KaisuuLmtTrm.DropDownMaxHeight = 98
        Me.icmb_KaisuuLmtTrm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KaisuuLmtTrm.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Office2007
        Me.icmb_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_KaisuuLmtTrm.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KaisuuLmtTrm.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_KaisuuLmtTrm.ListHeaderPane.Height = 19
        Me.icmb_KaisuuLmtTrm.ListHeaderPane.Visible = False
        ItemTemplate3.AutoItemHeight = False
        ItemTemplate3.Height = 12
        Me.icmb_KaisuuLmtTrm.ListItemTemplates.Add(ItemTemplate3)
        Me.icmb_KaisuuLmtTrm.Location = New System.Drawing.Point(126, 37)
        Me.icmb_KaisuuLmtTrm.Name = "icmb_KaisuuLmtTrm"
        Me.icmb_KaisuuLmtTrm.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton13})
        Me.icmb_KaisuuLmtTrm.Size = New System.Drawing.Size(94, 20)
        Me.icmb_KaisuuLmtTrm.TabIndex = 5
        '
        'DropDownButton13
        '
        Me.DropDownButton13.Name = "DropDownButton13"
        '
        'lbl_KaisuuLmtTrm
        '
        Me.lbl_KaisuuLmtTrm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KaisuuLmtTrm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_KaisuuLmtTrm.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KaisuuLmtTrm.Location = New System.Drawing.Point(10, 37)
        Me.lbl_KaisuuLmtTrm.Name = "lbl_KaisuuLmtTrm"
        Me.lbl_KaisuuLmtTrm.Size = New System.Drawing.Size(115, 20)
        Me.lbl_KaisuuLmtTrm.TabIndex = 4
        Me.lbl_KaisuuLmtTrm.Text = "算定回数制限期間"
        Me.lbl_KaisuuLmtTrm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Tani
        '
        Me.icmb_Tani.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Tani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Tani.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Tani.DropDown.AllowResize = False
        Me.icmb_Tani.DropDownMaxHeight = 98
        Me.icmb_Tani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Tani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Office2007
        Me.icmb_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Tani.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Tani.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Tani.ListHeaderPane.Height = 19
        Me.icmb_Tani.ListHeaderPane.Visible = False
        ItemTemplate4.AutoItemHeight = False
        ItemTemplate4.Height = 12
        Me.icmb_Tani.ListItemTemplates.Add(ItemTemplate4)
        Me.icmb_Tani.Location = New System.Drawing.Point(126, 16)
        Me.icmb_Tani.Name = "icmb_Tani"
        Me.icmb_Tani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.icmb_Tani.Size = New System.Drawing.Size(94, 20)
        Me.icmb_Tani.TabIndex = 1
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'lbl_Seigen
        '
        Me.lbl_Seigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Seigen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Seigen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Seigen.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Seigen.Location = New System.Drawing.Point(245, 15)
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
        Me.lbl_SanteiTani.Size = New System.Drawing.Size(115, 20)
        Me.lbl_SanteiTani.TabIndex = 0
        Me.lbl_SanteiTani.Text = "算定単位"
        Me.lbl_SanteiTani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Hihokensya
        '
        Me.grp_Hihokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Hihokensya.Controls.Add(Me.chk_Jigyotaisyousya)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien1)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien2)
        Me.grp_Hihokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_Hihokensya.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Hihokensya.Location = New System.Drawing.Point(7, 132)
        Me.grp_Hihokensya.Name = "grp_Hihokensya"
        Me.grp_Hihokensya.Size = New System.Drawing.Size(450, 72)
        Me.grp_Hihokensya.TabIndex = 14
        Me.grp_Hihokensya.TabStop = False
        Me.grp_Hihokensya.Text = "対象者"
        '
        'chk_Jigyotaisyousya
        '
        Me.chk_Jigyotaisyousya.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Jigyotaisyousya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Jigyotaisyousya.ForeColor = System.Drawing.Color.Black
        Me.chk_Jigyotaisyousya.Location = New System.Drawing.Point(20, 20)
        Me.chk_Jigyotaisyousya.Name = "chk_Jigyotaisyousya"
        Me.chk_Jigyotaisyousya.Size = New System.Drawing.Size(92, 20)
        Me.chk_Jigyotaisyousya.TabIndex = 1
        Me.chk_Jigyotaisyousya.Text = "事業対象者"
        Me.chk_Jigyotaisyousya.UseVisualStyleBackColor = False
        '
        'chk_Shien1
        '
        Me.chk_Shien1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Shien1.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien1.Location = New System.Drawing.Point(20, 42)
        Me.chk_Shien1.Name = "chk_Shien1"
        Me.chk_Shien1.Size = New System.Drawing.Size(68, 20)
        Me.chk_Shien1.TabIndex = 2
        Me.chk_Shien1.Text = "要支援1"
        Me.chk_Shien1.UseVisualStyleBackColor = False
        '
        'chk_Shien2
        '
        Me.chk_Shien2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Shien2.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien2.Location = New System.Drawing.Point(100, 42)
        Me.chk_Shien2.Name = "chk_Shien2"
        Me.chk_Shien2.Size = New System.Drawing.Size(68, 20)
        Me.chk_Shien2.TabIndex = 3
        Me.chk_Shien2.Text = "要支援2"
        Me.chk_Shien2.UseVisualStyleBackColor = False
        '
        'lbl_Kigou
        '
        Me.lbl_Kigou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Kigou.Location = New System.Drawing.Point(167, 104)
        Me.lbl_Kigou.Name = "lbl_Kigou"
        Me.lbl_Kigou.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Kigou.TabIndex = 12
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
        Me.lbl_Ryakusyo.TabIndex = 5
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
        Me.lbl_NengetsuKikan.TabIndex = 10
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
        Me.lbl_Tanisu.TabIndex = 7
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
        Me.lbl_KomokuCode.TabIndex = 3
        Me.lbl_KomokuCode.Text = "サービス項目"
        Me.lbl_KomokuCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SogojigyoServiceControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Touroku)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "SogojigyoServiceControl"
        Me.Size = New System.Drawing.Size(489, 528)
        CType(Me.inm_Kaisu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Rate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kyufuritsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_RiyosyaFtnGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_KikanStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Code, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_ServiceRyakusyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_KikanEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Touroku.ResumeLayout(False)
        Me.grp_Kyufuritsu.ResumeLayout(False)
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Option.ResumeLayout(False)
        CType(Me.icmb_Kubun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TaisyoTaisyogai2.ResumeLayout(False)
        Me.grp_Santei.ResumeLayout(False)
        CType(Me.icmb_KaisuuLmtTrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Tani, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Hihokensya.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
