Namespace UI.SCR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MunicipalityServiceControl
    Inherits System.Windows.Forms.UserControl

    'UserControl 은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MunicipalityServiceControl))
        Me.grp_Touroku = New System.Windows.Forms.GroupBox()
        Me.idt_KikanEnd = New CustomControl.CustomDateTime()
        Me.idt_KikanStart = New CustomControl.CustomDateTime()
        Me.ied_ServiceRyakusyo = New CustomControl.CustomTextBox()
        Me.ied_Code = New CustomControl.CustomTextBox()
        Me.inm_Tani = New CustomControl.CustomNumber()
        Me.icmb_Code = New CustomControl.CustomComboBox()
        Me.grp_Option = New System.Windows.Forms.GroupBox()
        Me.icmb_Jyoken = New CustomControl.CustomComboBox()
        Me.grp_TaisyoTaisyogai = New System.Windows.Forms.GroupBox()
        Me.rdo_Taisyogai1 = New System.Windows.Forms.RadioButton()
        Me.rdo_Taisyo1 = New System.Windows.Forms.RadioButton()
        Me.lbl_ServiceNissu = New System.Windows.Forms.Label()
        Me.lbl_Tekiyou = New System.Windows.Forms.Label()
        Me.grp_Santei = New System.Windows.Forms.GroupBox()
        Me.inm_Kaisu = New CustomControl.CustomNumber()
        Me.icmb_Tani = New CustomControl.CustomComboBox()
        Me.lbl_Seigen = New System.Windows.Forms.Label()
        Me.lbl_SanteiTani = New System.Windows.Forms.Label()
        Me.grp_Hihokensya = New System.Windows.Forms.GroupBox()
        Me.lbl_Taisyousya = New System.Windows.Forms.Label()
        Me.chk_Kaigo5 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo4 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo3 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo2 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo1 = New System.Windows.Forms.CheckBox()
        Me.chk_Shien2 = New System.Windows.Forms.CheckBox()
        Me.chk_Shien1 = New System.Windows.Forms.CheckBox()
        Me.lbl_Kigou = New System.Windows.Forms.Label()
        Me.lbl_NengetsuKikan = New System.Windows.Forms.Label()
        Me.lbl_Tanisu = New System.Windows.Forms.Label()
        Me.lbl_Ryakusyo = New System.Windows.Forms.Label()
        Me.lbl_KomokuCode = New System.Windows.Forms.Label()
        Me.lbl_ShuruiCode = New System.Windows.Forms.Label()
        Me.grp_Touroku.SuspendLayout()
        Me.grp_Option.SuspendLayout()
        Me.grp_TaisyoTaisyogai.SuspendLayout()
        Me.grp_Santei.SuspendLayout()
        Me.grp_Hihokensya.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Touroku
        '
        Me.grp_Touroku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Touroku.Controls.Add(Me.idt_KikanEnd)
        Me.grp_Touroku.Controls.Add(Me.idt_KikanStart)
        Me.grp_Touroku.Controls.Add(Me.ied_ServiceRyakusyo)
        Me.grp_Touroku.Controls.Add(Me.ied_Code)
        Me.grp_Touroku.Controls.Add(Me.inm_Tani)
        Me.grp_Touroku.Controls.Add(Me.icmb_Code)
        Me.grp_Touroku.Controls.Add(Me.grp_Option)
        Me.grp_Touroku.Controls.Add(Me.grp_Santei)
        Me.grp_Touroku.Controls.Add(Me.grp_Hihokensya)
        Me.grp_Touroku.Controls.Add(Me.lbl_Kigou)
        Me.grp_Touroku.Controls.Add(Me.lbl_NengetsuKikan)
        Me.grp_Touroku.Controls.Add(Me.lbl_Tanisu)
        Me.grp_Touroku.Controls.Add(Me.lbl_Ryakusyo)
        Me.grp_Touroku.Controls.Add(Me.lbl_KomokuCode)
        Me.grp_Touroku.Controls.Add(Me.lbl_ShuruiCode)
        Me.grp_Touroku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.grp_Touroku.Location = New System.Drawing.Point(0, 0)
        Me.grp_Touroku.Name = "grp_Touroku"
        Me.grp_Touroku.Size = New System.Drawing.Size(600, 500)
        Me.grp_Touroku.TabIndex = 8
        Me.grp_Touroku.TabStop = False
        '
        'idt_KikanEnd
        '
        Me.idt_KikanEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_KikanEnd.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.DominicalCalendar
        Me.idt_KikanEnd.ComboColor = System.Drawing.Color.White
        Me.idt_KikanEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_KikanEnd.Format = CustomControl.CustomDateTime.FormatType.YearMonth
        Me.idt_KikanEnd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_KikanEnd.InitialDate = "20150401"
        Me.idt_KikanEnd.Location = New System.Drawing.Point(328, 104)
        Me.idt_KikanEnd.Name = "idt_KikanEnd"
        Me.idt_KikanEnd.Size = New System.Drawing.Size(193, 20)
        Me.idt_KikanEnd.TabIndex = 15
        '
        'idt_KikanStart
        '
        Me.idt_KikanStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_KikanStart.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.DominicalCalendar
        Me.idt_KikanStart.ComboColor = System.Drawing.Color.White
        Me.idt_KikanStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_KikanStart.Format = CustomControl.CustomDateTime.FormatType.YearMonth
        Me.idt_KikanStart.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_KikanStart.InitialDate = "20051001"
        Me.idt_KikanStart.Location = New System.Drawing.Point(105, 104)
        Me.idt_KikanStart.Name = "idt_KikanStart"
        Me.idt_KikanStart.Size = New System.Drawing.Size(193, 20)
        Me.idt_KikanStart.TabIndex = 12
        '
        'ied_ServiceRyakusyo
        '
        Me.ied_ServiceRyakusyo.AllowSpace = CustomControl.CustomTextBox.DataType.Kigou
        Me.ied_ServiceRyakusyo.Canhyphen = False
        Me.ied_ServiceRyakusyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_ServiceRyakusyo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ServiceRyakusyo.Format = "Ｚ"
        Me.ied_ServiceRyakusyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_ServiceRyakusyo.Location = New System.Drawing.Point(105, 62)
        Me.ied_ServiceRyakusyo.MaxLength = 32
        Me.ied_ServiceRyakusyo.Name = "ied_ServiceRyakusyo"
        Me.ied_ServiceRyakusyo.Size = New System.Drawing.Size(446, 20)
        Me.ied_ServiceRyakusyo.TabIndex = 10
        '
        'ied_Code
        '
        Me.ied_Code.AllowSpace = CustomControl.CustomTextBox.DataType.AlphaNum
        Me.ied_Code.Canhyphen = False
        Me.ied_Code.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Code.Format = "A9^IOQ"
        Me.ied_Code.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Code.Location = New System.Drawing.Point(105, 41)
        Me.ied_Code.MaxLength = 4
        Me.ied_Code.Name = "ied_Code"
        Me.ied_Code.Size = New System.Drawing.Size(36, 20)
        Me.ied_Code.TabIndex = 9
        '
        'inm_Tani
        '
        Me.inm_Tani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Tani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tani.ForeColor = System.Drawing.Color.Black
        Me.inm_Tani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tani.IsHyouji = True
        Me.inm_Tani.Location = New System.Drawing.Point(105, 83)
        Me.inm_Tani.MaxLength = 5
        Me.inm_Tani.Name = "inm_Tani"
        Me.inm_Tani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Tani.Size = New System.Drawing.Size(65, 20)
        Me.inm_Tani.TabIndex = 11
        Me.inm_Tani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'icmb_Code
        '
        Me.icmb_Code.AllowSpace = CustomControl.CustomComboBox.DataType.Kigou
        Me.icmb_Code.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Code.FormattingEnabled = True
        Me.icmb_Code.IntegralHeight = False
        Me.icmb_Code.Location = New System.Drawing.Point(105, 19)
        Me.icmb_Code.Name = "icmb_Code"
        Me.icmb_Code.Size = New System.Drawing.Size(250, 21)
        Me.icmb_Code.SubItems = CType(resources.GetObject("icmb_Code.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Code.TabIndex = 8
        '
        'grp_Option
        '
        Me.grp_Option.Controls.Add(Me.icmb_Jyoken)
        Me.grp_Option.Controls.Add(Me.grp_TaisyoTaisyogai)
        Me.grp_Option.Controls.Add(Me.lbl_ServiceNissu)
        Me.grp_Option.Controls.Add(Me.lbl_Tekiyou)
        Me.grp_Option.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Option.Location = New System.Drawing.Point(7, 301)
        Me.grp_Option.Name = "grp_Option"
        Me.grp_Option.Size = New System.Drawing.Size(580, 69)
        Me.grp_Option.TabIndex = 27
        Me.grp_Option.TabStop = False
        Me.grp_Option.Text = "その他"
        '
        'icmb_Jyoken
        '
        Me.icmb_Jyoken.AllowSpace = CustomControl.CustomComboBox.DataType.Kigou
        Me.icmb_Jyoken.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Jyoken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Jyoken.Enabled = False
        Me.icmb_Jyoken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Jyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Jyoken.FormattingEnabled = True
        Me.icmb_Jyoken.IntegralHeight = False
        Me.icmb_Jyoken.Location = New System.Drawing.Point(129, 16)
        Me.icmb_Jyoken.Name = "icmb_Jyoken"
        Me.icmb_Jyoken.Size = New System.Drawing.Size(254, 21)
        Me.icmb_Jyoken.SubItems = CType(resources.GetObject("icmb_Jyoken.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Jyoken.TabIndex = 27
        '
        'grp_TaisyoTaisyogai
        '
        Me.grp_TaisyoTaisyogai.Controls.Add(Me.rdo_Taisyogai1)
        Me.grp_TaisyoTaisyogai.Controls.Add(Me.rdo_Taisyo1)
        Me.grp_TaisyoTaisyogai.Location = New System.Drawing.Point(129, 32)
        Me.grp_TaisyoTaisyogai.Name = "grp_TaisyoTaisyogai"
        Me.grp_TaisyoTaisyogai.Size = New System.Drawing.Size(124, 26)
        Me.grp_TaisyoTaisyogai.TabIndex = 28
        Me.grp_TaisyoTaisyogai.TabStop = False
        '
        'rdo_Taisyogai1
        '
        Me.rdo_Taisyogai1.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyogai1.Checked = True
        Me.rdo_Taisyogai1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyogai1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Taisyogai1.Location = New System.Drawing.Point(56, 6)
        Me.rdo_Taisyogai1.Name = "rdo_Taisyogai1"
        Me.rdo_Taisyogai1.Size = New System.Drawing.Size(68, 18)
        Me.rdo_Taisyogai1.TabIndex = 28
        Me.rdo_Taisyogai1.TabStop = True
        Me.rdo_Taisyogai1.Text = "対象外"
        Me.rdo_Taisyogai1.UseVisualStyleBackColor = False
        '
        'rdo_Taisyo1
        '
        Me.rdo_Taisyo1.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyo1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Taisyo1.Location = New System.Drawing.Point(2, 6)
        Me.rdo_Taisyo1.Name = "rdo_Taisyo1"
        Me.rdo_Taisyo1.Size = New System.Drawing.Size(52, 18)
        Me.rdo_Taisyo1.TabIndex = 28
        Me.rdo_Taisyo1.Text = "対象"
        Me.rdo_Taisyo1.UseVisualStyleBackColor = False
        '
        'lbl_ServiceNissu
        '
        Me.lbl_ServiceNissu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceNissu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceNissu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ServiceNissu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceNissu.Location = New System.Drawing.Point(10, 37)
        Me.lbl_ServiceNissu.Name = "lbl_ServiceNissu"
        Me.lbl_ServiceNissu.Size = New System.Drawing.Size(118, 21)
        Me.lbl_ServiceNissu.TabIndex = 2
        Me.lbl_ServiceNissu.Text = "サービス実日数"
        Me.lbl_ServiceNissu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tekiyou
        '
        Me.lbl_Tekiyou.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tekiyou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tekiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tekiyou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tekiyou.Location = New System.Drawing.Point(10, 16)
        Me.lbl_Tekiyou.Name = "lbl_Tekiyou"
        Me.lbl_Tekiyou.Size = New System.Drawing.Size(118, 21)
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
        Me.grp_Santei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Santei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Santei.Location = New System.Drawing.Point(7, 222)
        Me.grp_Santei.Name = "grp_Santei"
        Me.grp_Santei.Size = New System.Drawing.Size(580, 71)
        Me.grp_Santei.TabIndex = 25
        Me.grp_Santei.TabStop = False
        Me.grp_Santei.Text = "算定"
        '
        'inm_Kaisu
        '
        Me.inm_Kaisu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kaisu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kaisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kaisu.ForeColor = System.Drawing.Color.Black
        Me.inm_Kaisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kaisu.IsHyouji = True
        Me.inm_Kaisu.Location = New System.Drawing.Point(111, 39)
        Me.inm_Kaisu.MaxLength = 6
        Me.inm_Kaisu.Name = "inm_Kaisu"
        Me.inm_Kaisu.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kaisu.Size = New System.Drawing.Size(60, 20)
        Me.inm_Kaisu.TabIndex = 26
        Me.inm_Kaisu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kaisu.ValueSign = CustomControl.CustomNumber.DataType.NumberOnly
        '
        'icmb_Tani
        '
        Me.icmb_Tani.AllowSpace = CustomControl.CustomComboBox.DataType.Kigou
        Me.icmb_Tani.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Tani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Tani.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Tani.FormattingEnabled = True
        Me.icmb_Tani.IntegralHeight = False
        Me.icmb_Tani.Location = New System.Drawing.Point(111, 17)
        Me.icmb_Tani.Name = "icmb_Tani"
        Me.icmb_Tani.Size = New System.Drawing.Size(138, 21)
        Me.icmb_Tani.SubItems = CType(resources.GetObject("icmb_Tani.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Tani.TabIndex = 25
        '
        'lbl_Seigen
        '
        Me.lbl_Seigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Seigen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Seigen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Seigen.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Seigen.Location = New System.Drawing.Point(10, 39)
        Me.lbl_Seigen.Name = "lbl_Seigen"
        Me.lbl_Seigen.Size = New System.Drawing.Size(100, 21)
        Me.lbl_Seigen.TabIndex = 2
        Me.lbl_Seigen.Text = "限度単位数"
        Me.lbl_Seigen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_SanteiTani
        '
        Me.lbl_SanteiTani.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SanteiTani.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SanteiTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_SanteiTani.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SanteiTani.Location = New System.Drawing.Point(10, 18)
        Me.lbl_SanteiTani.Name = "lbl_SanteiTani"
        Me.lbl_SanteiTani.Size = New System.Drawing.Size(100, 21)
        Me.lbl_SanteiTani.TabIndex = 0
        Me.lbl_SanteiTani.Text = "算定単位"
        Me.lbl_SanteiTani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Hihokensya
        '
        Me.grp_Hihokensya.Controls.Add(Me.lbl_Taisyousya)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo5)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo4)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo3)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo2)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo1)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien2)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien1)
        Me.grp_Hihokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Hihokensya.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Hihokensya.Location = New System.Drawing.Point(7, 132)
        Me.grp_Hihokensya.Name = "grp_Hihokensya"
        Me.grp_Hihokensya.Size = New System.Drawing.Size(580, 82)
        Me.grp_Hihokensya.TabIndex = 18
        Me.grp_Hihokensya.TabStop = False
        Me.grp_Hihokensya.Text = "対象者"
        '
        'lbl_Taisyousya
        '
        Me.lbl_Taisyousya.BackColor = System.Drawing.Color.Lime
        Me.lbl_Taisyousya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Taisyousya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Taisyousya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Taisyousya.Location = New System.Drawing.Point(6, 0)
        Me.lbl_Taisyousya.Name = "lbl_Taisyousya"
        Me.lbl_Taisyousya.Size = New System.Drawing.Size(61, 20)
        Me.lbl_Taisyousya.TabIndex = 21
        Me.lbl_Taisyousya.Text = "対象者"
        Me.lbl_Taisyousya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Taisyousya.Visible = False
        '
        'chk_Kaigo5
        '
        Me.chk_Kaigo5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo5.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo5.Location = New System.Drawing.Point(345, 50)
        Me.chk_Kaigo5.Name = "chk_Kaigo5"
        Me.chk_Kaigo5.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo5.TabIndex = 24
        Me.chk_Kaigo5.Text = "要介護5"
        '
        'chk_Kaigo4
        '
        Me.chk_Kaigo4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo4.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo4.Location = New System.Drawing.Point(265, 50)
        Me.chk_Kaigo4.Name = "chk_Kaigo4"
        Me.chk_Kaigo4.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo4.TabIndex = 23
        Me.chk_Kaigo4.Text = "要介護4"
        '
        'chk_Kaigo3
        '
        Me.chk_Kaigo3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo3.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo3.Location = New System.Drawing.Point(185, 50)
        Me.chk_Kaigo3.Name = "chk_Kaigo3"
        Me.chk_Kaigo3.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo3.TabIndex = 22
        Me.chk_Kaigo3.Text = "要介護3"
        '
        'chk_Kaigo2
        '
        Me.chk_Kaigo2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo2.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo2.Location = New System.Drawing.Point(105, 50)
        Me.chk_Kaigo2.Name = "chk_Kaigo2"
        Me.chk_Kaigo2.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo2.TabIndex = 21
        Me.chk_Kaigo2.Text = "要介護2"
        '
        'chk_Kaigo1
        '
        Me.chk_Kaigo1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo1.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo1.Location = New System.Drawing.Point(25, 50)
        Me.chk_Kaigo1.Name = "chk_Kaigo1"
        Me.chk_Kaigo1.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo1.TabIndex = 20
        Me.chk_Kaigo1.Text = "要介護1"
        '
        'chk_Shien2
        '
        Me.chk_Shien2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Shien2.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien2.Location = New System.Drawing.Point(105, 24)
        Me.chk_Shien2.Name = "chk_Shien2"
        Me.chk_Shien2.Size = New System.Drawing.Size(70, 20)
        Me.chk_Shien2.TabIndex = 19
        Me.chk_Shien2.Text = "要支援2"
        '
        'chk_Shien1
        '
        Me.chk_Shien1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Shien1.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien1.Location = New System.Drawing.Point(25, 24)
        Me.chk_Shien1.Name = "chk_Shien1"
        Me.chk_Shien1.Size = New System.Drawing.Size(70, 20)
        Me.chk_Shien1.TabIndex = 18
        Me.chk_Shien1.Text = "要支援1"
        '
        'lbl_Kigou
        '
        Me.lbl_Kigou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kigou.Location = New System.Drawing.Point(301, 105)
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
        Me.lbl_NengetsuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_NengetsuKikan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_NengetsuKikan.Location = New System.Drawing.Point(4, 104)
        Me.lbl_NengetsuKikan.Name = "lbl_NengetsuKikan"
        Me.lbl_NengetsuKikan.Size = New System.Drawing.Size(100, 21)
        Me.lbl_NengetsuKikan.TabIndex = 8
        Me.lbl_NengetsuKikan.Text = "適用年月期間"
        Me.lbl_NengetsuKikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tanisu
        '
        Me.lbl_Tanisu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tanisu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tanisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tanisu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tanisu.Location = New System.Drawing.Point(4, 83)
        Me.lbl_Tanisu.Name = "lbl_Tanisu"
        Me.lbl_Tanisu.Size = New System.Drawing.Size(100, 21)
        Me.lbl_Tanisu.TabIndex = 6
        Me.lbl_Tanisu.Text = "単位数"
        Me.lbl_Tanisu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Ryakusyo
        '
        Me.lbl_Ryakusyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Ryakusyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Ryakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Ryakusyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Ryakusyo.Location = New System.Drawing.Point(4, 62)
        Me.lbl_Ryakusyo.Name = "lbl_Ryakusyo"
        Me.lbl_Ryakusyo.Size = New System.Drawing.Size(100, 21)
        Me.lbl_Ryakusyo.TabIndex = 4
        Me.lbl_Ryakusyo.Text = "サービス名称"
        Me.lbl_Ryakusyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KomokuCode
        '
        Me.lbl_KomokuCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KomokuCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KomokuCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_KomokuCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KomokuCode.Location = New System.Drawing.Point(4, 41)
        Me.lbl_KomokuCode.Name = "lbl_KomokuCode"
        Me.lbl_KomokuCode.Size = New System.Drawing.Size(100, 21)
        Me.lbl_KomokuCode.TabIndex = 2
        Me.lbl_KomokuCode.Text = "サービス項目"
        Me.lbl_KomokuCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ShuruiCode
        '
        Me.lbl_ShuruiCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ShuruiCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ShuruiCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ShuruiCode.Location = New System.Drawing.Point(4, 20)
        Me.lbl_ShuruiCode.Name = "lbl_ShuruiCode"
        Me.lbl_ShuruiCode.Size = New System.Drawing.Size(100, 21)
        Me.lbl_ShuruiCode.TabIndex = 0
        Me.lbl_ShuruiCode.Text = "サービス種類"
        Me.lbl_ShuruiCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MunicipalityServiceControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Touroku)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Name = "MunicipalityServiceControl"
        Me.Size = New System.Drawing.Size(600, 500)
        Me.grp_Touroku.ResumeLayout(False)
        Me.grp_Touroku.PerformLayout()
        Me.grp_Option.ResumeLayout(False)
        Me.grp_TaisyoTaisyogai.ResumeLayout(False)
        Me.grp_Santei.ResumeLayout(False)
        Me.grp_Santei.PerformLayout()
        Me.grp_Hihokensya.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Option As System.Windows.Forms.GroupBox
    Friend WithEvents grp_TaisyoTaisyogai As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Taisyogai1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Taisyo1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_ServiceNissu As System.Windows.Forms.Label
    Friend WithEvents lbl_Tekiyou As System.Windows.Forms.Label
    Friend WithEvents grp_Santei As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
    Friend WithEvents lbl_SanteiTani As System.Windows.Forms.Label
    Friend WithEvents grp_Hihokensya As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Kaigo5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kaigo1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Shien2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Shien1 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
    Friend WithEvents lbl_NengetsuKikan As System.Windows.Forms.Label
    Friend WithEvents lbl_Tanisu As System.Windows.Forms.Label
    Friend WithEvents lbl_Ryakusyo As System.Windows.Forms.Label
    Friend WithEvents lbl_KomokuCode As System.Windows.Forms.Label
    Friend WithEvents lbl_ShuruiCode As System.Windows.Forms.Label
    Friend WithEvents lbl_Taisyousya As System.Windows.Forms.Label
    Friend WithEvents ied_ServiceRyakusyo As CustomControl.CustomTextBox
    Friend WithEvents ied_Code As CustomControl.CustomTextBox
    Friend WithEvents inm_Tani As CustomControl.CustomNumber
    Friend WithEvents icmb_Code As CustomControl.CustomComboBox
    Friend WithEvents icmb_Jyoken As CustomControl.CustomComboBox
    Friend WithEvents inm_Kaisu As CustomControl.CustomNumber
    Friend WithEvents icmb_Tani As CustomControl.CustomComboBox
    Friend WithEvents idt_KikanStart As CustomControl.CustomDateTime
    Friend WithEvents idt_KikanEnd As CustomControl.CustomDateTime
End Class
End Namespace
