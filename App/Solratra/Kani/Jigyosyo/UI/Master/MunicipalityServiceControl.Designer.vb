Namespace Solratra.Kani.Jigyosyo.UI.Master

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MunicipalityServiceControl
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim numberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim numberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim valueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim invalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim numberSignDisplayField2 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim numberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim valueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim invalidRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim dateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim eraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim dateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim dateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim dateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim dateLiteralField1 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim eraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim dateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim dateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim dateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim valueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim invalidRange3 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim dateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim eraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim dateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim dateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim dateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim dateLiteralField4 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim eraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim dateLiteralField5 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim dateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim dateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim valueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim invalidRange4 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim itemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim itemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim itemTemplate3 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.inm_Kaisu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Tani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.idt_KikanEnd = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.idt_KikanStart = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_ServiceRyakusyo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Code = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        Me.grp_Touroku = New System.Windows.Forms.GroupBox
        Me.icmb_Code = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_Option = New System.Windows.Forms.GroupBox
        Me.icmb_Jyoken = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_TaisyoTaisyogai = New System.Windows.Forms.GroupBox
        Me.rdo_Taisyogai1 = New System.Windows.Forms.RadioButton
        Me.rdo_Taisyo1 = New System.Windows.Forms.RadioButton
        Me.lbl_ServiceNissu = New System.Windows.Forms.Label
        Me.lbl_Tekiyou = New System.Windows.Forms.Label
        Me.grp_Santei = New System.Windows.Forms.GroupBox
        Me.icmb_Tani = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Seigen = New System.Windows.Forms.Label
        Me.lbl_SanteiTani = New System.Windows.Forms.Label
        Me.grp_Hihokensya = New System.Windows.Forms.GroupBox
        Me.chk_Higaito = New System.Windows.Forms.CheckBox
        Me.chk_Kaigo5 = New System.Windows.Forms.CheckBox
        Me.chk_Kaigo4 = New System.Windows.Forms.CheckBox
        Me.chk_Kaigo3 = New System.Windows.Forms.CheckBox
        Me.chk_Kaigo2 = New System.Windows.Forms.CheckBox
        Me.chk_Kaigo1 = New System.Windows.Forms.CheckBox
        Me.chk_Shien2 = New System.Windows.Forms.CheckBox
        Me.chk_Shien1 = New System.Windows.Forms.CheckBox
        Me.lbl_Kigou = New System.Windows.Forms.Label
        Me.lbl_NengetsuKikan = New System.Windows.Forms.Label
        Me.lbl_Tanisu = New System.Windows.Forms.Label
        Me.lbl_Ryakusyo = New System.Windows.Forms.Label
        Me.lbl_KomokuCode = New System.Windows.Forms.Label
        Me.lbl_ShuruiCode = New System.Windows.Forms.Label
        CType(Me.inm_Kaisu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_KikanEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_KikanStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_ServiceRyakusyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Code, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Touroku.SuspendLayout()
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Option.SuspendLayout()
        CType(Me.icmb_Jyoken, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TaisyoTaisyogai.SuspendLayout()
        Me.grp_Santei.SuspendLayout()
        CType(Me.icmb_Tani, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Hihokensya.SuspendLayout()
        Me.SuspendLayout()
        '
        'inm_Kaisu
        '
        Me.inm_Kaisu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kaisu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kaisu.DisabledForeColor = System.Drawing.Color.Black
        numberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 0}
        Me.inm_Kaisu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {numberSignDisplayField1, numberIntegerPartDisplayField1})
        Me.inm_Kaisu.DropDown.AllowDrop = False
        Me.inm_Kaisu.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_Kaisu.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kaisu.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kaisu.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kaisu.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kaisu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Kaisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_Kaisu.HighlightText = True
        Me.inm_Kaisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kaisu.Location = New System.Drawing.Point(109, 37)
        Me.inm_Kaisu.Name = "inm_Kaisu"
        Me.GcShortcut1.SetShortcuts(Me.inm_Kaisu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kaisu}, New String() {"SetZero"}))
        Me.inm_Kaisu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_Kaisu.Size = New System.Drawing.Size(50, 20)
        Me.inm_Kaisu.TabIndex = 3
        valueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kaisu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {valueProcess1})
        invalidRange1.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        invalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kaisu).AddRange(New Object() {invalidRange1})
        Me.inm_Kaisu.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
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
        numberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 0}
        Me.inm_Tani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {numberSignDisplayField2, numberIntegerPartDisplayField2})
        Me.inm_Tani.DropDown.AllowDrop = False
        Me.inm_Tani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_Tani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Tani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Tani.Fields.IntegerPart.MaxDigits = 5
        Me.inm_Tani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Tani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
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
        valueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Tani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {valueProcess2})
        invalidRange2.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        invalidRange2.MinValue = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Tani).AddRange(New Object() {invalidRange2})
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'idt_KikanEnd
        '
        Me.idt_KikanEnd.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_KikanEnd.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_KikanEnd.DisabledForeColor = System.Drawing.Color.Black
        dateLiteralDisplayField1.Text = "平成"
        eraYearDisplayField1.ShowLeadingZero = True
        dateLiteralDisplayField2.Text = "年"
        dateMonthDisplayField1.ShowLeadingZero = True
        dateLiteralDisplayField3.Text = "月"
        Me.idt_KikanEnd.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {dateLiteralDisplayField1, eraYearDisplayField1, dateLiteralDisplayField2, dateMonthDisplayField1, dateLiteralDisplayField3})
        Me.idt_KikanEnd.DropDown.AllowDrop = False
        Me.idt_KikanEnd.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        dateLiteralField1.Text = "平成"
        dateLiteralField2.Text = "年"
        dateLiteralField3.Text = "月"
        Me.idt_KikanEnd.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {dateLiteralField1, eraYearField1, dateLiteralField2, dateMonthField1, dateLiteralField3})
        Me.idt_KikanEnd.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_KikanEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.idt_KikanEnd.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_KikanEnd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.idt_KikanEnd.Location = New System.Drawing.Point(187, 104)
        Me.idt_KikanEnd.Name = "idt_KikanEnd"
        Me.GcShortcut1.SetShortcuts(Me.idt_KikanEnd, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_KikanEnd}, New String() {"ShortcutClear"}))
        Me.idt_KikanEnd.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.idt_KikanEnd.Size = New System.Drawing.Size(80, 20)
        Me.idt_KikanEnd.TabIndex = 11
        valueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.idt_KikanEnd).AddRange(New GrapeCity.Win.Editors.ValidateAction() {valueProcess3})
        Me.GcDateValidator1.GetValidateItems(Me.idt_KikanEnd).AddRange(New Object() {invalidRange3})
        Me.idt_KikanEnd.Value = New Date(2087, 12, 31, 0, 0, 0, 0)
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'idt_KikanStart
        '
        Me.idt_KikanStart.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_KikanStart.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_KikanStart.DisabledForeColor = System.Drawing.Color.Black
        dateLiteralDisplayField4.Text = "平成"
        eraYearDisplayField2.ShowLeadingZero = True
        dateLiteralDisplayField5.Text = "年"
        dateMonthDisplayField2.ShowLeadingZero = True
        dateLiteralDisplayField6.Text = "月"
        Me.idt_KikanStart.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {dateLiteralDisplayField4, eraYearDisplayField2, dateLiteralDisplayField5, dateMonthDisplayField2, dateLiteralDisplayField6})
        Me.idt_KikanStart.DropDown.AllowDrop = False
        dateLiteralField4.Text = "平成"
        dateLiteralField5.Text = "年"
        dateLiteralField6.Text = "月"
        Me.idt_KikanStart.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {dateLiteralField4, eraYearField2, dateLiteralField5, dateMonthField2, dateLiteralField6})
        Me.idt_KikanStart.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_KikanStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.idt_KikanStart.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_KikanStart.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.idt_KikanStart.Location = New System.Drawing.Point(87, 104)
        Me.idt_KikanStart.Name = "idt_KikanStart"
        Me.GcShortcut1.SetShortcuts(Me.idt_KikanStart, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_KikanStart}, New String() {"ShortcutClear"}))
        Me.idt_KikanStart.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.idt_KikanStart.Size = New System.Drawing.Size(80, 20)
        Me.idt_KikanStart.TabIndex = 9
        valueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.idt_KikanStart).AddRange(New GrapeCity.Win.Editors.ValidateAction() {valueProcess4})
        Me.GcDateValidator1.GetValidateItems(Me.idt_KikanStart).AddRange(New Object() {invalidRange4})
        Me.idt_KikanStart.Value = New Date(2005, 10, 1, 0, 0, 0, 0)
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
        Me.ied_ServiceRyakusyo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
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
        'ied_Code
        '
        Me.ied_Code.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Code.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Code.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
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
        'grp_Touroku
        '
        Me.grp_Touroku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Touroku.Controls.Add(Me.icmb_Code)
        Me.grp_Touroku.Controls.Add(Me.grp_Option)
        Me.grp_Touroku.Controls.Add(Me.grp_Santei)
        Me.grp_Touroku.Controls.Add(Me.grp_Hihokensya)
        Me.grp_Touroku.Controls.Add(Me.lbl_Kigou)
        Me.grp_Touroku.Controls.Add(Me.idt_KikanEnd)
        Me.grp_Touroku.Controls.Add(Me.idt_KikanStart)
        Me.grp_Touroku.Controls.Add(Me.inm_Tani)
        Me.grp_Touroku.Controls.Add(Me.ied_ServiceRyakusyo)
        Me.grp_Touroku.Controls.Add(Me.ied_Code)
        Me.grp_Touroku.Controls.Add(Me.lbl_NengetsuKikan)
        Me.grp_Touroku.Controls.Add(Me.lbl_Tanisu)
        Me.grp_Touroku.Controls.Add(Me.lbl_Ryakusyo)
        Me.grp_Touroku.Controls.Add(Me.lbl_KomokuCode)
        Me.grp_Touroku.Controls.Add(Me.lbl_ShuruiCode)
        Me.grp_Touroku.Enabled = False
        Me.grp_Touroku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_Touroku.Location = New System.Drawing.Point(0, 0)
        Me.grp_Touroku.Name = "grp_Touroku"
        Me.grp_Touroku.Size = New System.Drawing.Size(485, 528)
        Me.grp_Touroku.TabIndex = 2
        Me.grp_Touroku.TabStop = False
        '
        'icmb_Code
        '
        Me.icmb_Code.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Code.DropDown.AllowResize = False
        Me.icmb_Code.DropDownMaxHeight = 98
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Code.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Code.ListHeaderPane.Height = 19
        Me.icmb_Code.ListHeaderPane.Visible = False
        itemTemplate1.AutoItemHeight = False
        itemTemplate1.Height = 12
        Me.icmb_Code.ListItemTemplates.Add(itemTemplate1)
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
        Me.grp_Option.Controls.Add(Me.icmb_Jyoken)
        Me.grp_Option.Controls.Add(Me.grp_TaisyoTaisyogai)
        Me.grp_Option.Controls.Add(Me.lbl_ServiceNissu)
        Me.grp_Option.Controls.Add(Me.lbl_Tekiyou)
        Me.grp_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Option.Location = New System.Drawing.Point(7, 316)
        Me.grp_Option.Name = "grp_Option"
        Me.grp_Option.Size = New System.Drawing.Size(450, 69)
        Me.grp_Option.TabIndex = 14
        Me.grp_Option.TabStop = False
        Me.grp_Option.Text = "その他"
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
        Me.icmb_Jyoken.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Jyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Jyoken.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Jyoken.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Jyoken.ListHeaderPane.Height = 19
        Me.icmb_Jyoken.ListHeaderPane.Visible = False
        itemTemplate2.AutoItemHeight = False
        itemTemplate2.Height = 12
        Me.icmb_Jyoken.ListItemTemplates.Add(itemTemplate2)
        Me.icmb_Jyoken.Location = New System.Drawing.Point(129, 16)
        Me.icmb_Jyoken.Name = "icmb_Jyoken"
        Me.icmb_Jyoken.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.icmb_Jyoken.Size = New System.Drawing.Size(210, 20)
        Me.icmb_Jyoken.TabIndex = 1
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Enabled = False
        Me.DropDownButton9.Name = "DropDownButton9"
        '
        'grp_TaisyoTaisyogai
        '
        Me.grp_TaisyoTaisyogai.Controls.Add(Me.rdo_Taisyogai1)
        Me.grp_TaisyoTaisyogai.Controls.Add(Me.rdo_Taisyo1)
        Me.grp_TaisyoTaisyogai.Location = New System.Drawing.Point(129, 32)
        Me.grp_TaisyoTaisyogai.Name = "grp_TaisyoTaisyogai"
        Me.grp_TaisyoTaisyogai.Size = New System.Drawing.Size(124, 26)
        Me.grp_TaisyoTaisyogai.TabIndex = 3
        Me.grp_TaisyoTaisyogai.TabStop = False
        '
        'rdo_Taisyogai1
        '
        Me.rdo_Taisyogai1.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyogai1.Checked = True
        Me.rdo_Taisyogai1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyogai1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Taisyogai1.Location = New System.Drawing.Point(54, 6)
        Me.rdo_Taisyogai1.Name = "rdo_Taisyogai1"
        Me.rdo_Taisyogai1.Size = New System.Drawing.Size(68, 18)
        Me.rdo_Taisyogai1.TabIndex = 1
        Me.rdo_Taisyogai1.TabStop = True
        Me.rdo_Taisyogai1.Text = "対象外"
        Me.rdo_Taisyogai1.UseVisualStyleBackColor = False
        '
        'rdo_Taisyo1
        '
        Me.rdo_Taisyo1.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyo1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Taisyo1.Location = New System.Drawing.Point(2, 6)
        Me.rdo_Taisyo1.Name = "rdo_Taisyo1"
        Me.rdo_Taisyo1.Size = New System.Drawing.Size(52, 18)
        Me.rdo_Taisyo1.TabIndex = 0
        Me.rdo_Taisyo1.Text = "対象"
        Me.rdo_Taisyo1.UseVisualStyleBackColor = False
        '
        'lbl_ServiceNissu
        '
        Me.lbl_ServiceNissu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceNissu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceNissu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ServiceNissu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceNissu.Location = New System.Drawing.Point(10, 37)
        Me.lbl_ServiceNissu.Name = "lbl_ServiceNissu"
        Me.lbl_ServiceNissu.Size = New System.Drawing.Size(118, 20)
        Me.lbl_ServiceNissu.TabIndex = 2
        Me.lbl_ServiceNissu.Text = "サービス実日数"
        Me.lbl_ServiceNissu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'grp_Santei
        '
        Me.grp_Santei.Controls.Add(Me.inm_Kaisu)
        Me.grp_Santei.Controls.Add(Me.icmb_Tani)
        Me.grp_Santei.Controls.Add(Me.lbl_Seigen)
        Me.grp_Santei.Controls.Add(Me.lbl_SanteiTani)
        Me.grp_Santei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Santei.Location = New System.Drawing.Point(7, 236)
        Me.grp_Santei.Name = "grp_Santei"
        Me.grp_Santei.Size = New System.Drawing.Size(450, 72)
        Me.grp_Santei.TabIndex = 13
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
        Me.icmb_Tani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Tani.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Tani.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Tani.ListHeaderPane.Height = 19
        Me.icmb_Tani.ListHeaderPane.Visible = False
        itemTemplate3.AutoItemHeight = False
        itemTemplate3.Height = 12
        Me.icmb_Tani.ListItemTemplates.Add(itemTemplate3)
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
        Me.lbl_Seigen.Location = New System.Drawing.Point(10, 37)
        Me.lbl_Seigen.Name = "lbl_Seigen"
        Me.lbl_Seigen.Size = New System.Drawing.Size(98, 20)
        Me.lbl_Seigen.TabIndex = 2
        Me.lbl_Seigen.Text = "限度単位数"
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
        Me.grp_Hihokensya.Controls.Add(Me.chk_Higaito)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo5)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo4)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo3)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo2)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo1)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien2)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien1)
        Me.grp_Hihokensya.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Hihokensya.Location = New System.Drawing.Point(7, 132)
        Me.grp_Hihokensya.Name = "grp_Hihokensya"
        Me.grp_Hihokensya.Size = New System.Drawing.Size(450, 96)
        Me.grp_Hihokensya.TabIndex = 12
        Me.grp_Hihokensya.TabStop = False
        Me.grp_Hihokensya.Text = "対象者"
        '
        'chk_Higaito
        '
        Me.chk_Higaito.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Higaito.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Higaito.ForeColor = System.Drawing.Color.Black
        Me.chk_Higaito.Location = New System.Drawing.Point(20, 64)
        Me.chk_Higaito.Name = "chk_Higaito"
        Me.chk_Higaito.Size = New System.Drawing.Size(68, 20)
        Me.chk_Higaito.TabIndex = 8
        Me.chk_Higaito.Text = "非該当"
        '
        'chk_Kaigo5
        '
        Me.chk_Kaigo5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Kaigo5.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo5.Location = New System.Drawing.Point(340, 42)
        Me.chk_Kaigo5.Name = "chk_Kaigo5"
        Me.chk_Kaigo5.Size = New System.Drawing.Size(68, 20)
        Me.chk_Kaigo5.TabIndex = 7
        Me.chk_Kaigo5.Text = "要介護5"
        '
        'chk_Kaigo4
        '
        Me.chk_Kaigo4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Kaigo4.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo4.Location = New System.Drawing.Point(260, 42)
        Me.chk_Kaigo4.Name = "chk_Kaigo4"
        Me.chk_Kaigo4.Size = New System.Drawing.Size(68, 20)
        Me.chk_Kaigo4.TabIndex = 6
        Me.chk_Kaigo4.Text = "要介護4"
        '
        'chk_Kaigo3
        '
        Me.chk_Kaigo3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Kaigo3.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo3.Location = New System.Drawing.Point(180, 42)
        Me.chk_Kaigo3.Name = "chk_Kaigo3"
        Me.chk_Kaigo3.Size = New System.Drawing.Size(68, 20)
        Me.chk_Kaigo3.TabIndex = 5
        Me.chk_Kaigo3.Text = "要介護3"
        '
        'chk_Kaigo2
        '
        Me.chk_Kaigo2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Kaigo2.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo2.Location = New System.Drawing.Point(100, 42)
        Me.chk_Kaigo2.Name = "chk_Kaigo2"
        Me.chk_Kaigo2.Size = New System.Drawing.Size(68, 20)
        Me.chk_Kaigo2.TabIndex = 4
        Me.chk_Kaigo2.Text = "要介護2"
        '
        'chk_Kaigo1
        '
        Me.chk_Kaigo1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Kaigo1.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo1.Location = New System.Drawing.Point(20, 42)
        Me.chk_Kaigo1.Name = "chk_Kaigo1"
        Me.chk_Kaigo1.Size = New System.Drawing.Size(68, 20)
        Me.chk_Kaigo1.TabIndex = 3
        Me.chk_Kaigo1.Text = "要介護1"
        '
        'chk_Shien2
        '
        Me.chk_Shien2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Shien2.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien2.Location = New System.Drawing.Point(100, 20)
        Me.chk_Shien2.Name = "chk_Shien2"
        Me.chk_Shien2.Size = New System.Drawing.Size(68, 20)
        Me.chk_Shien2.TabIndex = 1
        Me.chk_Shien2.Text = "要支援2"
        '
        'chk_Shien1
        '
        Me.chk_Shien1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chk_Shien1.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien1.Location = New System.Drawing.Point(20, 20)
        Me.chk_Shien1.Name = "chk_Shien1"
        Me.chk_Shien1.Size = New System.Drawing.Size(68, 20)
        Me.chk_Shien1.TabIndex = 0
        Me.chk_Shien1.Text = "要支援1"
        '
        'lbl_Kigou
        '
        Me.lbl_Kigou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Kigou.Location = New System.Drawing.Point(167, 104)
        Me.lbl_Kigou.Name = "lbl_Kigou"
        Me.lbl_Kigou.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Kigou.TabIndex = 10
        Me.lbl_Kigou.Text = "～"
        Me.lbl_Kigou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.lbl_NengetsuKikan.TabIndex = 8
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
        'MunicipalityServiceControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Touroku)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "MunicipalityServiceControl"
        Me.Size = New System.Drawing.Size(489, 528)
        CType(Me.inm_Kaisu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_KikanEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_KikanStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_ServiceRyakusyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Code, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Touroku.ResumeLayout(False)
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Option.ResumeLayout(False)
        CType(Me.icmb_Jyoken, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TaisyoTaisyogai.ResumeLayout(False)
        Me.grp_Santei.ResumeLayout(False)
        CType(Me.icmb_Tani, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Hihokensya.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_Code As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_Option As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_Jyoken As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_TaisyoTaisyogai As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Taisyogai1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Taisyo1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_ServiceNissu As System.Windows.Forms.Label
    Friend WithEvents lbl_Tekiyou As System.Windows.Forms.Label
    Friend WithEvents grp_Santei As System.Windows.Forms.GroupBox
    Friend WithEvents inm_Kaisu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_Tani As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
    Friend WithEvents lbl_SanteiTani As System.Windows.Forms.Label
    Friend WithEvents grp_Hihokensya As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Higaito As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Shien2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Shien1 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
    Friend WithEvents idt_KikanEnd As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents idt_KikanStart As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Tani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_ServiceRyakusyo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Code As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_NengetsuKikan As System.Windows.Forms.Label
    Friend WithEvents lbl_Tanisu As System.Windows.Forms.Label
    Friend WithEvents lbl_Ryakusyo As System.Windows.Forms.Label
    Friend WithEvents lbl_KomokuCode As System.Windows.Forms.Label
    Friend WithEvents lbl_ShuruiCode As System.Windows.Forms.Label
End Class
End Namespace
